' Manages the LI_TABLA_IMPUTACIONES_CONTABLES table, which holds an optional CODIGO for each
' (CONCEPTO, TIPO) pair under each REGISTRO_CUIT. Writes and schema changes run on the caller's
' SqlTransaction and its connection, so nothing is committed here. Reads open their own connection
' from CADENA_CONEXION_SQLSERVER. CREATE must run first. Once CREATE_RELATIONS has added the
' foreign key, every pair that INICIALIZA seeds must already exist in
' LI_TIPOS_IMPUTACION_CONTABLE.
Imports Melrilia_Encripta_Lib.Miscelaneos
Imports System.Data.SqlClient

Public Class oLI_TABLA_IMPUTACIONES_CONTABLES

  Public Shared Sub CREATE(trs As SqlTransaction)
    Dim SQL As String
    ' The key (REGISTRO_CUIT, CONCEPTO, TIPO) allows one code per concept and type for each
    ' REGISTRO_CUIT. Because CONCEPTO is part of the key, the same TIPO number can recur under
    ' different concepts. CODIGO and COMENTARIOS may be NULL.
    SQL = "CREATE TABLE LI_TABLA_IMPUTACIONES_CONTABLES " & _
          "(" & _
          "REGISTRO_CUIT INT, " & _
          "CONCEPTO NVARCHAR(40) NOT NULL, " & _
          "TIPO TINYINT NOT NULL, " & _
          "CODIGO NVARCHAR(14), " & _
          "COMENTARIOS NVARCHAR(50), " & _
          "CONSTRAINT PK_LI_TABLA_IMPUTACIONES_CONTABLES PRIMARY KEY " & _
          "(REGISTRO_CUIT, CONCEPTO, TIPO)" & _
          ")"
    Using cmd As New SqlCommand(SQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub


  Public Shared Sub CREATE_RELATIONS(trs As SqlClient.SqlTransaction)
    ' Dropping an existing constraint first lets this method run repeatedly. Any error from the
    ' drop is swallowed, and the ADD below then raises if the name is still in use.
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_IMPUTACIONES_CONTABLES_LI_TIPOS_IMPUTACION_CONTABLE") Then
      Try
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_IMPUTACIONES_CONTABLES DROP CONSTRAINT FK_LI_TABLA_IMPUTACIONES_CONTABLES_LI_TIPOS_IMPUTACION_CONTABLE", trs.Connection, trs)
          cmd.ExecuteNonQuery()
        End Using
      Catch ex As Exception
      End Try
    End If
    ' WITH NOCHECK skips validation of rows already in the table. Rows inserted or updated
    ' afterwards must match a (CONCEPTO, TIPO) pair in LI_TIPOS_IMPUTACION_CONTABLE.
    Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_IMPUTACIONES_CONTABLES " & _
                                          "WITH NOCHECK " & _
                                          "ADD CONSTRAINT FK_LI_TABLA_IMPUTACIONES_CONTABLES_LI_TIPOS_IMPUTACION_CONTABLE " & _
                                          "FOREIGN KEY(CONCEPTO, TIPO) REFERENCES LI_TIPOS_IMPUTACION_CONTABLE (CONCEPTO, TIPO)", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub


  ''' <summary>
  ''' Both Nothing and DBNull.Value for codigo store NULL; any other value is passed unchanged.
  ''' Inserting the same concepto and tipo twice for one REGISTRO_CUIT throws on the primary key,
  ''' and rollback is left to the caller.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, concepto As String, tipo As Byte, codigo As Object)
    Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_TABLA_IMPUTACIONES_CONTABLES (REGISTRO_CUIT, CONCEPTO, TIPO, CODIGO) VALUES (@REGISTRO_CUIT, @CONCEPTO, @TIPO, @CODIGO)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@CONCEPTO", concepto)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      If Not codigo Is Nothing Then
        If codigo Is DBNull.Value Then
          cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
        Else
          cmd.Parameters.AddWithValue("@CODIGO", codigo)
        End If
      Else
        cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
      End If
      cmd.ExecuteNonQuery()
    End Using
  End Sub


  ''' <summary>
  ''' Only CODIGO changes; the three key columns pick the row. If no row matches, nothing is written
  ''' and no error is raised, because the affected-row count is discarded.
  ''' </summary>
  Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction, concepto As String, tipo As Byte, codigo As Object)
    Using cmd As New SqlClient.SqlCommand("UPDATE LI_TABLA_IMPUTACIONES_CONTABLES SET CODIGO = @CODIGO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = @CONCEPTO AND TIPO = @TIPO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@CONCEPTO", concepto)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      If Not codigo Is Nothing Then
        If codigo Is DBNull.Value Then
          cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
        Else
          cmd.Parameters.AddWithValue("@CODIGO", codigo)
        End If
      Else
        cmd.Parameters.AddWithValue("@CODIGO", DBNull.Value)
      End If
      cmd.ExecuteNonQuery()
    End Using
  End Sub


  ''' <summary>
  ''' Removes every TIPO under the concepto, not a single row. For example, DELETE(trs, "VENTAS")
  ''' removes all nine VENTAS rows that INICIALIZA creates for the current REGISTRO_CUIT.
  ''' </summary>
  Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, concepto As String)
    Using cmd As New SqlClient.SqlCommand("DELETE LI_TABLA_IMPUTACIONES_CONTABLES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = @CONCEPTO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@CONCEPTO", concepto)
      cmd.ExecuteNonQuery()
    End Using
  End Sub


  ''' <summary>
  ''' Runs outside any caller transaction. A missing row and a NULL CODIGO both return "", because
  ''' DBNull.ToString yields an empty string, so callers cannot tell the two cases apart.
  ''' </summary>
  Public Shared Function SELECT_CODIGO(concepto As String, tipo As Byte) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT CODIGO FROM LI_TABLA_IMPUTACIONES_CONTABLES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONCEPTO = @CONCEPTO AND TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@CONCEPTO", concepto)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        If rd.Read Then
          SELECT_CODIGO = rd.Item("CODIGO").ToString
        Else
          SELECT_CODIGO = ""
        End If
        rd.Close()
      End Using
    End Using
  End Function


  Public Shared Function EXISTE(concepto As String, tipo As mLI_TIPOS.LI_TiposImputacionContableComprasENUM) As Boolean
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      ' REGISTRO_CUIT and the Byte value of tipo are written into the SQL text, while concepto
      ' goes in as a parameter. A Nothing concepto becomes NULL, and since CONCEPTO is NOT NULL no
      ' row can match, so the result is False.
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_IMPUTACIONES_CONTABLES WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CONCEPTO = @CONCEPTO AND TIPO = " & CByte(tipo), cn)
        cmd.Parameters.AddWithValue("@CONCEPTO", If(concepto, CObj(DBNull.Value)))
        EXISTE = (CInt(cmd.ExecuteScalar) > 0)
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Seeds 27 rows with NULL CODIGO: 10 COMPRAS, 9 VENTAS, 4 RETENCIONES SUFRIDAS and 4 RETENCIONES
  ''' PRACTICADAS. Each enum value is narrowed to the Byte tipo parameter. A second run for the same
  ''' REGISTRO_CUIT throws at the first duplicate key, leaving the earlier inserts in the caller's
  ''' transaction.
  ''' </summary>
  Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.Proveedores, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.Compras, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.CreditoFiscalIVA, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.PercepcionesIVA, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.PercepcionesIIBB, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.PercepcionesMunicipales, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.PercepcionesNacional, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.ImpuestosInternos, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.PagosCuentaIVA, Nothing)
    INSERT(trs, "COMPRAS", mLI_TIPOS.LI_TiposImputacionContableComprasENUM.OtrosTributos, Nothing)
    'VENTAS
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.Clientes, Nothing)
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.Ventas, Nothing)
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.DebitoFiscalIVA, Nothing)
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.PercepcionesPracticadasIVA, Nothing)
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.PercepcionesPracticadasIIBB, Nothing)
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.PercepcionesPracticadasMunicipales, Nothing)
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.PercepcionesPracticadasNacional, Nothing)
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.ImpuestosInternos, Nothing)
    INSERT(trs, "VENTAS", mLI_TIPOS.LI_TiposImputacionContableVentasENUM.PercepcionIVANoCategorizados, Nothing)
    'RETENCIONES SUFRIDAS
    INSERT(trs, "RETENCIONES SUFRIDAS", mLI_TIPOS.LI_TiposImputacionContableRetencionesSufridasENUM.RetencionesSufridaIVA, Nothing)
    INSERT(trs, "RETENCIONES SUFRIDAS", mLI_TIPOS.LI_TiposImputacionContableRetencionesSufridasENUM.RetencionesSufridaIIBB, Nothing)
    INSERT(trs, "RETENCIONES SUFRIDAS", mLI_TIPOS.LI_TiposImputacionContableRetencionesSufridasENUM.RetencionesSufridaGanancias, Nothing)
    INSERT(trs, "RETENCIONES SUFRIDAS", mLI_TIPOS.LI_TiposImputacionContableRetencionesSufridasENUM.CuentaAcreedora, Nothing)
    'RETENCIONES PRACTICADAS
    INSERT(trs, "RETENCIONES PRACTICADAS", mLI_TIPOS.LI_TiposImputacionContableRetencionesPracticadasENUM.RetencionesPracticadasIVA, Nothing)
    INSERT(trs, "RETENCIONES PRACTICADAS", mLI_TIPOS.LI_TiposImputacionContableRetencionesPracticadasENUM.RetencionesPracticadasIIBB, Nothing)
    INSERT(trs, "RETENCIONES PRACTICADAS", mLI_TIPOS.LI_TiposImputacionContableRetencionesPracticadasENUM.RetencionesPracticadasGanancias, Nothing)
    INSERT(trs, "RETENCIONES PRACTICADAS", mLI_TIPOS.LI_TiposImputacionContableRetencionesPracticadasENUM.CuentaDeudora, Nothing)
  End Sub

End Class
