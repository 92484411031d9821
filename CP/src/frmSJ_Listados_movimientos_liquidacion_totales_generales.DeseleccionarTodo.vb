' Unchecks every item in the list view on the currently selected tab, picking that list by the tab
' page's caption text.
Imports CP.frmDB_Clases_Datos
Imports CrystalDecisions.CrystalReports.Engine
Imports CP.frmSJ_Liquidacion
Imports CP.frmSJ_Listados_movimientos_liquidacion

Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits System.Windows.Forms.Form

    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        ' The caption must match one of these strings exactly, including case and accents, or
        ' nothing is unchecked. Any other selected tab leaves all four lists as they are.
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por planilla"
                For Each item As ListViewItem In lvPlanillas.Items
                    item.Checked = False
                Next
            Case "Agrupado por area"
                For Each item As ListViewItem In lvAreas.Items
                    item.Checked = False
                Next
            Case "Agrupado por categoria"
                For Each item As ListViewItem In lvCategorias.Items
                    item.Checked = False
                Next
            ' This caption contains an accented "ó", so the tab text must use the same character.
            Case "Agrupado por situación de revista"
                For Each item As ListViewItem In lvSituacion.Items
                    item.Checked = False
                Next
        End Select
    End Sub
End Class
