''' <summary>
''' Accept or cancel dialog: each button sets cancelado and hides the form, leaving the caller to
''' read the flag.
''' </summary>
Public Class frmTituloFiltro

    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

End Class
