''' <summary>
''' Asks for a payment date for receipts: Grabar accepts any text IsDate can read, clears CANCELADO
''' and hides the form, which leaves txtFecha readable after ShowDialog returns.
''' </summary>
Public Class frmSJ_Movimientos_recibos_actualizar_fecha_pago

    Public CANCELADO As Boolean = True

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' IsDate parses with the current culture, so the day/month order it accepts depends on the
        ' machine's regional settings.
        If Not IsDate(txtFecha.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If

        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub frmSJ_Movimientos_recibos_actualizar_fecha_pago_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same date check as the Grabar button.
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
