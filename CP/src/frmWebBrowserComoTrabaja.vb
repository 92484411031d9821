''' <summary>
''' Read-only viewer that shows the location in PARAMETRO_ARCHIVO_TXT once, with no back or forward
''' buttons, closing on its button or Escape.
''' </summary>
Public Class frmWebBrowserComoTrabaja

    Public PARAMETRO_ARCHIVO_TXT As String

    Private Sub frmWebBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Navigation happens only here, so changing the field after loading has no effect.
        WebBrowser1.Navigate(PARAMETRO_ARCHIVO_TXT)
    End Sub

    Private Sub SalirToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub frmWebBrowser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton1_Click(sender, e)
        End If
    End Sub
End Class
