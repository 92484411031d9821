''' <summary>
''' Devuelve REGISTRO con CANCELADO = 0 o si CANCELADO = 1
''' </summary>
Public Class frmCG_Buscar_asientos2
    ''' <summary>
    ''' Starts True, so a caller that sees the form closed without Aceptar treats it as cancelled.
    ''' </summary>
    Public CANCELADO As Boolean = True
    Public REGISTRO As Integer

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' With no row selected, Aceptar does nothing and the form stays open.
        If Me.dg.CurrentRow Is Nothing Then Exit Sub
        Me.CANCELADO = False
        REGISTRO = CInt(Me.dg.CurrentRow.Cells("dgcRegistro").Value)
        ' Hiding rather than closing keeps the instance alive, so the caller can read CANCELADO
        ' and REGISTRO afterwards.
        Me.Hide()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.CANCELADO = True
        Me.Hide()
    End Sub

    Private Sub frmBuscar_compras_factura2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 runs the same path as Aceptar.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub
End Class
