' Row-picker dialog: accepting stores the selected grid row's dgcRegistro value in registro and
' clears cancelado, then hides so the caller can read both fields.
Option Explicit On

Public Class frmLI_Buscar_compras_factura2
    ''' <summary>
    ''' Starts True so closing the dialog without accepting reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True
    Public registro As Long

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' With no row selected the dialog stays open and neither field changes.
        If dg.CurrentRow Is Nothing Then Exit Sub
        cancelado = False
        registro = dg.CurrentRow.Cells("dgcRegistro").Value

        ' Hide keeps the form alive so its fields stay readable.
        Me.Hide()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True

        Me.Hide()

    End Sub

    Private Sub frmBuscar_compras_factura2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F12 works as an accept shortcut.
        If e.KeyCode = Keys.F12 Then
            cmdAceptar_Click(sender, e)
        End If

    End Sub

End Class
