''' <summary>
''' Dialog that takes a single numeric importe: Grabar hides it with cancelado False only when
''' IsNumeric accepts the text, while Cancelar hides it with cancelado True, and the hidden instance
''' keeps both for reading.
''' </summary>
Public Class frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_importe

    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub txtImporte_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImporte.GotFocus
        ' The whole importe is selected on entry, so typing overwrites it.
        txtImporte.SelectAll()
    End Sub

    Private Sub txtImporte_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImporte.KeyPress
        KeyPressed(e, KeyPressedEnum.Dec)
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        ' No period is asked for here; empty or non-numeric text is the only input refused, and
        ' focus returns to the field.
        If Not IsNumeric(txtImporte.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtImporte.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Needed when the same instance is shown again after a save set it False.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmLegajos_conceptos_fijos_por_concepto_agregar_grupo_importe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
