''' <summary>
''' Concept types of WSFEV1 (FEParamGetTiposConcepto).
''' </summary>
Public Class frmHerramientas_consultas_web_service_tipo_concepto
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("tipo", "descripcion", "desde", "hasta")
    End Sub

End Class
