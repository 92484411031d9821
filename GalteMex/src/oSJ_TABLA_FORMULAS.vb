' Stores named formulas in SJ_TABLA_FORMULAS, keyed by NOMBRE. Only table creation and bulk delete
' run inside a caller's transaction. Insert, update, delete and the existence check each open
' their own connection, pass the name as a parameter and commit on their own.
Imports System.Data.SqlClient


Public Class oSJ_TABLA_FORMULAS

  ''' <summary>
  ''' This is a Shared field rather than a constant, so other code can reassign the listing query at
  ''' run time.
  ''' </summary>
  Public Shared SQL As String = "SELECT * FROM  SJ_TABLA_FORMULAS"

  Public Shared Sub CREATE(trs As SqlTransaction)

    ' NOMBRE has no NOT NULL, but as the primary key SQL Server still makes it non-nullable and
    ' unique.
    Dim SQL_CREATE As String = "CREATE TABLE SJ_TABLA_FORMULAS (" &
                               "NOMBRE NVARCHAR(30), " &
                               "FORMULA NVARCHAR(MAX), " &
                               "F_ALTA DATETIME, " &
                               "F_MODI DATETIME, " &
                               "USUARIO NVARCHAR(30), " &
                               "CONSTRAINT PK_SJ_TABLA_FORMULAS PRIMARY KEY CLUSTERED (NOMBRE))"

    Using comando As New SqlCommand(SQL_CREATE, trs.Connection, trs)

      comando.ExecuteNonQuery()

    End Using

  End Sub


  Public Shared Sub INSERT(nombre As String, formula As String)

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("INSERT INTO SJ_TABLA_FORMULAS (NOMBRE, FORMULA, F_ALTA, USUARIO) VALUES (@NOMBRE, @FORMULA, @F_ALTA, @USUARIO)", Conn)

        comando.Parameters.AddWithValue("@NOMBRE", nombre)
        comando.Parameters.AddWithValue("@FORMULA", formula)
        comando.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.ExecuteNonQuery()

      End Using

    End Using

  End Sub


  ''' <summary>
  ''' Finds the row by the old name and writes the new name in the same statement, along with
  ''' FORMULA, F_MODI and USUARIO. Passing the same value twice keeps the name, and a new name that
  ''' is already in use fails on the primary key.
  ''' </summary>
  Public Shared Sub UPDATE(nombre As String, nuevo_nombre As String, formula As String)

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("UPDATE SJ_TABLA_FORMULAS SET NOMBRE = @NUEVO_NOMBRE, FORMULA = @FORMULA, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE NOMBRE = @NOMBRE", Conn)

        comando.Parameters.AddWithValue("@NOMBRE", nombre)
        comando.Parameters.AddWithValue("@NUEVO_NOMBRE", nuevo_nombre)
        comando.Parameters.AddWithValue("@FORMULA", formula)
        ' Date only, so F_MODI holds midnight of the day.
        comando.Parameters.AddWithValue("@F_MODI", DateTime.Today)
        comando.Parameters.AddWithValue("@USUARIO", USUARIO)
        comando.ExecuteNonQuery()

      End Using

    End Using

  End Sub


  Public Shared Sub DELETE(nombre As String)

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("DELETE FROM SJ_TABLA_FORMULAS WHERE NOMBRE = @NOMBRE", Conn)
        comando.Parameters.AddWithValue("@NOMBRE", nombre)
        comando.ExecuteNonQuery()
      End Using

    End Using

  End Sub


  Public Shared Function EXISTE(nombre As String) As Boolean

    Dim resultado As Boolean

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_FORMULAS WHERE NOMBRE = @NOMBRE", Conn)

        comando.Parameters.AddWithValue("@NOMBRE", nombre)
        ' CLng turns the boxed COUNT into a number, so one or more matching rows give True.
        resultado = CLng(comando.ExecuteScalar) > 0

      End Using

    End Using

    EXISTE = resultado

  End Function


  Public Shared Sub DELETE_ALL(trs As SqlTransaction)

    Using comando As New SqlCommand("DELETE FROM SJ_TABLA_FORMULAS", trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using

  End Sub

End Class
