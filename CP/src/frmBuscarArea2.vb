''' <summary>
''' Shows the search results and passes the chosen row's code back through Codigo and Cancelado. It
''' hides itself so the calling form can still read those fields.
''' </summary>
Public Class frmBuscarArea2
    ''' <summary>
    ''' Stays True unless Aceptar picks a row, so closing the window with its close box reads as
    ''' cancelled.
    ''' </summary>
    Public Cancelado As Boolean = True
    Public Codigo As Short

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        If dg.CurrentRow IsNot Nothing Then
            Me.Cancelado = False
            ' The first column holds the code, so a cell value of 12 gives Codigo 12.
            Me.Codigo = Short.Parse(dg.CurrentRow.Cells(0).Value.ToString)
            Me.Hide()
        End If
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.Cancelado = True
        Me.Hide()

    End Sub

    Private Sub dg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter accepts the current row, and SuppressKeyPress stops the key from also being
            ' processed normally.
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub

    Private Sub frmBuscarArea2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
