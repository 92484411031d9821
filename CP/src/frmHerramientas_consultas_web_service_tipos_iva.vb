''' <summary>
''' VAT rates of WSFEV1 (FEParamGetTiposIva).
''' </summary>
Public Class frmHerramientas_consultas_web_service_tipos_iva
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("tipo", "descripcion", "desde", "hasta")
    End Sub

End Class
