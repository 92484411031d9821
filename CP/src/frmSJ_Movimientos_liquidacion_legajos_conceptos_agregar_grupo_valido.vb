''' <summary>
''' A confirmation dialog with a comments box: Grabar accepts with no check and clears cancelado,
''' while Cancelar sets it True. Both only hide the form, so its controls stay readable after
''' ShowDialog returns.
''' </summary>
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_agregar_grupo_valido

    ''' <summary>
    ''' Starts True, so closing the window any other way reads as cancelled.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click

        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub txtComentarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComentarios.KeyPress
        ' Each key typed in the comments box passes through the shared KeyPressed helper with the
        ' Otros category.
        KeyPressed(e, KeyPressedEnum.Otros)
    End Sub

    ' KeyPreview is on, so F12 saves from any control.
    Private Sub frmSJ_Movimientos_liquidacion_legajos_conceptos_agregar_grupo_valido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F12 Then
            cmdGrabar_Click(sender, e)
        End If
    End Sub
End Class
