' Stores integer widths per name, per user and per property in CP_DATAGRIDVIEWS, stamping each row
' with the time it was added. The schema, inserts, deletes and existence checks all run on the
' caller's SqlTransaction, so nothing they do is kept until the caller commits. Rows can be
' removed or checked either for one user under a name or for every user under it. Reading a user's
' rows back goes through CADENA_CONEXION_SQLSERVER and is outside any such transaction.
Imports System.Data.SqlClient

Public Class oCP_DATAGRIDVIEWS
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sSQL As String

        ' The primary key over NOMBRE, USUARIO and PROPIEDAD allows one width per property per
        ' user per name, and makes those three columns NOT NULL.
        sSQL = _
        "CREATE TABLE CP_DATAGRIDVIEWS (" & _
        "NOMBRE              NVARCHAR(50)," & _
        "USUARIO             NVARCHAR(50)," & _
        "PROPIEDAD           NVARCHAR(50)," & _
        "ANCHO           INT," & _
        "F_ALTA              DATETIME," & _
        "CONSTRAINT PK_CP_DATAGRIDVIEWS PRIMARY KEY (NOMBRE, USUARIO, PROPIEDAD))"

        ' Connection and transaction both come from trs, because SqlClient refuses to run a
        ' command on a connection with a pending transaction unless that transaction is assigned
        ' to the command.
        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
    ''' <summary>
    ''' Adding a NOMBRE, USUARIO, PROPIEDAD triple that already exists fails with a primary key
    ''' violation, so replacing a saved width needs the old rows deleted first within the same
    ''' transaction.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal nombre As String, ByVal usuario As String, ByVal propiedad As String, ByVal ancho As Integer)
        Dim sSQL As String
        sSQL = "INSERT INTO CP_DATAGRIDVIEWS (NOMBRE, USUARIO, PROPIEDAD, ANCHO, F_ALTA) VALUES (@NOMBRE, @USUARIO, @PROPIEDAD, @ANCHO, @F_ALTA)"
        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.Parameters.AddWithValue("@PROPIEDAD", propiedad)
            cmd.Parameters.AddWithValue("@ANCHO", ancho)
            ' F_ALTA takes the client machine's local clock, not the server's.
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the rows of every user stored under this name.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal nombre As String)
        Dim sSQL As String

        sSQL = "DELETE CP_DATAGRIDVIEWS WHERE NOMBRE = @NOMBRE"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal nombre As String, ByVal usuario As String)
        Dim sSQL As String

        sSQL = "DELETE CP_DATAGRIDVIEWS WHERE NOMBRE = @NOMBRE AND USUARIO = @USUARIO"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' COUNT(*) always returns one numeric row, which is 0 when nothing matches, so the &gt; 0 test
    ''' gives False rather than failing on an empty match.
    ''' </summary>
    Public Shared Function EXISTE(ByVal trs As SqlTransaction, ByVal nombre As String, ByVal usuario As String) As Boolean
        Dim sSQL As String

        sSQL = "SELECT COUNT(*) FROM CP_DATAGRIDVIEWS WHERE NOMBRE = @NOMBRE AND USUARIO = @USUARIO"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            cmd.Parameters.AddWithValue("@USUARIO", usuario)

            If CInt(cmd.ExecuteScalar) > 0 Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function
    ''' <summary>
    ''' True when any user at all has rows under this name.
    ''' </summary>
    Public Shared Function EXISTE(ByVal trs As SqlTransaction, ByVal nombre As String) As Boolean
        Dim sSQL As String

        sSQL = "SELECT COUNT(*) FROM CP_DATAGRIDVIEWS WHERE NOMBRE = @NOMBRE"

        Using cmd As New SqlCommand(sSQL, trs.Connection, trs)
            cmd.Parameters.AddWithValue("@NOMBRE", nombre)
            If CInt(cmd.ExecuteScalar) > 0 Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function
    ''' <summary>
    ''' Returns an empty DataTable, not Nothing, when no row matches; its columns are whatever
    ''' SELECT * yields for the table.
    ''' </summary>
    Public Shared Function SELECT_DATAGRIDVIEW(ByVal nombre As String, ByVal usuario As String) As DataTable
        Dim sSQL As String
        Dim dt As New DataTable

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            sSQL = "SELECT * FROM CP_DATAGRIDVIEWS WHERE NOMBRE = @NOMBRE AND USUARIO = @USUARIO"
            ' The adapter is built from the connection string rather than from cn, so Fill opens
            ' and closes a connection of its own.
            Using da As New SqlDataAdapter(sSQL, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("NOMBRE", nombre)
                da.SelectCommand.Parameters.AddWithValue("USUARIO", usuario)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

End Class
