''' <summary>
''' Asks which send identification the LSD generation uses. Aceptar requires one of the two option
''' buttons, stores "SJ" or "RE" in RESPUESTA and clears CANCELADO, and F12 goes through the same
''' handler.
''' </summary>
Public Class frmSJ_ListadosMovimientosGenerarLSDTipo

    ''' <summary>
    ''' Stays empty until Aceptar passes, so it is meaningful only when CANCELADO is False.
    ''' </summary>
    Public RESPUESTA As String = ""
    ' Stays True unless Aceptar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public CANCELADO As Boolean = True

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Not opSJ.Checked AndAlso Not opRE.Checked Then
            MessageBox.Show("Seleccione la identificación del envío.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            opSJ.Focus()
            Exit Sub
        End If

        ' The check above guarantees that opRE is checked whenever opSJ is not.
        RESPUESTA = If(opSJ.Checked, "SJ", "RE")

        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub frmSJ_ListadosMovimientosGenerarLSDTipo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
