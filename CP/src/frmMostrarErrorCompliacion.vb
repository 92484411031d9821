''' <summary>
''' Its only handler hides the form when Salir is pressed.
''' </summary>
Public Class frmMostrarErrorCompliacion
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Hide()
    End Sub
End Class
