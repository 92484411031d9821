''' <summary>
''' Dialog for one numeric porcentaje: Grabar hides the form with cancelado False once IsNumeric
''' accepts the text, Cancelar hides it with cancelado True, and the instance survives Hide so both
''' stay readable.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_porcentaje

    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub txtPorcentaje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorcentaje.GotFocus
        ' The whole value is selected so a new percentage replaces the old one.
        txtPorcentaje.SelectAll()
    End Sub

    Private Sub txtPorcentaje_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcentaje.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' Only numeric form is checked, with no range test, so any number, including one above
        ' 100, is accepted; empty text is refused.
        If Not IsNumeric(txtPorcentaje.Text) Then
            MessageBox.Show("Porcentaje incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Reset for a reused instance whose earlier save left it False.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_porcentaje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
