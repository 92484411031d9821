''' <summary>
''' Shows the page or file named in PARAMETRO_ARCHIVO_TXT in a WebBrowser control, with buttons for
''' home, back, forward and close. The load handler reuses the home-button handler, and the Escape
''' key reuses the close handler, so each action has one code path.
''' </summary>
Public Class frmWebBrowser

    ''' <summary>
    ''' Must be set by the caller before the form is shown, because loading the form navigates to it
    ''' straight away.
    ''' </summary>
    Public PARAMETRO_ARCHIVO_TXT As String

    Private Sub frmWebBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GoHomeToolStripButton1_Click(sender, e)
    End Sub

    Private Sub GoHomeToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoHomeToolStripButton1.Click
        WebBrowser1.Navigate(PARAMETRO_ARCHIVO_TXT)
    End Sub

    Private Sub GoBackToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoBackToolStripButton2.Click
        ' GoBack and GoForward return False and stay put when there is no page in that direction.
        WebBrowser1.GoBack()
    End Sub

    Private Sub GoFordwareToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoFordwareToolStripButton3.Click
        WebBrowser1.GoForward()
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
