''' <summary>
''' Keeps a table of tax kinds, each with a TINYINT key and a description. CREATE makes the table in
''' the caller's transaction and seeds it through INICIALIZA, and INSERT adds rows in a transaction.
''' SELECT_DESCRIPCION reads one description on its own connection.
''' </summary>
Public Class oLI_TIPOS_TRIBUTO_AFIP

  Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "CREATE TABLE LI_TIPOS_TRIBUTO_AFIP " & _
            "(TIPO TINYINT NOT NULL, " & _
            "DESCRIPCION NVARCHAR(60), " & _
            "CONSTRAINT PK_LI_TIPOS_TRIBUTO_AFIP PRIMARY KEY CLUSTERED (TIPO)" & _
            ")"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INICIALIZA(trs)
  End Sub

    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Byte, ByVal descripcion As String)
    Dim sSQL As String
    sSQL = "INSERT INTO LI_TIPOS_TRIBUTO_AFIP (TIPO, DESCRIPCION) " & _
            "VALUES (@TIPO, @DESCRIPCION)"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' The row for tipo must exist, because the result of Read is not checked before dr(0). A NULL
  ''' description gives an empty string.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(ByVal tipo As Byte) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_TRIBUTO_AFIP WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        SELECT_DESCRIPCION = dr(0).ToString
        dr.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Empties the table and inserts keys 1 to 4 and 99, all within trs. After seeding, keys 5 to 98
  ''' have no row.
  ''' </summary>
  Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "DELETE FROM LI_TIPOS_TRIBUTO_AFIP"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INSERT(trs, 1, "Impuestos nacionales")
    INSERT(trs, 2, "Impuestos provinciales")
    INSERT(trs, 3, "Impuestos municipales")
    INSERT(trs, 4, "Impuestos Internos")
    INSERT(trs, 99, "Otro")
  End Sub

End Class
