''' <summary>
''' Asks for the accounting date given to the selected purchase vouchers; the caller reads txtFecha_contable
''' when CANCELADO is False.
''' </summary>
Public Class frmMovimientos_compras_factuas_fecha_contable

    Public CANCELADO As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim fecha As Date
        If Not Date.TryParse(txtFecha_contable.Text, fecha) Then
            MessageBox.Show("Fecha contable incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable.Focus()
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

End Class
