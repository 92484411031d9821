''' <summary>
''' Broker data of a purchase voucher issued by a broker (AFIP types 33, 58, 59, 60, 63): the broker's CUIT
''' and name and the VAT on the commission. The caller reads the fields when CANCELADO is False.
''' </summary>
Public Class frmLI_Movimientos_compras_facturas_grabar_datos_corredor

    Public CANCELADO As Boolean = True

    Private Sub frmLI_Movimientos_compras_facturas_grabar_datos_corredor_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            cmdCancelar_Click(sender, e)
        End If
    End Sub

    Private Sub txtCUIT_Corredor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCUIT_Corredor.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtIMPORTE_IVA_Comision_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIMPORTE_IVA_Comision.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click

        ' An empty CUIT lets the caller fall back to the company's own.
        If txtCUIT_Corredor.Text <> "" AndAlso Not CuitValido(txtCUIT_Corredor.Text) Then
            MessageBox.Show("CUIT del corredor incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCUIT_Corredor.Focus()
            Exit Sub
        End If

        Dim importe As Decimal
        If Not Decimal.TryParse(txtIMPORTE_IVA_Comision.Text, importe) Then
            MessageBox.Show("Importe de IVA de la comisión incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtIMPORTE_IVA_Comision.Focus()
            Exit Sub
        End If

        CANCELADO = False
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
