''' <summary>
''' Shows a report viewer maximized at 100% zoom, and closes it when Escape reaches the form's
''' KeyDown handler.
''' </summary>
Public Class frmReportesViewer
    Private Sub frmReportesViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.crv.Zoom(100)
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmReportesViewer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
