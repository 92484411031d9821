' Keeps named templates, stored as XML, in SJ_TABLA_PLANTILLAS_XLSX with NOMBRE as the key.
' Creation and bulk delete run in the caller's SqlTransaction. Insert, update, delete and the
' existence check each open a connection from CADENA_CONEXION_SQLSERVER, commit on their own and
' match rows through a NOMBRE parameter.
Imports System.Data.SqlClient


Public Class oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX

  Public Shared Sub CREATE(trs As SqlTransaction)

    ' PLANTILLA is an XML column, so the text sent to it must parse as XML or the server rejects
    ' the insert or update.
    Dim SQL_CREATE As String = "CREATE TABLE SJ_TABLA_PLANTILLAS_XLSX (" &
                               "NOMBRE NVARCHAR(50) NOT NULL, " &
                               "PLANTILLA XML, " &
                               "F_ALTA DATETIME, " &
                               "F_MODI DATETIME, " &
                               "USUARIO NVARCHAR(30), " &
                               "CONSTRAINT PK_SJ_TABLA_PLANTILLAS_XLSX PRIMARY KEY CLUSTERED (NOMBRE))"

    Using comando As New SqlCommand(SQL_CREATE, trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using

  End Sub


  ''' <summary>
  ''' The template arrives as a string and the server converts it to XML. A name that is already
  ''' present breaks the primary key and throws.
  ''' </summary>
  Public Shared Sub INSERT(nombre As String, plantilla As String)

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Dim SQL_INSERT As String = "INSERT INTO SJ_TABLA_PLANTILLAS_XLSX (NOMBRE, PLANTILLA, F_ALTA, USUARIO) " &
                                 "VALUES (@NOMBRE, @PLANTILLA, @F_ALTA, @USUARIO)"

      Using comando As New SqlCommand(SQL_INSERT, Conn)

        comando.Parameters.AddWithValue("@NOMBRE", nombre)
        comando.Parameters.AddWithValue("@PLANTILLA", plantilla)
        comando.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)

        comando.ExecuteNonQuery()

      End Using

    End Using

  End Sub


  ''' <summary>
  ''' Replaces only the template and the audit fields; the name cannot be changed here. An unknown
  ''' name updates no row and raises no error.
  ''' </summary>
  Public Shared Sub UPDATE(nombre As String, plantilla As String)

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Dim SQL_UPDATE As String = "UPDATE SJ_TABLA_PLANTILLAS_XLSX " &
                                 "SET PLANTILLA = @PLANTILLA, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                                 "WHERE " &
                                 "NOMBRE = @NOMBRE"

      Using comando As New SqlClient.SqlCommand(SQL_UPDATE, Conn)

        comando.Parameters.AddWithValue("@NOMBRE", nombre)
        comando.Parameters.AddWithValue("@PLANTILLA", plantilla)
        ' DateTime.Today stores the date without the time of day.
        comando.Parameters.AddWithValue("@F_MODI", DateTime.Today)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)

        comando.ExecuteNonQuery()

      End Using

    End Using

  End Sub


  Public Shared Sub DELETE(nombre As String)

    Using Conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      ' DELETE without FROM is valid T-SQL and removes the row with that name.
      Dim SQL_DELETE As String = "DELETE SJ_TABLA_PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE"

      Using comando As New SqlClient.SqlCommand(SQL_DELETE, Conn)

        comando.Parameters.AddWithValue("@NOMBRE", nombre)

        comando.ExecuteNonQuery()

      End Using

    End Using

  End Sub


  Public Shared Function EXISTE(nombre As String) As Boolean

    Dim _existe As Boolean

    Using Conn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Dim SQL_SELECT As String = "SELECT COUNT(*) FROM SJ_TABLA_PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE"

      Using comando As New SqlClient.SqlCommand(SQL_SELECT, Conn)

        comando.Parameters.AddWithValue("@NOMBRE", nombre)

        ' CInt converts the boxed COUNT, so any positive count means the name exists.
        If CInt(comando.ExecuteScalar()) > 0 Then
          _existe = True
        Else
          _existe = False
        End If

      End Using

    End Using

    EXISTE = _existe

  End Function


  ''' <summary>
  ''' Empties the table inside the caller's transaction, and a rollback undoes it.
  ''' </summary>
  Public Shared Sub DELETE_ALL(trs As SqlTransaction)

    Using comando As New SqlCommand("DELETE FROM SJ_TABLA_PLANTILLAS_XLSX", trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using

  End Sub

End Class
