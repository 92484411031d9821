''' <summary>
''' A dialog that collects a calculation type and a value, validating both before hiding itself. The
''' form is hidden rather than closed, so its controls stay readable afterwards. cancelado reports
''' whether the input was accepted. It starts True, so leaving the form by any other route counts as
''' cancelled.
''' </summary>
Public Class frmMovimientos_listas_pago_agregar_valor
    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Index 0 counts as no choice, and so does -1 when nothing is selected; only index 1 and
        ' above pass.
        If txtCalculo.SelectedIndex <= 0 Then
            MessageBox.Show("Seleccione el cálculo que realiza.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCalculo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtValor.Text) Then
            MessageBox.Show(txtLeyenda.Text + " incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValor.Focus()
            Exit Sub
        End If
        ' Index 1 is the percentage option, matching the "%" symbol set on selection change, so
        ' 100 passes but 100.5 is rejected.
        If txtCalculo.SelectedIndex = 1 Then
            If Decimal.Parse(txtValor.Text) > 100 Then
                MessageBox.Show("El porcentaje es incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtValor.Focus()
                Exit Sub
            End If
        End If
        ' Set False only after every check has passed.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub txtCalculo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCalculo.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    Private Sub txtCalculo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtCalculo.SelectedIndexChanged
        ' The value is cleared so a figure typed under one symbol is not kept under the other.
        txtSimbolo.Text = IIf(txtCalculo.SelectedIndex = 1, "%", "$")
        txtValor.Text = ""
    End Sub

    Private Sub txtValor_GotFocus(sender As Object, e As EventArgs) Handles txtValor.GotFocus
        txtValor.SelectAll()
    End Sub

    Private Sub txtValor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValor.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Hide keeps the instance alive, so an earlier accept could have left this False; it is
        ' reset here.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmMovimientosCrMacroValor_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
