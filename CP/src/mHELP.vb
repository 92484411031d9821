Module mHELP

    Public Const HELP_URL As String = "http://help.example/helps/EC"
    Public Const HELP_DISENO_COMPROBANTE As String = "archivos/parametros/diseno-comprobantes/archivos-parametros-formato-comprobantes.html"

    Public Sub Help(ByVal paginaHTML As String)
        ' The shell opens this URL in the default browser; paginaHTML needs no leading slash.
        System.Diagnostics.Process.Start(HELP_URL & "/" & paginaHTML)
    End Sub

    ''' <summary>
    ''' Opens a help PDF that ships in the program's folder with the desktop's PDF viewer.
    ''' </summary>
    Public Sub AuyudasPDF(ByVal archivoPDF As String)
        Dim archivo As String = IO.Path.Combine(Application.StartupPath, archivoPDF)
        If Not IO.File.Exists(archivo) Then
            Melrilia_Logger.Module1.MostrarError("No se encontró el archivo de ayuda " & archivo & ".", "AYUDA", "", Nothing)
            Exit Sub
        End If
        System.Diagnostics.Process.Start(archivo)
    End Sub

End Module
