''' <summary>
''' Two fixed lookup tables, the IVA fiscal debit types and the IIBB regimes, are created, filled
''' and read back by type. Each CREATE runs the table DDL on the caller's transaction and then calls
''' its initializer, which deletes every row before inserting the fixed ones, so rerunning it resets
''' the table instead of failing on the key. Inserts and deletes use the caller's transaction, while
''' each description reader opens its own connection and returns "" when the type has no row.
''' </summary>
Public Class oLI_TIPOS_DEBITO_FISCAL_IVA

  Public Shared Sub [CREATE](ByVal trs As SqlClient.SqlTransaction)
    Dim sql As String = "CREATE TABLE LI_TIPOS_DEBITO_FISCAL_IVA " _
                      & "(TIPO TINYINT NOT NULL, " _
                      & "DESCRIPCION NVARCHAR(120), " _
                      & "CONSTRAINT PK_LI_TIPOS_DEBITO_FISCAL_IVA PRIMARY KEY CLUSTERED (TIPO))"
    Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    ' The rows are written on the same transaction as the CREATE, so table and contents commit or
    ' roll back together with the caller.
    INICIALIZA_TIPOS_CONCEPTO_FE(trs)
  End Sub

  Public Shared Sub INSERT_TIPOS_CONCEPTO_FE(ByVal trs As SqlClient.SqlTransaction, _
                                             ByVal tipo As mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM, _
                                             ByVal descripcion As String)
    Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_TIPOS_DEBITO_FISCAL_IVA " _
                                        & "(TIPO, DESCRIPCION) VALUES (" _
                                        & "@TIPO, @DESCRIPCION)", _
                                          trs.Connection, _
                                          trs)
      ' TIPO is TINYINT, so an enum value outside 0..255 makes this insert fail on the server.
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Function SELECT_TIPOS_CONCEPTO_FE_DESCRIPCION(ByVal tipo As mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM) As String
    Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_DEBITO_FISCAL_IVA " _
                                          & "WHERE TIPO = " & CByte(tipo), cnn)
        Dim lector As SqlClient.SqlDataReader
        lector = cmd.ExecuteReader
        If lector.Read() Then
          ' A NULL description also comes back as "", since DBNull's ToString is empty.
          SELECT_TIPOS_CONCEPTO_FE_DESCRIPCION = lector.Item(0).ToString
        Else
          SELECT_TIPOS_CONCEPTO_FE_DESCRIPCION = ""
        End If
        lector.Close()
      End Using
    End Using
  End Function

  Public Shared Sub INICIALIZA_TIPOS_CONCEPTO_FE(ByVal trs As SqlClient.SqlTransaction)
    ' Clearing the table first lets initialization run on a table that already has rows. Each
    ' row's enum value is its key, so two members with the same value would break the primary key.
    Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TIPOS_DEBITO_FISCAL_IVA", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    ' Only these two debit types exist after initialization; any other member of the enum reads
    ' back as "".
    INSERT_TIPOS_CONCEPTO_FE(trs, _
                             mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaCosasMuebles, _
                             "VENTA DE COSAS MUEBLES, OBRAS, LOCACIONES Y/O PRESTACIONES DE SERVICIOS")
    INSERT_TIPOS_CONCEPTO_FE(trs, _
                             mLI_TIPOS.LI_TiposDebitoFiscalIVAENUM.VentaBienesDeUso, _
                             "VENTA DE BIENES DE USO")
  End Sub

End Class

Public Class oLI_TIPOS_REGIMEN_IIBB

  Public Shared Sub [CREATE](ByVal trs As SqlClient.SqlTransaction)
    Dim sql As String = "CREATE TABLE LI_TIPOS_REGIMEN_IIBB " _
                      & "(TIPO TINYINT NOT NULL, " _
                      & "DESCRIPCION NVARCHAR(50), " _
                      & "CONSTRAINT PK_LI_TIPOS_REGIMEN_IIBB PRIMARY KEY CLUSTERED (TIPO))"
    Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    ' As with the debit types, the regime rows are written on the creating transaction.
    INICIALIZA(trs)
  End Sub

  Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mLI_TIPOS.LI_TiposRegimenIIBBENUM, ByVal descripcion As String)
    Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_TIPOS_REGIMEN_IIBB " _
                                        & "(TIPO, DESCRIPCION) VALUES (" _
                                        & "@TIPO, @DESCRIPCION)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Removes one regime by key; SELECT_DESCRIPCION then returns "" for it until INICIALIZA runs
  ''' again.
  ''' </summary>
  Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mLI_TIPOS.LI_TiposRegimenIIBBENUM)
    Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TIPOS_REGIMEN_IIBB " _
                                        & "WHERE TIPO = @TIPO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Function SELECT_DESCRIPCION(ByVal tipo As mLI_TIPOS.LI_TiposRegimenIIBBENUM) As String
    Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_REGIMEN_IIBB " _
                                          & "WHERE TIPO = " + CStr(CShort(tipo)), cnn)
        Dim lector As SqlClient.SqlDataReader
        lector = cmd.ExecuteReader
        If lector.Read Then
          ' A NULL description and a missing row both end as "", so callers cannot tell them
          ' apart.
          If Not lector.Item(0) Is DBNull.Value Then
            SELECT_DESCRIPCION = lector.Item(0).ToString
          Else
            SELECT_DESCRIPCION = ""
          End If
        Else
          SELECT_DESCRIPCION = ""
        End If
        lector.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Leaves exactly ten rows: LOCAL, convenio article 2, and convenio articles 6 through 13.
  ''' Article numbers 3 to 5 have no row.
  ''' </summary>
  Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
    Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TIPOS_REGIMEN_IIBB", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Local, "LOCAL")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo2, "CONVENIO ART. 2")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo6, "CONVENIO ART. 6")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo7, "CONVENIO ART. 7")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo8, "CONVENIO ART. 8")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo9, "CONVENIO ART. 9")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo10, "CONVENIO ART. 10")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo11, "CONVENIO ART. 11")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo12, "CONVENIO ART. 12")
    INSERT(trs, mLI_TIPOS.LI_TiposRegimenIIBBENUM.Articulo13, "CONVENIO ART. 13")
  End Sub

End Class
