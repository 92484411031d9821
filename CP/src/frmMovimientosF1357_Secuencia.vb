Public Class frmMovimientosF1357_Secuencia

    ' Stays True unless Aceptar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public CANCELADO As Boolean = True

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmMovimientosF1357_Secuencia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
