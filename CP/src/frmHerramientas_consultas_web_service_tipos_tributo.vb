''' <summary>
''' Tribute types of WSFEV1 (FEParamGetTiposTributos).
''' </summary>
Public Class frmHerramientas_consultas_web_service_tipos_tributo
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("tipo", "descripcion", "desde", "hasta")
    End Sub

End Class
