''' <summary>
''' Document types of WSFEV1 (FEParamGetTiposDoc).
''' </summary>
Public Class frmHerramientas_consultas_web_service_tipos_documento
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("tipo", "descripcion")
    End Sub

End Class
