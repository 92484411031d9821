' Stand-in for Module1 of the vendor library Fegar_Logger, which is not in the checkout: the same
' error box as Melrilia_Logger's Module1, shown and logged by it.

Public Module Module1

    Public Sub MostrarError(ByVal mensaje As String, Optional ByVal titulo As String = "", Optional ByVal sugerencia As String = "", Optional ByVal ex As Exception = Nothing)
        Melrilia_Logger.Module1.MostrarError(mensaje, titulo, sugerencia, ex)
    End Sub

End Module
