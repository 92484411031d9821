Module mHELP

    Public Const HELP_URL As String = "http://help.example/helps/EC"
    Public Const HELP_DISENO_COMPROBANTE As String = "archivos/parametros/diseno-comprobantes/archivos-parametros-formato-comprobantes.html"

    Public Sub Help(ByVal paginaHTML As String)
        ' The shell opens this URL in the default browser; paginaHTML needs no leading slash.
        System.Diagnostics.Process.Start(HELP_URL & "/" & paginaHTML)
    End Sub

End Module
