' Defines, for a monthly totals listing form, the column layout for an XLSX export and a toolbar
' action that unchecks the entries of the list on the active tab. The constructor fills
' dtColumnasXLSX once, after InitializeComponent, so the table is ready before any export code
' reads it. The click handler depends on the tab order of tc matching the four list views.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits System.Windows.Forms.Form

    Private dtPlanillas As New DataTable
    Public periodo_mostrado As String = ""
    ''' <summary>
    ''' Each row describes one export column: source field name, header caption, alignment
    ''' (IZQUIERDA or DERECHA) and a numeric format string, kept in the order the rows are added
    ''' here.
    ''' </summary>
    Public dtColumnasXLSX As New DataTable

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist. The column table is then
    ''' built with ten rows: two text columns first and eight numeric columns after them.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Dim dataRow As DataRow
        dtColumnasXLSX.Columns.Add("CAMPO", GetType(String))
        dtColumnasXLSX.Columns.Add("LEYENDA", GetType(String))
        dtColumnasXLSX.Columns.Add("ALINEADO", GetType(String))
        dtColumnasXLSX.Columns.Add("FORMATO", GetType(String))
        dataRow = dtColumnasXLSX.NewRow
        ' The lowercase names still reach the uppercase columns because DataRow lookup by name
        ' falls back to a case-insensitive match.
        dataRow("campo") = "CODIGO"
        dataRow("leyenda") = "CODIGO"
        dataRow("alineado") = "IZQUIERDA"
        ' Text columns get an empty format, so only the numeric columns carry a number pattern.
        dataRow("formato") = ""
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "DESCRIPCION"
        dataRow("leyenda") = "DESCRIPCION"
        dataRow("alineado") = "IZQUIERDA"
        dataRow("formato") = ""
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "CANTIDAD"
        dataRow("leyenda") = "CANTIDAD"
        dataRow("alineado") = "DERECHA"
        ' The pattern uses semicolon-separated sections: the first formats positive values with
        ' thousands separators and two decimals, and the second formats negatives with a leading
        ' minus.
        dataRow("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "REMUNERATIVO"
        dataRow("leyenda") = "REMUNERATIVOS"
        dataRow("alineado") = "DERECHA"
        dataRow("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "SAC"
        dataRow("leyenda") = "SAC"
        dataRow("alineado") = "DERECHA"
        dataRow("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "NO_REMUNERATIVO"
        dataRow("leyenda") = "NO REMUNERATIVOS"
        dataRow("alineado") = "DERECHA"
        dataRow("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "ASIGNACION_FAMILIAR"
        dataRow("leyenda") = "ASIGNACIONES FAMILIARES"
        dataRow("alineado") = "DERECHA"
        dataRow("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "RETENCION"
        dataRow("leyenda") = "RETENCIONES"
        dataRow("alineado") = "DERECHA"
        dataRow("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "CONTRIBUCION"
        dataRow("leyenda") = "CONTRIBUCIONES"
        dataRow("alineado") = "DERECHA"
        dataRow("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dataRow)
        dataRow = dtColumnasXLSX.NewRow
        dataRow("campo") = "PROVISION_SAC"
        dataRow("leyenda") = "PROVISION SAC"
        dataRow("alineado") = "DERECHA"
        dataRow("formato") = "#,###,##0.00;-#,###,##0.00;"
        dtColumnasXLSX.Rows.Add(dataRow)
    End Sub

    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Dim tabSeleccionado As Integer
        ' The tab index selects the list: 0 is planillas, 1 areas, 2 categorias and 3 situacion.
        ' Any other index leaves every list untouched.
        tabSeleccionado = tc.SelectedIndex
        Select Case tabSeleccionado
            Case 0
                For Each i As ListViewItem In Me.lvPlanillas.Items
                    i.Checked = False
                Next
            Case 1
                For Each i As ListViewItem In Me.lvAreas.Items
                    i.Checked = False
                Next
            Case 2
                For Each i As ListViewItem In Me.lvCategorias.Items
                    i.Checked = False
                Next
            Case 3
                For Each i As ListViewItem In Me.lvSituacion.Items
                    i.Checked = False
                Next
        End Select
    End Sub
End Class
