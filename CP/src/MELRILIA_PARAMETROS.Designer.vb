Partial Public Class MELRILIA_PARAMETROS
    Inherits Global.CP_DATOS.MELRILIA_PARAMETROS
End Class
