''' <summary>
''' Closes the form when the Escape key reaches the form's KeyDown handler.
''' </summary>
Public Class frmComoTrabaja

    Private Sub frmComoTrabaja_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
