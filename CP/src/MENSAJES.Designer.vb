Option Compare Text

Partial Public Class MENSAJES
    Inherits Fenix.Mensajes_Pantalla.MENSAJES

End Class
