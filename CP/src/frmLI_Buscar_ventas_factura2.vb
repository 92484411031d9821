''' <summary>
''' Lets the user choose an invoice row in the grid and returns its record number in
''' retorno_registro_factura; the form only hides itself, so the caller reads cancelado afterward to
''' know whether a row was accepted.
''' </summary>
Public Class frmLI_Buscar_ventas_factura2

    Public cancelado As Boolean = True
    Public retorno_registro_factura As Integer

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' With no row selected, cancelado keeps its value and the form stays open.
        If Me.dg.CurrentRow Is Nothing Then
            Exit Sub
        End If

        cancelado = False

        Me.retorno_registro_factura = CInt(Me.dg.CurrentRow.Cells("dgcRegistro").Value)

        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub frmBuscar_ventas_factura2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F12 accepts the selected row, just as the Aceptar button does.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If
    End Sub

End Class
