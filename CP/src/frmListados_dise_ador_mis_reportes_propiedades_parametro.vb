''' <summary>
''' Dialog that collects a parameter's field, comparison operator and legend, then reports through
''' cancelado whether they were accepted. Accept checks each input in turn, stopping at the first
''' one missing and focusing it.
''' </summary>
Public Class frmListados_diseñador_mis_reportes_propiedades_parametro
    ''' <summary>
    ''' Starts True, so any exit other than a fully valid Accept reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        If Me.txtCampo.SelectedIndex = -1 Then
            MessageBox.Show("No ha indicado un campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtCampo.Focus()
            Exit Sub
        End If
        If Me.txtOperador.SelectedIndex = -1 Then
            MessageBox.Show("No ha indicado un operador de comparacion.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtOperador.Focus()
            Exit Sub
        End If
        If Me.txtLeyenda.Text = "" Then
            MessageBox.Show("No ha indicado una leyenda.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtLeyenda.Focus()
            Exit Sub
        End If

        Me.cancelado = False

        ' Hiding rather than closing leaves the entered values readable after the dialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Reset explicitly in case an earlier Accept set it False.
        Me.cancelado = True
        Me.Hide()
    End Sub
End Class
