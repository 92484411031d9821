' Stand-in for the module mHARDKEY of the vendor driver Melrilia_Driver_HARDKey, which is not in the
' checkout. The USB protection key is a device that is not here: every connection fails, the status
' is never "00000" (OK) and no module is enabled.

Public Module mHARDKEY

    ''' <summary>
    ''' Text of the last failure.
    ''' </summary>
    Public HARDKEY_MENSAJE_ERROR As String = "No se ha iniciado la conexión con la llave HARDKey."

    ''' <summary>
    ''' Status of the last call; "00000" would be a key found and open.
    ''' </summary>
    Public HARDKeyEstado As String = "00001"

    Private TIPO_CONEXION As String = ""

    ''' <summary>
    ''' Sets the kind of connection: LOCAL, LAN or IP.
    ''' </summary>
    Public Sub HARDKeyIniciar(ByVal conexion As String)
        TIPO_CONEXION = conexion
        HARDKeyEstado = "00001"
    End Sub

    Public Sub HARDKeyIniciarConexion(ByVal modulo As Integer)
        SinLlave("conexión " & TIPO_CONEXION)
    End Sub

    Public Function HARDKeyModuloHabilitado(ByVal modulo As Integer) As Boolean
        SinLlave("conexión " & TIPO_CONEXION)
        Return False
    End Function

    Public Function HARDKEYConectarLOCALOK(ByVal modulo As Integer) As Boolean
        SinLlave("conexión LOCAL")
        Return False
    End Function

    Public Function HARDKEYConectarHLANOK(ByVal modulo As Integer) As Boolean
        SinLlave("conexión LAN")
        Return False
    End Function

    Public Function HARDKEYConectarIPOK(ByVal modulo As Integer, ByVal ip As String) As Boolean
        SinLlave("conexión IP " & ip)
        Return False
    End Function

    Public Sub HARDKeyFinConexion(ByVal modulo As Integer)
        HARDKeyEstado = "00001"
    End Sub

    Friend Sub SinLlave(ByVal donde As String)
        HARDKeyEstado = "00001"
        HARDKEY_MENSAJE_ERROR = "No se encontró la llave HARDKey (" & donde & ")."
    End Sub

End Module
