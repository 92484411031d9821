Imports GalteMex

''' <summary>
''' Dialog for one tax bracket. It checks that the four amounts are numeric and writes nothing; the
''' opening form reads the text boxes when cancelado is False.
''' </summary>
Public Class frmSJ_Archivos_ganancias_tramos_imposicion_datos

    ' Stays True unless Grabar passes every check, so closing with Cancelar or ESC reports a cancel.
    Public cancelado As Boolean = True

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        ' The fields are checked in order and the first failure stops the checks. All four share
        ' one message, so the focused box shows which value is wrong.
        If Not IsNumeric(txtHasta.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHasta.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtMonto.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtMonto.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtPorcentaje.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPorcentaje.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtExcedente.Text) Then
            MessageBox.Show("Importe incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtExcedente.Focus()
            Exit Sub
        End If

        cancelado = False
        ' Hide keeps the instance readable by the opening form after ShowDialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        ' This is reset so that a reused instance reports a cancel after an earlier accept.
        Me.Hide()
    End Sub

    ' KeyPreview is on, so F12 accepts from any control.
    Private Sub frmSJ_Archivos_ganancias_tramos_imposicion_datos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
