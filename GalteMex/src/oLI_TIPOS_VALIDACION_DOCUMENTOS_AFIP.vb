''' <summary>
''' Keeps a table of document validation choices, each with a TINYINT key and a description. CREATE
''' makes the table in the caller's transaction and calls INICIALIZA to seed it, and INSERT adds a
''' row in a transaction. SELECT_DESCRIPCION reads one description on its own connection.
''' </summary>
Public Class oLI_TIPOS_VALIDACION_DOCUMENTOS_AFIP

  ''' <summary>
  ''' The primary key constraint is named PK_TIPOS_CONTROL_STOCK_ITEM. SQL Server keeps constraint
  ''' names unique per schema, so CREATE fails if another object already uses that name.
  ''' </summary>
  Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "CREATE TABLE LI_TIPOS_VALIDACION_DOCUMENTOS_AFIP " & _
    "(TIPO TINYINT NOT NULL, " & _
    "DESCRIPCION NVARCHAR(60), " & _
    "CONSTRAINT PK_TIPOS_CONTROL_STOCK_ITEM PRIMARY KEY CLUSTERED (TIPO)" & _
    ")"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INICIALIZA(trs)
  End Sub

  Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal tipo As Byte, ByVal descripcion As String)
    Dim sSQL As String
    sSQL = "INSERT INTO LI_TIPOS_VALIDACION_DOCUMENTOS_AFIP " & _
    "(TIPO, DESCRIPCION) " & _
    "VALUES " & _
    "(@TIPO, @DESCRIPCION)"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' tipo must have a row, because the result of Read is not checked before dr(0). A NULL
  ''' description gives an empty string.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(ByVal tipo As Byte) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TIPOS_VALIDACION_DOCUMENTOS_AFIP WHERE TIPO = @TIPO", cn)
        cmd.Parameters.AddWithValue("@TIPO", tipo)
        Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        dr.Read()
        SELECT_DESCRIPCION = dr(0).ToString
        dr.Close()
      End Using
    End Using
  End Function


  ''' <summary>
  ''' Resets the table to three rows, keys 0, 1 and 2, inside trs.
  ''' </summary>
  Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
    Dim sSQL As String
    sSQL = "DELETE FROM LI_TIPOS_VALIDACION_DOCUMENTOS_AFIP"
    Using cmd As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INSERT(trs, 0, "PREGUNTAR")
    INSERT(trs, 1, "VALIDAR")
    INSERT(trs, 2, "NO VALIDAR")
  End Sub
End Class
