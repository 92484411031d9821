''' <summary>
''' Lets the user confirm a choice of checked items in lv. Aceptar refuses to close while nothing is
''' checked, and both buttons only set cancelado and hide the form, so the checked items can still
''' be read afterwards.
''' </summary>
Public Class frmSJ_Buscar_grupo_legajos2
    ' Stays True unless Aceptar is pressed with a selection.
    Public cancelado As Boolean = True

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If lv.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Me.Hide()
    End Sub
End Class
