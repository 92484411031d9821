''' <summary>
''' Points of sale enabled in WSFEV1 (FEParamGetPtosVenta).
''' </summary>
Public Class frmHerramientas_consultas_web_service_puntos_venta
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("numero", "tipo_emision", "bloqueado", "fecha_baja")
    End Sub

End Class
