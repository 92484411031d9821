''' <summary>
''' Shows an imported table, sorted by NOMBRE, for confirmation and reports the user's choice
''' through the public cancelado flag. The caller must set dt before showing the form. Saving is
''' refused unless some row has ok set to True, and both buttons hide rather than close the form, so
''' the caller can still read dt and cancelado.
''' </summary>
Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos_importar_xlsx_importe
	Public dt As DataTable
	Public cancelado As Boolean = True
	Private Sub frmLegajosConceptosFijosPorConcepto_importar_xlsx_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		Dim bs As New BindingSource
		bs.DataSource = dt
		bs.Sort = "NOMBRE"
		dg.AutoGenerateColumns = False
		dg.DataSource = bs
	End Sub
	Private Sub cmdGrabar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGrabar.Click
		Dim tieneRegOkGuardar As Boolean = False
		For Each dr As DataRow In dt.Rows
			If dr.Item("ok") Then
				tieneRegOkGuardar = True
				Exit For
			End If
		Next
		If Not tieneRegOkGuardar Then
			MessageBox.Show("No hay registros que puedan grabarse.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If

		cancelado = False
		Me.Hide()
	End Sub
	Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
		cancelado = True
		Me.Hide()
	End Sub
End Class
