' Data access for SJ_TABLA_CATEGORIAS through shared methods that each build and run one SQL
' statement. Schema creation, insert, update and bulk delete run on the caller's SqlTransaction,
' so they commit or roll back with the rest of the caller's work. Single-row delete, the existence
' check and the lookups open their own connection from CADENA_CONEXION_SQLSERVER and finish on
' their own. Insert and update write the current USUARIO value, with F_ALTA set on insert and
' F_MODI on update.
Imports System.Data.SqlClient


Public Class oSJ_TABLA_CATEGORIAS

  ''' <summary>
  ''' TEXTO_BUSCAR joins the code as text to the description: STR turns CODIGO 7 into a
  ''' right-aligned string padded with spaces, and LTRIM strips them, so code 7 with description
  ''' "PEON" gives "7PEON". The LEFT JOIN keeps categories whose CODIGO_CONVENIO has no match in
  ''' SJ_TABLA_CONVENIOS, and their DESCRIPCION_CONVENIO is null.
  ''' </summary>
  Public Const SQL As String = "SELECT SJ_TABLA_CATEGORIAS.*, " &
                               "LTRIM(STR(SJ_TABLA_CATEGORIAS.CODIGO)) + SJ_TABLA_CATEGORIAS.DESCRIPCION AS TEXTO_BUSCAR, " &
                               "SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO " &
                               "FROM SJ_TABLA_CATEGORIAS " &
                               "LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO"

  ''' <summary>
  ''' The statement fails if the table already exists. CODIGO is the clustered primary key, so a
  ''' later INSERT with a repeated code raises a SqlException.
  ''' </summary>
  Public Shared Sub CREATE(trs As SqlTransaction)

    Dim SQL_CREATE As String = "CREATE TABLE SJ_TABLA_CATEGORIAS (" &
                               "CODIGO INT NOT NULL, " &
                               "DESCRIPCION NVARCHAR(40) NOT NULL, " &
                               "BASICO MONEY, " &
                               "CODIGO_CONVENIO INT, " &
                               "F_ALTA DATETIME, " &
                               "F_MODI DATETIME, " &
                               "USUARIO NVARCHAR(30), " &
                               "CONSTRAINT PK_SSJ_TABLA_CATEGORIAS PRIMARY KEY CLUSTERED (CODIGO))"

    Using comando As New SqlCommand(SQL_CREATE, trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using


  End Sub


  ''' <summary>
  ''' F_MODI stays null on insert, and codigo_convenio is always written as a value, so this method
  ''' never stores a null CODIGO_CONVENIO.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlTransaction, codigo As Integer, descripcion As String, basico As Decimal, codigo_convenio As Integer)

    Dim SQL_INSERT As String = "INSERT INTO SJ_TABLA_CATEGORIAS (CODIGO, DESCRIPCION, BASICO, CODIGO_CONVENIO, F_ALTA, USUARIO) " &
                               "VALUES (@CODIGO, @DESCRIPCION, @BASICO, @CODIGO_CONVENIO, @F_ALTA, @USUARIO)"

    Using comando As New SqlCommand(SQL_INSERT, trs.Connection, trs)

      comando.Parameters.AddWithValue("@CODIGO", codigo)
      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.Parameters.AddWithValue("@BASICO", basico)
      comando.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
      comando.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
      comando.Parameters.AddWithValue("@USUARIO", USUARIO)

      comando.ExecuteNonQuery()

    End Using

  End Sub


  ''' <summary>
  ''' Rewrites every column except CODIGO and F_ALTA. When no row has the code, nothing is changed
  ''' and no error is raised.
  ''' </summary>
  Public Shared Sub UPDATE(trs As SqlTransaction, codigo As Integer, descripcion As String, basico As Decimal, codigo_convenio As Integer)

    Dim SQL_UPDATE As String = "UPDATE SJ_TABLA_CATEGORIAS " &
                               "SET DESCRIPCION = @DESCRIPCION, BASICO = @BASICO, CODIGO_CONVENIO = @CODIGO_CONVENIO, F_MODI = @F_MODI, USUARIO = @USUARIO " &
                               "WHERE " &
                               "CODIGO = " & codigo


    Using comando As New SqlCommand(SQL_UPDATE, trs.Connection, trs)

      comando.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      comando.Parameters.AddWithValue("@BASICO", basico)
      comando.Parameters.AddWithValue("@CODIGO_CONVENIO", codigo_convenio)
      ' DateTime.Today drops the time, so F_MODI holds midnight of the day of the change, while
      ' INSERT's F_ALTA keeps the full time.
      comando.Parameters.AddWithValue("@F_MODI", DateTime.Today)
      comando.Parameters.AddWithValue("@USUARIO", USUARIO)

      comando.ExecuteNonQuery()

    End Using

  End Sub


  ''' <summary>
  ''' Runs on its own connection outside any transaction, so the row is removed at once, whatever a
  ''' caller's open transaction does later.
  ''' </summary>
  Public Shared Sub DELETE(codigo As Integer)

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Dim SQL_DELETE As String = "DELETE FROM SJ_TABLA_CATEGORIAS WHERE CODIGO = " & codigo

      Using comando As New SqlCommand(SQL_DELETE, Conn)
        comando.ExecuteNonQuery()
      End Using

    End Using

  End Sub


  ''' <summary>
  ''' COUNT(*) returns 0 when no row matches, so the result is False for a missing code and True for
  ''' one or more matches.
  ''' </summary>
  Public Shared Function EXISTE(codigo As Integer) As Boolean

    Dim resultado As Boolean

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_CATEGORIAS WHERE CODIGO = " & codigo, Conn)

        Dim resulado_obtenido As Long = comando.ExecuteScalar()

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
  ''' ExecuteScalar gives Nothing when no row has the code, so the result is Nothing then.
  ''' DESCRIPCION is NOT NULL, so a found row always yields a string.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(codigo As Integer) As String

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Using comando As New SqlCommand("SELECT DESCRIPCION FROM SJ_TABLA_CATEGORIAS WHERE CODIGO = " & codigo, Conn)

        Conn.Open()

        SELECT_DESCRIPCION = comando.ExecuteScalar()

        Conn.Close()

      End Using
    End Using

  End Function


  ''' <summary>
  ''' A missing row gives Nothing, which converts to 0. A NULL CODIGO_CONVENIO comes back as DBNull,
  ''' which cannot convert to Integer and throws.
  ''' </summary>
  Public Shared ReadOnly Property CODIGO_CONVENIO(codigo As Integer) As Integer
    Get

      Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
        Conn.Open()

        Using comando As New SqlCommand("SELECT CODIGO_CONVENIO FROM SJ_TABLA_CATEGORIAS WHERE CODIGO = " & codigo, Conn)
          Return comando.ExecuteScalar()
        End Using

      End Using

    End Get
  End Property


  ''' <summary>
  ''' Returns the number of categories whose CODIGO_CONVENIO equals the given code, or 0 when none
  ''' do.
  ''' </summary>
  Public Shared Function CALCULAR_COUNT_CODIGO_CONVENIO(codigo_convenio As Int16) As Integer

    Using Conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      Conn.Open()

      Using comando As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_CATEGORIAS WHERE CODIGO_CONVENIO = " & codigo_convenio.ToString, Conn)
        Return comando.ExecuteScalar
      End Using

    End Using

  End Function


  ''' <summary>
  ''' Removes every category inside the caller's transaction, so a rollback restores them.
  ''' </summary>
  Public Shared Sub DELETE_ALL(trs As SqlTransaction)

    Using comando As New SqlCommand("DELETE FROM SJ_TABLA_CATEGORIAS", trs.Connection, trs)
      comando.ExecuteNonQuery()
    End Using

  End Sub

End Class
