Imports GalteMex
Imports Melrilia_Driver_HARDKey

''' <summary>
''' Checks, before a module opens or a voucher is added, that the hardware key still answers. Only a
''' licence controlled by the key (oDatosLicencia.TIPO_CONTOL_LICENCIA = "HARDKEY") has a key to check;
''' with any other licence there is nothing to verify here.
''' </summary>
Public Class oConexionHARDKEY

    Public Shared Function VerificarConexionHARDKey() As Boolean
        If oDatosLicencia.TIPO_CONTOL_LICENCIA <> "HARDKEY" Then Return True
        Return oHARDKEY.VerificarConexionHARDKey()
    End Function

End Class
