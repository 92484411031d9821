''' <summary>
''' The report viewer with a summary: the same two-viewer form as frmSJ_ReportesViewerTotalesGenerales,
''' crv1 showing the report and crv2 its summary.
''' </summary>
Public Class frmReportesViewerConResumen
    Inherits frmSJ_ReportesViewerTotalesGenerales

    Private Sub frmReportesViewerConResumen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPageAgrupado.Text = "Detallado"
        TabPageTotal.Text = "Resumen"
    End Sub

End Class
