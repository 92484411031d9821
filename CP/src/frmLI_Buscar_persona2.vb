Imports System.Data.SqlClient
Public Class frmLI_Buscar_persona2
    Public cancelado As Boolean = True
    ''' <summary>
    ''' Read from the dgcNumero cell of the current row. It means something only when cancelado is
    ''' False.
    ''' </summary>
    Public numero As Integer

    Private Sub dg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving to the next row, so the row the user
            ' was on is the one returned.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        ' With no current row the click does nothing and the form stays open.
        If dg.CurrentRow Is Nothing Then Exit Sub
        cancelado = False
        numero = Convert.ToInt32(dg.CurrentRow.Cells("dgcNumero").Value)
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmBuscarClientes2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

End Class
