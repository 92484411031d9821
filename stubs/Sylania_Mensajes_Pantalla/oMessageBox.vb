' Stand-in for the class oMessageBox of the vendor library Sylania_Mensajes_Pantalla, which is not
' in the checkout: the same message boxes as Melrilia_Logger's Module1, shown and logged by it.

Public Class oMessageBox

    Public Shared Sub MostrarError(ByVal mensaje As String, Optional ByVal titulo As String = "", Optional ByVal sugerencia As String = "", Optional ByVal ex As Exception = Nothing)
        Melrilia_Logger.Module1.MostrarError(mensaje, titulo, sugerencia, ex)
    End Sub

    Public Shared Sub MostrarExepcion(ByVal mensaje As String, ByVal titulo As String, ByVal ex As Exception, Optional ByVal sugerencia As String = "")
        Melrilia_Logger.Module1.MostrarExepcion(mensaje, titulo, ex, sugerencia)
    End Sub

End Class
