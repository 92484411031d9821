''' <summary>
''' Dialog that asks whether to print with a letterhead and, if so, which number. Load selects no
''' letterhead and sets the number to 1. Aceptar or F12 validates, clears cancelado and hides the
''' form. Cancelar hides it with cancelado left True.
''' </summary>
Public Class frmListados_movimientos_liquidacion_libro_sueldos_digital_mebrete

    ' Stays True unless Aceptar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub frmListados_movimientos_liquidacion_libro_sueldos_digital_mebrete_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        opSinMembrete.Checked = True
        txtNumero.Text = "1"
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' The number is checked only when the letterhead option is chosen, so without it any text
        ' in txtNumero is accepted.
        If opConMembrete.Checked AndAlso Not IsNumeric(txtNumero.Text) Then
            MessageBox.Show("Número incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNumero.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hide instead of Close leaves the form undisposed, so its fields and cancelado can still
        ' be read after it closes.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmListados_movimientos_liquidacion_libro_sueldos_digital_mebrete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
