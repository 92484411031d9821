''' <summary>
''' Dialog form whose Accept button hides it, keeping the instance for reuse.
''' </summary>
Public Class frmMovimientosCrMacroErrores

    Private Sub cmdAceptar_Click(sender As System.Object, e As System.EventArgs) Handles cmdAceptar.Click
        Me.Hide()
    End Sub

End Class
