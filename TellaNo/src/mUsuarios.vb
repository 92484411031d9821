Imports GalteMex
Imports Melrilia_Encripta_Lib

Public Module mUsuarios

    ''' <summary>
    ''' True when SEGURIDAD_USUARIOS holds the user and its stored password, decrypted with KeyDES,
    ''' equals the one typed. An empty stored password matches only an empty one. A stored text
    ''' that does not decrypt throws, and the caller shows the message.
    ''' </summary>
    Public Function UsuarioValido(usuario As String, password As String) As Boolean
        Using _cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            _cnn.Open()
            Using _cmd As New SqlClient.SqlCommand("SELECT CONTRASENIA FROM SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", _cnn)
                _cmd.Parameters.AddWithValue("@USUARIO", If(usuario, ""))
                Dim _contrasenia As Object = _cmd.ExecuteScalar
                If _contrasenia Is Nothing Then Return False
                Dim _guardada As String = _contrasenia.ToString
                If _guardada = "" Then Return If(password, "") = ""
                Return DesencriptaDES(_guardada, KeyDES, KeyDES) = If(password, "")
            End Using
        End Using
    End Function

End Module
