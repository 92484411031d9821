Imports GalteMex

''' <summary>
''' Both buttons only hide the form, leaving the code, description, amount and cancelado on the
''' instance. Grabar dismisses it only once the concept resolves and the amount is numeric.
''' </summary>
Public Class frmMovimientosPeriodosLiquidacionConceptosImporte


    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        ' Selecting all on entry makes the next typed code replace the previous one.
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Starts from an empty description, so anything failing the two checks below, such as
        ' letters or a code EXISTE rejects, reads as a missing concept in Grabar.
        txtDescripcion.Text = ""
        If IsNumeric(txtCodigo.Text) Then
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
                txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
            End If
        End If
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        Dim iCodigo As Integer = SJ_Buscar_concepto()
        ' Only a non-zero result is used; 0 leaves the boxes untouched.
        If iCodigo <> 0 Then
            txtCodigo.Text = iCodigo.ToString
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(iCodigo)
            txtCodigo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        ' The amount uses the Dec filter, and Grabar still re-checks it with IsNumeric before
        ' accepting.
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The description is only filled after a successful lookup, so an empty one means the code does not exist.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Concepto inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' Runs only after the concept has passed, so one error is shown at a time and focus lands
        ' on the amount. A blank amount is rejected here as well.
        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Forced back to True since Hide keeps the instance, and a False from an earlier save
        ' would otherwise be reported again.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmMovimientosPeriodosLiquidacionConceptosImporte_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            ' Routing F12 through the click handler keeps the shortcut under the same two checks.
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
