''' <summary>
''' Dialog for choosing one total type from a fixed list of nine, shown in a combo whose display
''' text is the legend and whose value is the field name. The buttons only set cancelado and hide
''' the form, so the instance stays alive and the caller can read cancelado and the chosen txtTipo
''' value afterwards.
''' </summary>
Public Class frmListados_movimientos_periodo_exportar_xlsx_agregar_campo_total_tipo
    ''' <summary>
    ''' Starts True, so closing the form without pressing Aceptar counts as a cancel.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable = New DataTable
        dt.Columns.Add("CAMPO", GetType(String))
        dt.Columns.Add("LEYENDA", GetType(String))
        Dim fila As DataRow
        fila = dt.NewRow
        ' DataTable column lookup ignores case, so "campo" finds the "CAMPO" column.
        fila("campo") = "TOTAL_REMUNERATIVO"
        fila("leyenda") = "TOTAL REMUNERATIVO"
        dt.Rows.Add(fila)
        fila = dt.NewRow
        fila("campo") = "TOTAL_DESCUENTO"
        fila("leyenda") = "TOTAL DESCUENTO"
        dt.Rows.Add(fila)
        fila = dt.NewRow
        fila("campo") = "TOTAL_SAC"
        fila("leyenda") = "TOTAL SAC"
        dt.Rows.Add(fila)
        fila = dt.NewRow
        fila("campo") = "TOTAL_NO_REMUNERATIVO"
        fila("leyenda") = "TOTAL NO REMUNERATIVO"
        dt.Rows.Add(fila)
        fila = dt.NewRow
        fila("campo") = "TOTAL_REDONDEO"
        fila("leyenda") = "TOTAL REDONDEO"
        dt.Rows.Add(fila)
        fila = dt.NewRow
        fila("campo") = "TOTAL_ASIGNACION_FAMILIAR"
        fila("leyenda") = "TOTAL ASIGNACION FAMILIAR"
        dt.Rows.Add(fila)
        fila = dt.NewRow
        fila("campo") = "TOTAL_RETENCION"
        fila("leyenda") = "TOTAL RETENCION"
        dt.Rows.Add(fila)
        fila = dt.NewRow
        fila("campo") = "TOTAL_CONTRIBUCION"
        fila("leyenda") = "TOTAL CONTRIBUCION"
        dt.Rows.Add(fila)
        fila = dt.NewRow
        fila("campo") = "TOTAL_PROVISION_SAC"
        fila("leyenda") = "TOTAL PROVISION SAC"
        dt.Rows.Add(fila)
        txtTipo.DataSource = dt
        txtTipo.DisplayMember = "LEYENDA"
        txtTipo.ValueMember = "CAMPO"
        ' Preselects the first row, TOTAL_REMUNERATIVO, so a value is chosen even if the user
        ' changes nothing.
        txtTipo.SelectedIndex = 0
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        cancelado = True
        ' Hide rather than Close keeps the selection readable by the caller.
        Me.Hide()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Me.Hide()
    End Sub

End Class
