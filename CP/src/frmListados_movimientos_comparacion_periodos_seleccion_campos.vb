''' <summary>
''' Lets the user pick which items to include from two checked lists, txtCamposConceptos and
''' txtCamposLegajos, each with buttons that check all, uncheck all or invert its checks. Aplicar
''' and Cancelar only set cancelado and hide the form, so the caller can read the flag and the check
''' states afterward.
''' </summary>
Public Class frmListados_movimientos_comparacion_periodos_seleccion_campos

	''' <summary>
	''' Starts True, so a caller reading it before either button is pressed sees a cancellation.
	''' </summary>
	Public cancelado As Boolean = True

	Private Sub cmdAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAplicar.Click
		cancelado = False
		' Hiding rather than closing keeps the lists' check states available to the caller.
		Me.Hide()
	End Sub

	Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
		cancelado = True
		Me.Hide()
	End Sub

	Private Sub cmdTodosConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTodosConcepto.Click
		Dim i As Int32
		For i = 0 To txtCamposConceptos.Items.Count - 1
			txtCamposConceptos.SetItemChecked(i, True)
		Next
	End Sub

	Private Sub cmdInvertirConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvertirConcepto.Click
		Dim i As Int32
		For i = 0 To txtCamposConceptos.Items.Count - 1
			' Each item gets the opposite of its current state, so checked items become unchecked
			' and vice versa; an empty list is left unchanged.
			txtCamposConceptos.SetItemChecked(i, Not txtCamposConceptos.GetItemChecked(i))
		Next
	End Sub

	Private Sub cmdNingunoConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNingunoConcepto.Click
		Dim i As Int32
		For i = 0 To txtCamposConceptos.Items.Count - 1
			txtCamposConceptos.SetItemChecked(i, False)
		Next
	End Sub

	Private Sub cmdTodosLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTodosLegajo.Click
		Dim i As Int32
		For i = 0 To txtCamposLegajos.Items.Count - 1
			txtCamposLegajos.SetItemChecked(i, True)
		Next
	End Sub

	Private Sub cmdNingunoLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNingunoLegajo.Click
		Dim i As Int32
		For i = 0 To txtCamposLegajos.Items.Count - 1
			txtCamposLegajos.SetItemChecked(i, False)
		Next
	End Sub

	Private Sub cmdInvertirLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvertirLegajo.Click
		Dim i As Int32
		For i = 0 To txtCamposLegajos.Items.Count - 1
			' Same inversion as for concepts, applied to the legajo list.
			txtCamposLegajos.SetItemChecked(i, Not txtCamposLegajos.GetItemChecked(i))
		Next
	End Sub
End Class
