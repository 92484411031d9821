Imports GalteMex
Imports Melrilia_Encripta_Lib

''' <summary>
''' Static security gate that authenticates a user into the shared USUARIO value and answers
''' per-action permission checks against the SEGURIDAD_* tables, opening a fresh SQL Server
''' connection for each call.
''' </summary>
Public Class oSeguridad

    ''' <summary>
    ''' Returns True once a user is established. A lone stored user is accepted without a prompt;
    ''' otherwise the login dialog repeats until the credentials validate or the user cancels, and
    ''' cancelling returns False.
    ''' </summary>
    Public Shared Function Login() As Boolean
        Dim _ok As Boolean = False

        Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _cnn.Open()

            ' The shortcut below applies only when the user table holds exactly one row; with zero
            ' or several users, control falls through to the dialog.
            Using _cmdTotalUsuarios As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_USUARIOS", _cnn)
                Dim _totalUsuarios As Integer = _cmdTotalUsuarios.ExecuteScalar
                If _totalUsuarios = 1 Then
                    Using _cmdUsuario As New SqlClient.SqlCommand("SELECT USUARIO, CONTRASENIA FROM SEGURIDAD_USUARIOS", _cnn)
                        Dim _dr As SqlClient.SqlDataReader = _cmdUsuario.ExecuteReader
                        ' With the count at 1, this Read is expected to land on that single row,
                        ' whose USUARIO and CONTRASENIA are then read.
                        _dr.Read()
                        Dim _password As String = _dr.Item("CONTRASENIA").ToString
                        ' A blank stored password, or one that DesencriptaDES turns into an empty
                        ' string using KeyDES for both arguments, lets that single user in without
                        ' typing anything.
                        If _password = "" Then
                            USUARIO = _dr.Item("USUARIO").ToString
                            _ok = True
                            GoTo FIN
                        ElseIf DesencriptaDES(_password, KeyDES, KeyDES) = "" Then
                            USUARIO = _dr.Item("USUARIO").ToString
                            _ok = True
                            GoTo FIN
                        End If
                    End Using
                End If
            End Using

        End Using

