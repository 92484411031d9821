''' <summary>
''' Asks for user and password. The caller reads Cancelado after ShowDialog; it stays True unless
''' Aceptar closes the dialog.
''' </summary>
Public Class frmLogin

    Public Cancelado As Boolean = True

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Cancelado = False
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Cancelado = True
        Me.Close()
    End Sub

    Private Sub frmLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' With the user already filled in, the cursor goes straight to the password.
        If txtUsuario.Text <> "" Then txtPassword.Focus()
    End Sub
End Class
