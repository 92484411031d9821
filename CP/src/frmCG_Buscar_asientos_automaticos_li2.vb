Imports GalteMex

Public Class frmCG_Buscar_asientos_automaticos_li2
    ''' <summary>
    ''' Starts True, so the dialog counts as cancelled unless Aceptar is pressed.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        CANCELADO = False
        ' Hides instead of closing, so the caller can still read CANCELADO and the grid's current
        ' row after ShowDialog returns.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        CANCELADO = True
        Me.Hide()
    End Sub
    Private Sub frmBuscar_compras_factura2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F12 acts as a keyboard shortcut for Aceptar.
        If e.KeyCode = Keys.F12 Then
            Call cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
