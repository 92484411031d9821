' Stand-in for the class oHARDKEY of the vendor driver Melrilia_Driver_HARDKey, which is not in the
' checkout. There is no USB protection key here: the connection check fails, the expiry date is
' Nothing, the serial number is empty, the optional modules are 0 and nothing can be written.

Public Class oHARDKEY

    ''' <summary>
    ''' The same last failure text as mHARDKEY's.
    ''' </summary>
    Public Shared ReadOnly Property HARDKEY_MENSAJE_ERROR As String
        Get
            Return mHARDKEY.HARDKEY_MENSAJE_ERROR
        End Get
    End Property

    Public Shared Function VerificarConexionHARDKey() As Boolean
        SinLlave("verificar conexión")
        Return False
    End Function

    Public Shared Function FechaVencimientoLicenciaUsoHARDKey() As Date
        SinLlave("leer fecha de vencimiento")
        Return Nothing
    End Function

    Public Shared Sub CambiarFechaVencimientoLicenciaUsoHARDKey(ByVal fecha As Date)
        SinLlave("grabar fecha de vencimiento")
        Throw New InvalidOperationException(mHARDKEY.HARDKEY_MENSAJE_ERROR)
    End Sub

    Public Shared Function LeerNumeSerieHARDKey() As String
        SinLlave("leer número de serie")
        Return ""
    End Function

    ''' <summary>
    ''' Seats for network use; Integer.MinValue when it cannot be read.
    ''' </summary>
    Public Shared Function LeerLicenciasLanHARDKey() As Integer
        SinLlave("leer licencias de red")
        Return Integer.MinValue
    End Function

    ''' <summary>
    ''' Optional module flag: 1 enabled, 0 not.
    ''' </summary>
    Public Shared Function LeerOpcionalHARDKEY(ByVal indice As Integer) As Integer
        SinLlave("leer opcional " & indice)
        Return 0
    End Function

    Public Shared Sub FinConexionHARDKey(ByVal modulo As Integer)
        mHARDKEY.HARDKeyFinConexion(modulo)
    End Sub

End Class
