''' <summary>
''' Customs exchange rate of each currency (FEParamGetCotizacion).
''' </summary>
Public Class frmHerramientas_consultas_web_service_contizacion_aduana
    Inherits frmHerramientas_consultas_web_service_resultado

    Public Sub New()
        MyBase.New()
        Columnas("tipo", "cotizacion", "fecha")
    End Sub

End Class
