''' <summary>
''' Stand-in for the vendor's licence service wsLLAVES (TABLA_LLAVES). It always refuses: every operation answers a
''' SOAP fault, so no licence date ever comes from it.
''' </summary>
Public Class oLicencias

    Public Shared Function Atender(ByVal pedido As XElement) As XElement
        Throw New FallaSOAP("soap:Server", "Licencia no habilitada: el servicio de licencias no renueva licencias de uso (" & pedido.Name.LocalName & ").")
    End Function

End Class
