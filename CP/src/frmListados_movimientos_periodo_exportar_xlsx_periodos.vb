''' <summary>
''' Asks for a desde and a hasta period. Aceptar checks each with PeriodoOk alone, desde first, and
''' focuses the first one that fails; their order is not compared, so desde may be later than hasta.
''' On success cancelado becomes False and the form hides rather than closes. F12 runs the same
''' checks.
''' </summary>
Public Class frmListados_movimientos_periodo_exportar_xlsx_periodos

    ' Stays True unless Aceptar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Not PeriodoOk(txtDesde.Text) Then
            MessageBox.Show("Período desde incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtDesde.Focus()
            Exit Sub
        End If
        If Not PeriodoOk(txtHasta.Text) Then
            MessageBox.Show("Período hasta incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmListados_movimientos_periodo_exportar_xlsx_periodos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
