' Copies the web service addresses (entry 1 of each) and the certificate, proxy and CUIT settings
' into the shared fields read by oWSFEV1, oWSPersonaA5 and the FE module, so it must run before
' any service call; Terminar does nothing.
Imports GalteMex

Public Class oDriverWSAfip

    Public Shared Sub Init()

        oWSFEV1.URL = oTIPOS_WEBSERVICES.SELECT_URLWSFEV1(1)
        oWSPersonaA5.URL = oTIPOS_WEBSERVICES.SELECT_URLWSPADRONA5(1)
        FE.Module1.URLWSAA = oTIPOS_WEBSERVICES.SELECT_URLWSAAWSDL(1)

        FE.Module1.PASSWORD_CERTIFICADO_X509 = oPARAMETROS.SELECT_PASSWORD_CERTIFICADO_X509
        FE.Module1.PROXY_URI = oConfiguracionLocal.PROXY_URI
        FE.Module1.PROXY_USER = oConfiguracionLocal.PROXY_USER
        FE.Module1.PROXY_PASSWORD = oConfiguracionLocal.PROXY_PASSWORD
        FE.Module1.CERTIFICADO_X509 = oPARAMETROS.SELECT_CERTIFICADO_X509
        FE.Module1.CUIT = oPARAMETROS.SELECT_CUIT

    End Sub

    Public Shared Sub Terminar()

    End Sub

End Class
