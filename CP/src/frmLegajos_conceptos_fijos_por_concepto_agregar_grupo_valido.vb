''' <summary>
''' Asks for one value from the txtValido list. cmdGrabar_Click refuses to go on while SelectedIndex
''' is -1; otherwise it sets CANCELADO to False and hides the form, leaving the instance and its
''' selection in place. Cancelar sets CANCELADO back to True, and F12 pressed anywhere on the form
''' runs the same check as Grabar.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_valido

    Public CANCELADO As Boolean = True

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        If txtValido.SelectedIndex = -1 Then
            MessageBox.Show("Seleccione un valor para el campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtValido.Focus()
            Exit Sub
        End If

        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_valido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
