''' <summary>
''' Voucher types of WSFEV1 (FEParamGetTiposCbte).
''' </summary>
Public Class frmHerramientas_consultas_web_service_tipo_comprobante
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("tipo", "descripcion", "desde", "hasta")
    End Sub

End Class
