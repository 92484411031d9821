''' <summary>
''' The mail dialog of frmReportesSendMail for callers that have already made the file to send:
''' the format choice is hidden.
''' </summary>
Public Class frmSendMail
    Inherits frmReportesSendMail

    Private Sub frmSendMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RadioButtonPDF.Checked = True
        Label2.Visible = False
        Panel3.Visible = False
        RadioButtonPDF.Visible = False
        RadioButtonXLSX.Visible = False
        ClientSize = New System.Drawing.Size(ClientSize.Width, ClientSize.Height - 100)
    End Sub

End Class
