''' <summary>
''' Dialog that gathers a subject, body, recipients and report format before sending a report by
''' mail. Both buttons hide the form rather than close it, so the caller can still read its fields
''' afterwards. The shared cancelado flag tells the caller whether Enviar passed validation.
''' </summary>
Public Class frmReportesSendMail
   ''' <summary>
   ''' Starts True and becomes False only once cmdEnviar_Click passes every check, so closing the
   ''' form any other way reads as cancelled.
   ''' </summary>
   Public cancelado As Boolean = True

   Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
      Me.cancelado = True
      Me.Hide()
   End Sub

   Private Sub txtMail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
      KeyPressed(e, KeyPressedEnum.Otros)
   End Sub

   Private Sub txtUsuario_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
      KeyPressed(e, KeyPressedEnum.Otros)
   End Sub

   Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
      KeyPressed(e, KeyPressedEnum.Otros)
   End Sub

   Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click
      If txtSubject.Text = "" Then
         MessageBox.Show("Falta el asunto del mensaje.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
         Exit Sub
      End If
      ' An empty body is accepted when the user answers Yes; No returns focus to the body and
      ' keeps the form open.
      If txtBody.Text = "" AndAlso MessageBox.Show("No ha indicado un texto de mensaje. Ingnorar y continuar?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
         txtBody.Focus()
         Exit Sub
      End If

      ' A format must be chosen; the checks run in order: subject, then body, then format.
      If Not (Me.RadioButtonPDF.Checked Or Me.RadioButtonXLSX.Checked) Then
         MessageBox.Show("Seleccione uno de los formatos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
         Exit Sub
      End If

      Me.cancelado = False
      Me.Hide()
   End Sub

   Private Sub txtHost_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
      KeyPressed(e, KeyPressedEnum.Otros)
   End Sub

   Private Sub txtPuerto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
      ' The port box uses integer filtering, while the other text boxes use the general Otros
      ' filter.
      KeyPressed(e, KeyPressedEnum.Entero)
   End Sub

   Private Sub cmdBuscarLibretaMails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLibretaMails.Click
      Dim frmBuscarLibretaMail As frmBuscarLibretaMails = My.Forms.frmBuscarLibretaMails

      frmBuscarLibretaMail.ShowDialog()


      ' The address-book result is copied only when that dialog was not cancelled.
      If Not frmBuscarLibretaMail.Cancelado Then
         Me.txtDestinos.Text = frmBuscarLibretaMail.mail
      End If

      frmBuscarLibretaMail.Dispose()
      frmBuscarLibretaMail = Nothing
   End Sub
End Class