' Both shortcut branches jump here with _ok already True, so the prompt below is skipped.
FIN:

        If Not _ok Then
            'intento logearme

            While Not _ok
                Dim f As New frmLogin
                ' Pre-fills the user name with the current USUARIO value, which may be the one
                ' read during the single-user check.
                f.txtUsuario.Text = USUARIO
                f.ShowDialog()
                ' Cancelling is the only exit that leaves _ok False; after a validation failure or
                ' an exception the loop prompts again.
                If f.Cancelado Then
                    Exit While
                Else
                    Try
                        ' USUARIO changes only after UsuarioValido accepts the typed pair, so a
                        ' failed attempt keeps its earlier value.
                        If UsuarioValido(f.txtUsuario.Text, f.txtPassword.Text) Then
                            USUARIO = f.txtUsuario.Text
                            _ok = True
                        Else
                            MessageBox.Show("Nombre de usuario y/o contraseña no válidos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            _ok = False
                        End If
                    Catch ex As Exception
                        ' An exception from validation, such as a database error, is shown and
                        ' treated as a failed attempt, not as a cancel.
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        _ok = False
                    End Try
                End If
                ' Also runs after Exit While is skipped, because the dispose sits inside the loop
                ' body; a cancelled form exits before reaching it.
                f.Dispose()
            End While
        End If

        Return _ok
    End Function

    ''' <summary>
    ''' Opens the user-maintenance dialog modally and passes the caller's system name through to it;
    ''' control returns once the dialog closes.
    ''' </summary>
    Public Shared Sub AbmUsuarios(SISTEMA_INVOCANTE As String)
        Dim f As New frmABMUsuarios
        f.SISTEMA_INVOCANTE = SISTEMA_INVOCANTE
        f.ShowDialog()
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Grants entry when at least one SEGURIDAD_PERMISOS row for this system, menu and module has
    ''' INGRESO = 1 and belongs to a group the user is in.
    ''' </summary>
    Public Shared Function INGRESO(usuario As String, sistema As String, menu As String, modulo As String) As Boolean
        Dim _ok As Boolean
        Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _cnn.Open()
            ' The EXISTS subquery ties each permission row to its group's membership, so counts
            ' add up across groups: a user in two groups that both grant entry yields 2, which
            ' still means True.
            Using _cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE INGRESO = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", _cnn)
                ' Nothing arguments are sent as empty strings, which then match only permission
                ' rows stored with empty values.
                _cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
                _cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
                _cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
                _cmd.Parameters.AddWithValue("@USUARIO", If(usuario, ""))
                ' Any positive count grants access, and 0 denies it.
                Dim _total As Integer = _cmd.ExecuteScalar
                If _total > 0 Then
                    _ok = True
                Else
                    _ok = False
                End If
            End Using
        End Using
        ' The denial message is shown here, so callers only need to act on the returned False.
        If Not _ok Then MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return _ok
    End Function

    ''' <summary>
    ''' Same check as INGRESO but against the IMPRIMIR flag, including the denial message and the
    ''' empty-string handling of Nothing arguments.
    ''' </summary>
    Public Shared Function IMPRIMIR(usuario As String, sistema As String, menu As String, modulo As String) As Boolean
        Dim _ok As Boolean
        Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _cnn.Open()
            Using _cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE IMPRIMIR = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", _cnn)
                _cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
                _cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
                _cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
                _cmd.Parameters.AddWithValue("@USUARIO", If(usuario, ""))
                Dim _total As Integer = _cmd.ExecuteScalar
                If _total > 0 Then
                    _ok = True
                Else
                    _ok = False
                End If
            End Using
        End Using
        If Not _ok Then MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return _ok
    End Function

    ''' <summary>
    ''' Same check as INGRESO but against the BORRAR flag; a False result has already shown the user
    ''' the denial message.
    ''' </summary>
    Public Shared Function BORRAR(usuario As String, sistema As String, menu As String, modulo As String) As Boolean
        Dim _ok As Boolean
        Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _cnn.Open()
            Using _cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE BORRAR = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", _cnn)
                _cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
                _cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
                _cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
                _cmd.Parameters.AddWithValue("@USUARIO", If(usuario, ""))
                Dim _total As Integer = _cmd.ExecuteScalar
                If _total > 0 Then
                    _ok = True
                Else
                    _ok = False
                End If
            End Using
        End Using
        If Not _ok Then MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return _ok
    End Function

    ''' <summary>
    ''' Same check as INGRESO but against the MODIFICAR flag; one granting row in any of the user's
    ''' groups is enough.
    ''' </summary>
    Public Shared Function MODIFICAR(usuario As String, sistema As String, menu As String, modulo As String) As Boolean
        Dim _ok As Boolean
        Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _cnn.Open()
            Using _cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE MODIFICAR = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", _cnn)
                _cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
                _cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
                _cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
                _cmd.Parameters.AddWithValue("@USUARIO", If(usuario, ""))
                Dim _total As Integer = _cmd.ExecuteScalar
                If _total > 0 Then
                    _ok = True
                Else
                    _ok = False
                End If
            End Using
        End Using
        If Not _ok Then MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return _ok
    End Function

    ''' <summary>
    ''' Same check as INGRESO but against the AGREGAR flag, with one connection opened and closed
    ''' per call.
    ''' </summary>
    Public Shared Function AGREGAR(usuario As String, sistema As String, menu As String, modulo As String) As Boolean
        Dim _ok As Boolean
        Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _cnn.Open()
            Using _cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_PERMISOS WHERE AGREGAR = 1 AND SISTEMA = @SISTEMA AND MENU = @MENU AND MODULO = @MODULO AND EXISTS (SELECT * FROM SEGURIDAD_USUARIOS_GRUPOS WHERE GRUPO = SEGURIDAD_PERMISOS.GRUPO AND USUARIO = @USUARIO)", _cnn)
                _cmd.Parameters.AddWithValue("@SISTEMA", If(sistema, ""))
                _cmd.Parameters.AddWithValue("@MENU", If(menu, ""))
                _cmd.Parameters.AddWithValue("@MODULO", If(modulo, ""))
                _cmd.Parameters.AddWithValue("@USUARIO", If(usuario, ""))
                Dim _total As Integer = _cmd.ExecuteScalar
                If _total > 0 Then
                    _ok = True
                Else
                    _ok = False
                End If
            End Using
        End Using
        If Not _ok Then MessageBox.Show("No tiene permisos para realizar esta operación.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return _ok
    End Function
End Class
