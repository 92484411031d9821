' Creates and seeds a lookup table that maps each calculation type of TiposSJCalculoCampoENUM to a
' display description. CREATE builds the table and then calls INICIALIZA, which empties it and
' reinserts the fixed rows, all on the caller's transaction. SELECT_DESCRIPCION reads one
' description on its own connection.
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class oSJ_TIPOS_CALCULO

  Public Shared Sub CREATE(ByVal trs As SqlTransaction)
    '  CREACION DE LA TABLA
    Dim SQL_CREATE As String
    SQL_CREATE = "CREATE TABLE SJ_TIPOS_CALCULO " & _
                "(" & _
                 "TIPO TINYINT NOT NULL, " & _
                 "DESCRIPCION NVARCHAR(50), " & _
                 "CONSTRAINT PK_SJ_TIPOS_CALCULO PRIMARY KEY CLUSTERED (TIPO))"
    Using COMANDO As New SqlCommand(SQL_CREATE, trs.Connection, trs)
      COMANDO.ExecuteNonQuery()
    End Using

    '  Inicializa datos fijos
    INICIALIZA(trs)
  End Sub

  Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal tipo As TiposSJCalculoCampoENUM, ByVal descripcion As String)
    '  REGISTROS DE LA TABLA 
    Using comando As New SqlCommand("INSERT INTO SJ_TIPOS_CALCULO (TIPO, DESCRIPCION) VALUES (@TIPO, @DESCRIPCION)", trs.Connection, trs)
      ' TIPO is a TINYINT primary key, so each enum value stored must lie in 0 to 255 and be
      ' unique.
      comando.Parameters.AddWithValue("@TIPO", tipo)
      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Function SELECT_DESCRIPCION(ByVal tipo As TiposSJCalculoCampoENUM) As String
    Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM SJ_TIPOS_CALCULO WHERE TIPO = @TIPO", cnn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        ' When no row matches tipo, ExecuteScalar returns Nothing and ToString throws, so every
        ' enum value asked for needs a seeded row.
        Return cmd.ExecuteScalar.ToString
      End Using
    End Using
  End Function

  Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
    '  Borra todos los datos
    Using comando As New SqlCommand("DELETE FROM SJ_TIPOS_CALCULO", trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using
    '  Y cargar nuevamente todos los datos.
    INSERT(trs, TiposSJCalculoCampoENUM.Otro, "NO ESTABLECIDO")
    INSERT(trs, TiposSJCalculoCampoENUM.Manual, "MANUAL")
    INSERT(trs, TiposSJCalculoCampoENUM.ConceptoVariableLegajo, "CONCEPTOS VARIABLES POR LEGAJO")
    INSERT(trs, TiposSJCalculoCampoENUM.ConceptoVariableLiquidacion, "CONCEPTOS VARIABLES DEL PERIODO")
    INSERT(trs, TiposSJCalculoCampoENUM.ConceptoMensualLegajo, "CONCEPTOS MENSUALES POR LEGAJO")
    INSERT(trs, TiposSJCalculoCampoENUM.ConceptoFijoLegajo, "CONCEPTOS FIJOS POR LEGAJO")
    INSERT(trs, TiposSJCalculoCampoENUM.FormulaConcepto, "FORMULA DEL CONCEPTO")

  End Sub

End Class
