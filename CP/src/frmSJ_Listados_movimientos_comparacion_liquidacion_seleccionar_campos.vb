''' <summary>
''' A selection dialog with two checked lists, txtCamposConceptos and txtCamposLegajos, each with
''' buttons to check all, uncheck all or invert its items. Aplicar and Cancelar both hide the form
''' rather than close it, so the caller can read cancelado and the checked items after the dialog
''' returns.
''' </summary>
Public Class frmSJ_Listados_movimientos_comparacion_liquidacion_seleccionar_campos
    ''' <summary>
    ''' Starts as True, so the caller sees a cancellation unless Aplicar was clicked.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub cmdAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicar.Click
        cancelado = False
        ' Hiding rather than closing keeps this instance and its checks alive for the caller to
        ' read and to show again.
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Set explicitly because an earlier Aplicar on the same instance may have left it False.
        cancelado = True
        Me.Hide()
    End Sub

    Private Sub cmdTodosConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTodosConcepto.Click
        ' With an empty list the range is 0 To -1, so the loop does nothing.
        For i As Integer = 0 To txtCamposConceptos.Items.Count - 1
            txtCamposConceptos.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub cmdInvertirConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvertirConcepto.Click
        For i As Integer = 0 To txtCamposConceptos.Items.Count - 1
            ' Each item flips from its own current state, so checks on items 0 and 2 of four
            ' become checks on items 1 and 3.
            txtCamposConceptos.SetItemChecked(i, Not txtCamposConceptos.GetItemChecked(i))
        Next
    End Sub

    Private Sub cmdNingunoConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNingunoConcepto.Click
        For i As Integer = 0 To txtCamposConceptos.Items.Count - 1
            txtCamposConceptos.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub cmdTodosLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTodosLegajo.Click
        ' The three legajo buttons repeat the concept buttons on the second list.
        For i As Integer = 0 To txtCamposLegajos.Items.Count - 1
            txtCamposLegajos.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub cmdNingunoLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNingunoLegajo.Click
        For i As Integer = 0 To txtCamposLegajos.Items.Count - 1
            txtCamposLegajos.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub cmdInvertirLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvertirLegajo.Click
        For i As Integer = 0 To txtCamposLegajos.Items.Count - 1
            txtCamposLegajos.SetItemChecked(i, Not txtCamposLegajos.GetItemChecked(i))
        Next
    End Sub
End Class
