''' <summary>
''' Checks the entered month, date, CUIT, name and amount in that order, stopping at the first
''' failure with a message and focus on that box. The month must be numeric and between 1 and 12, so
''' "0" or "13" is refused. The CUIT must be exactly 11 characters and numeric, and the name must
''' not be blank once trimmed. Only when every check passes is cancelado set False and the form
''' hidden, so the caller reads the boxes from the still-existing instance after ShowDialog returns.
''' </summary>
Public Class frmMovimientosF572DeduccionesGeneralesEditar

    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_LEGAJO As Long
    Public concepto As String
    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        If Not IsNumeric(txtMes.Text) OrElse Val(txtMes.Text) < 1 OrElse Val(txtMes.Text) > 12 Then
            MessageBox.Show("Mes incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMes.Focus()
            Exit Sub
        End If
        If Not IsDate(txtFecha.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha.Focus()
            Exit Sub
        End If
        If txtCUIT.Text.Length <> 11 OrElse Not IsNumeric(txtCUIT.Text) Then
            MessageBox.Show("CUIT incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCUIT.Focus()
            Exit Sub
        End If
        If txtNombre.Text.Trim = "" Then
            MessageBox.Show("Falta el nombre.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNombre.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtMonto.Text) Then
            MessageBox.Show("Monto incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMonto.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmMovimientosF572DeduccionesGeneralesEditar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
