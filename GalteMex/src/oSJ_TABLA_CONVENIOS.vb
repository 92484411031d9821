' Data access for SJ_TABLA_CONVENIOS, with one SQL statement per shared method. Schema creation
' and the write methods run inside the caller's SqlTransaction. The single-row delete and the
' lookups open their own connection from CADENA_CONEXION_SQLSERVER. Inserts and full updates write
' USUARIO together with F_ALTA or F_MODI. SICOSS_UNIDAD_TRABAJO is nullable, and INSERT treats
' Int16.MinValue as the marker for storing NULL.
Imports System.Data.SqlClient


Public Class oSJ_TABLA_CONVENIOS

  ''' <summary>
  ''' Listing query that returns every column of every row, with no filter and no ordering.
  ''' </summary>
  Public Const SQL As String = "SELECT * FROM SJ_TABLA_CONVENIOS"

  ''' <summary>
  ''' CODIGO is the clustered primary key, so an INSERT with a repeated code fails with a
  ''' SqlException.
  ''' </summary>
  Public Shared Sub CREATE(trs As SqlTransaction)

    Dim SQL_CREATE As String = "CREATE TABLE SJ_TABLA_CONVENIOS (" &
                               "CODIGO INT NOT NULL, " &
                               "DESCRIPCION NVARCHAR(50) NOT NULL, " &
                               "SICOSS_UNIDAD_TRABAJO SMALLINT, " &
                               "F_ALTA DATETIME, " &
                               "F_MODI DATETIME, " &
                               "USUARIO NVARCHAR(30), " &
                               "CONSTRAINT PK_SJ_TABLA_CONVENIOS PRIMARY KEY CLUSTERED (CODIGO))"

    Using comando As New SqlCommand(SQL_CREATE, trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using

  End Sub


  ''' <summary>
  ''' Deletes only this row, on its own connection and outside any transaction. Rows in
  ''' SJ_TABLA_CATEGORIAS that hold this code in CODIGO_CONVENIO are left as they are.
  ''' </summary>
  Public Shared Sub DELETE(codigo As Integer)

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Dim SQL_DELETE As String = "DELETE FROM SJ_TABLA_CONVENIOS WHERE CODIGO = " & codigo

      Using comando As New SqlCommand(SQL_DELETE, Conn)
        comando.ExecuteNonQuery()
      End Using

    End Using

  End Sub


  Public Shared Sub INSERT(trs As SqlTransaction, codigo As Integer, descripcion As String, sicoss_unidad_tiempo As Int16)

    Dim SQL_INSERT As String = "INSERT INTO SJ_TABLA_CONVENIOS (CODIGO, DESCRIPCION, SICOSS_UNIDAD_TRABAJO, F_ALTA, USUARIO) " &
                               "VALUES (@CODIGO, @DESCRIPCION, @SICOSS_UNIDAD_TRABAJO, @F_ALTA, @USUARIO)"

    Using comando As New SqlCommand(SQL_INSERT, trs.Connection, trs)

      comando.Parameters.AddWithValue("@CODIGO", codigo)
      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)

      ' Int16.MinValue marks an absent value and stores NULL. Any other number, including 0, is
      ' stored as given.
      If sicoss_unidad_tiempo <> Int16.MinValue Then
        comando.Parameters.AddWithValue("@SICOSS_UNIDAD_TRABAJO", sicoss_unidad_tiempo)
      Else
        comando.Parameters.AddWithValue("@SICOSS_UNIDAD_TRABAJO", DBNull.Value)
      End If

      comando.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
      comando.Parameters.AddWithValue("@USUARIO", USUARIO)
      comando.ExecuteNonQuery()

    End Using

  End Sub


  ''' <summary>
  ''' The SICOSS value is written unchanged here, so Int16.MinValue is stored as -32768 rather than
  ''' NULL.
  ''' </summary>
  Public Shared Sub UPDATE(trs As SqlTransaction, codigo As Integer, descripcion As String, sicoss_unidad_tiempo As Int16)

    Dim SQL_UPDATE As String = "UPDATE SJ_TABLA_CONVENIOS " &
                               "SET DESCRIPCION = @DESCRIPCION, SICOSS_UNIDAD_TRABAJO = @SICOSS_UNIDAD_TRABAJO, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                               "WHERE " &
                               "CODIGO = " & codigo

    Using comando As New SqlCommand(SQL_UPDATE, trs.Connection, trs)

      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.Parameters.AddWithValue("@SICOSS_UNIDAD_TRABAJO", sicoss_unidad_tiempo)
      ' Only the date part is kept, so F_MODI holds midnight of the day.
      comando.Parameters.AddWithValue("@F_MODI", DateTime.Today)
      comando.Parameters.AddWithValue("@USUARIO", USUARIO)
      comando.ExecuteNonQuery()

    End Using

  End Sub


  ''' <summary>
  ''' Changes only SICOSS_UNIDAD_TRABAJO and leaves DESCRIPCION, F_MODI and USUARIO as they were.
  ''' </summary>
  Public Shared Sub UPDATE_SICOSS_UNIDAD_TRABAJO(trs As SqlTransaction, codigo As Integer, sicoss_unidad_tiempo As Int16)

    Dim SQL_UPDATE As String = "UPDATE SJ_TABLA_CONVENIOS " &
                               "SET SICOSS_UNIDAD_TRABAJO = @SICOSS_UNIDAD_TRABAJO WHERE CODIGO = " & codigo

    Using comando As New SqlCommand(SQL_UPDATE, trs.Connection, trs)

      comando.Parameters.AddWithValue("@SICOSS_UNIDAD_TRABAJO", sicoss_unidad_tiempo)
      comando.ExecuteNonQuery()

    End Using

  End Sub


  ''' <summary>
  ''' True when at least one row has the code, because COUNT(*) returns 0 when there are none.
  ''' </summary>
  Public Shared Function EXISTE(codigo As Integer) As Boolean

    Dim resultado As Boolean

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_CONVENIOS WHERE CODIGO = " & codigo, Conn)

        Dim resulado_obtenido As Long = comando.ExecuteScalar

        If resulado_obtenido > 0 Then
          resultado = True
        Else
          resultado = False
        End If

      End Using

    End Using

    EXISTE = resultado

  End Function


  ''' <summary>
  ''' A missing row gives Nothing, which converts to 0. A NULL column gives DBNull, and converting
  ''' that to Int16 throws.
  ''' </summary>
  Public Shared Function SELECT_SICOSS_UNIDAD_TIEMPO(codigo As Integer) As Int16

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("SELECT SICOSS_UNIDAD_TRABAJO FROM SJ_TABLA_CONVENIOS WHERE CODIGO = " & codigo, Conn)
        Return comando.ExecuteScalar
      End Using

    End Using

  End Function


  ''' <summary>
  ''' Returns Nothing when no row has the code.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(Codigo As Integer) As String

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("SELECT DESCRIPCION FROM SJ_TABLA_CONVENIOS WHERE CODIGO = " & Codigo, Conn)
        Return comando.ExecuteScalar
      End Using

    End Using

  End Function


  ''' <summary>
  ''' Deletes every row within the caller's transaction, so a rollback brings them back.
  ''' </summary>
  Public Shared Sub DELETE_ALL(trs As SqlTransaction)

    Using comando As New SqlCommand("DELETE FROM SJ_TABLA_CONVENIOS", trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using

  End Sub

End Class
