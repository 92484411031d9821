''' <summary>
''' Creates and seeds a two-row lookup table of accounting imputation types (debit and credit), and
''' reads a type's description back. CREATE builds the table inside the caller's transaction and
''' then calls INICIALIZA, which empties the table and re-inserts both rows through INSERT, so
''' seeding can be rerun without duplicate-key errors. SELECT_DESCRIPCION opens its own connection
''' instead, so it sees only committed rows.
''' </summary>
Public Class oCG_TIPOS_IMPUTACION

  Public Shared Sub [CREATE](ByVal trs As SqlClient.SqlTransaction)
    Dim sql As String = "CREATE TABLE CG_TIPOS_IMPUTACION " _
                      & "(TIPO TINYINT NOT NULL, " _
                      & "DESCRIPCION NVARCHAR(30), " _
                      & "CONSTRAINT PK_CG_TIPOS_IMPUTACION PRIMARY KEY CLUSTERED (TIPO))"
    Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    ' Must run in the same transaction as the CREATE TABLE, because other connections cannot see
    ' the new table until that transaction commits.
    INICIALIZA(trs)
  End Sub

  Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As mCG_TIPOS.CG_TiposImputacionENUM, ByVal descripcion As String)
    Using cmd As New SqlClient.SqlCommand("INSERT INTO CG_TIPOS_IMPUTACION " _
                                        & "(TIPO, DESCRIPCION) VALUES (" _
                                        & "@TIPO, @DESCRIPCION)", trs.Connection, trs)
      ' TIPO is the primary key, so inserting a type that is already present fails; INICIALIZA
      ' deletes first to avoid this.
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared ReadOnly Property SELECT_DESCRIPCION(ByVal tipo As mCG_TIPOS.CG_TiposImputacionENUM) As String
    Get
      Dim resultado As String
      Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM CG_TIPOS_IMPUTACION " _
                                            & "WHERE TIPO = @TIPO", cnn)
          cmd.Parameters.AddWithValue("@TIPO", tipo)
          Dim lector As SqlClient.SqlDataReader
          lector = cmd.ExecuteReader
          If lector.Read Then
            resultado = lector.Item("DESCRIPCION").ToString
          Else
            ' An unknown type yields an empty string rather than an error.
            resultado = ""
          End If
          lector.Close()
        End Using
      End Using
      Return resultado
    End Get
  End Property

  Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
    ' Clearing all rows first makes reseeding repeatable and drops any extra types.
    Using cmd As New SqlClient.SqlCommand("DELETE FROM CG_TIPOS_IMPUTACION", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INSERT(trs, mCG_TIPOS.CG_TiposImputacionENUM.Debito, "DEBITO")
    INSERT(trs, mCG_TIPOS.CG_TiposImputacionENUM.Credito, "CREDITO")
  End Sub

End Class
