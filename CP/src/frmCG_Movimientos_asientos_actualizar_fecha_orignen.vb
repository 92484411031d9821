Imports Melrilia_Logger.Module1

''' <summary>
''' Edits the origin date of an entry. The caller fills txtFecha, and reads CANCELADO and txtFecha after ShowDialog.
''' </summary>
Public Class frmCG_Movimientos_asientos_actualizar_fecha_orignen
    Public CANCELADO As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Dim fecha As Date
        If Not Date.TryParse(txtFecha.Text, fecha) Then
            MostrarError("Fecha inválida.", "MOVIMIENTOS > ASIENTOS > Fecha de origen", "", Nothing)
            txtFecha.Focus()
            Exit Sub
        End If
        CANCELADO = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub txtFecha_GotFocus(sender As Object, e As EventArgs) Handles txtFecha.GotFocus
        txtFecha.SelectAll()
    End Sub
End Class
