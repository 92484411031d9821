''' <summary>
''' Passes Link to the help browser form, shows it modally, then disposes it.
''' </summary>
Public Class oHELP
    Public Shared Sub Help(ByVal Link As String)
        With frmWebBrowserComoTrabaja
            .PARAMETRO_ARCHIVO_TXT = Link
            .ShowDialog()
            .Dispose()
        End With
    End Sub
End Class
