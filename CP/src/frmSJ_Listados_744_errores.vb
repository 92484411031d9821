''' <summary>
''' Form whose shown code only closes it when cmdAceptar is clicked.
''' </summary>
Public Class frmSJ_Listados_744_errores

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Me.Close()
    End Sub

End Class
