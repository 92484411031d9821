Imports Melrilia.Logger

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits Form

End Class
