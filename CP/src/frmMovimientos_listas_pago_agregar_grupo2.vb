''' <summary>
''' Dialog that shows a caller-supplied DataTable in its grid and reports whether the user accepted
''' it; the caller sets dt before showing it, since Load binds it, then reads cancelado once either
''' button hides the form.
''' </summary>
Public Class frmMovimientos_listas_pago_agregar_grupo2
    Public dt As DataTable
    ' Stays True unless Aceptar is pressed.
    Public cancelado As Boolean = True

    Private Sub frmMovimientos_listas_pago_agregar_grupo2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dg.DataSource = dt
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
