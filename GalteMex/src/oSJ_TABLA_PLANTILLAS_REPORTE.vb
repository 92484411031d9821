' Stores named report templates as XML rows keyed by NOMBRE. CREATE and DELETE_ALL run on the
' caller's transaction and its connection. INSERT, UPDATE, DELETE and the existence check each
' open and close their own connection, so they take no part in any outer transaction. Writes stamp
' the global USUARIO and a date. A caller can test EXISTE_PLANTILLAS_REPORTES before INSERT to
' avoid a primary key clash.
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class oSJ_TABLA_PLANTILLAS_REPORTE

  ''' <summary>
  ''' Runs on trs, so the table creation commits or rolls back with whatever else the caller does in
  ''' that transaction.
  ''' </summary>
  Public Shared Sub CREATE(ByVal trs As SqlTransaction)
    Dim SQL As String = _
      "CREATE TABLE SJ_TABLA_PLANTILLAS_REPORTE " & _
          "(" & _
           "NOMBRE NVARCHAR(50) NOT NULL, " & _
           "PLANTILLA XML, " & _
           "F_ALTA DATETIME, " & _
           "F_MODI DATETIME, " & _
           "USUARIO NVARCHAR(30), " & _
           "CONSTRAINT PK_SJ_TABLA_PLANTILLAS_REPORTE PRIMARY KEY CLUSTERED (NOMBRE)" & _
           ")"
    Using COMANDO As New SqlCommand(SQL, trs.Connection, trs)
      COMANDO.ExecuteNonQuery()
    End Using
  End Sub

  ' PLANTILLAS_REPORTES
  Public Shared Sub INSERT( _
          ByVal nombre As String, _
          ByVal plantilla As String
                         )

    ' NOMBRE is the primary key, so inserting a name that already exists makes ExecuteNonQuery
    ' throw. F_MODI stays null until the first UPDATE.
    Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      CONEXION.Open()
      Using COMANDO As New SqlCommand("INSERT INTO SJ_TABLA_PLANTILLAS_REPORTE (NOMBRE, PLANTILLA, F_ALTA, USUARIO) VALUES (@NOMBRE, @PLANTILLA, @F_ALTA, @USUARIO)", CONEXION)
        COMANDO.Parameters.AddWithValue("@NOMBRE", nombre)
        COMANDO.Parameters.AddWithValue("@PLANTILLA", plantilla)
        COMANDO.Parameters.AddWithValue("@F_ALTA", Date.Now)
        COMANDO.Parameters.AddWithValue("@USUARIO", USUARIO)
        COMANDO.ExecuteNonQuery()

      End Using
    End Using

  End Sub


  Public Shared Sub UPDATE( _
        ByVal nombre As String, _
        ByVal plantilla As String)
    Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      CONEXION.Open()
      ' A name with no row affects zero rows and raises no error.
      Using COMANDO As New SqlCommand("UPDATE SJ_TABLA_PLANTILLAS_REPORTE SET PLANTILLA = @PLANTILLA, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE NOMBRE = @NOMBRE", CONEXION)
        COMANDO.Parameters.AddWithValue("@NOMBRE", nombre)
        COMANDO.Parameters.AddWithValue("@PLANTILLA", plantilla)
        ' Date.Today stores only the date at midnight, while INSERT stores Date.Now with the time
        ' of day.
        COMANDO.Parameters.AddWithValue("@F_MODI", Date.Today)
        COMANDO.Parameters.AddWithValue("@USUARIO", USUARIO)
        COMANDO.ExecuteNonQuery()
      End Using
    End Using
  End Sub

  Public Shared Sub DELETE(ByVal nombre As String)

    Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      CONEXION.Open()
      ' Like UPDATE, deleting a missing name silently affects zero rows.
      Using COMANDO As New SqlCommand("DELETE SJ_TABLA_PLANTILLAS_REPORTE WHERE NOMBRE = @NOMBRE", CONEXION)
        COMANDO.Parameters.AddWithValue("@NOMBRE", nombre)
        COMANDO.ExecuteNonQuery()
      End Using
    End Using

  End Sub

  Public Shared Function EXISTE_PLANTILLAS_REPORTES(ByVal nombre As String) As Boolean
    Using CONEXION = New SqlConnection(CADENA_CONEXION_SQLSERVER)
      CONEXION.Open()
      Using COMANDO = New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_PLANTILLAS_REPORTE WHERE NOMBRE = @NOMBRE", CONEXION)
        COMANDO.Parameters.AddWithValue("@NOMBRE", nombre)
        ' COUNT(*) can only be 0 or 1 here, because NOMBRE is the primary key.
        If CInt(COMANDO.ExecuteScalar) > 0 Then
          Return True
        Else
          Return False
        End If
      End Using

    End Using


  End Function

  Public Shared Sub DELETE_ALL(ByVal trs As SqlClient.SqlTransaction)
    '  Borra todos los datos
    Using COMANDO As New SqlCommand("DELETE FROM SJ_TABLA_PLANTILLAS_REPORTE", trs.Connection, trs)
      COMANDO.ExecuteNonQuery()
    End Using
  End Sub

End Class
