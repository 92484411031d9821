''' <summary>
''' Currencies of WSFEV1 (FEParamGetTiposMonedas).
''' </summary>
Public Class frmHerramientas_consultas_web_service_tipos_moneda
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("tipo", "descripcion", "desde", "hasta")
    End Sub

End Class
