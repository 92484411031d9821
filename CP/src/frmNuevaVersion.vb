''' <summary>
''' Shows details of a new version of the program. On load it clears the text box selection so that
''' no text starts highlighted. The button only hides the form, so the same instance can be shown
''' again. The link first shows a notice to close CP and to update the server machine, then opens
''' the download page in the default browser.
''' </summary>
Public Class frmNuevaVersion

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
    End Sub

    Private Sub frmNuevaVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtDetalles.SelectionStart = 0
        Me.txtDetalles.SelectionLength = 0
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MessageBox.Show("Será dirigido a la página de descargas." & vbCrLf & "Recuerde cerrar CP antes de instalar una actualización." & vbCrLf & "Si trabaja en red recuerde actualizar en el equipo servidor.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        System.Diagnostics.Process.Start("https://descargas.example/sistema_cp/descarga.html")
    End Sub
End Class
