''' <summary>
''' Progress window for a global receipts settlement that refuses to close until the user confirms
''' the interruption with the cancel button, which sets the public cancelado flag.
''' </summary>
Public Class frmSJ_Movimientos_recibos_liquidacion_global_progreso

    Public cancelado As Boolean = False


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Button2 makes No the default, and any answer other than No counts as confirmation.
        If MessageBox.Show("Desea interrumpir el proceso?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            MessageBox.Show("El proceso será interrumpido luego de terminar los cálculos de este legajo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cancelado = True
        End If
    End Sub

    Private Sub frmMovimientosLiquidacionGlobalProgreso_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close attempt is refused until cancelado has been set.
        If cancelado = False Then
            ' Evita el cierre del formulario
            e.Cancel = True
        End If
    End Sub
End Class
