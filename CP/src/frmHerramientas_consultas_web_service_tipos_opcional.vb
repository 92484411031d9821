''' <summary>
''' Optional data types of WSFEV1 (FEParamGetTiposOpcional).
''' </summary>
Public Class frmHerramientas_consultas_web_service_tipos_opcional
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("tipo", "descripcion", "desde", "hasta")
    End Sub

End Class
