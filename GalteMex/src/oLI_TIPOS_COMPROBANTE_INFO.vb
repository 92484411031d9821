''' <summary>
''' What oLI_TIPOS_COMPROBANTE.INSERT and UPDATE return: the TIPO of the row they wrote.
''' </summary>
Public Class oLI_TIPOS_COMPROBANTE_INFO
   Public TIPO As Int16
End Class
