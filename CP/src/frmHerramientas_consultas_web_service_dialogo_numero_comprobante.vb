''' <summary>
''' Collects a point of sale and a voucher number and checks that each parses before hiding with
''' cancelado False; failure on either shows an error and refocuses that box. The parsed values are
''' not stored, so only the text boxes keep what was entered. Cancel, or any close other than a
''' valid Aceptar, leaves cancelado True.
''' </summary>
Public Class frmHerramientas_consultas_web_service_dialogo_numero_comprobante

    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim n As Integer
        ' The point of sale must fit an Integer: 12 passes, while empty text or 3000000000 fails.
        If Not Integer.TryParse(txtPunto_de_venta.Text, n) Then
            MessageBox.Show("Número incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPunto_de_venta.Focus()
        Else
            Dim nc As Long
            ' The voucher number is parsed as a Long, so 3000000000, which fails as a point of
            ' sale, passes here.
            If Not Long.TryParse(txtNumero_comprobante.Text, nc) Then
                MessageBox.Show("Número incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNumero_comprobante.Focus()
            Else
                cancelado = False
                Me.Hide()
            End If
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtNumero_comprobante_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumero_comprobante.KeyPress
        ' Both boxes share the Entero key filter, but TryParse above still checks the final text.
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPunto_de_venta_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPunto_de_venta.KeyPress
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

End Class
