''' <summary>
''' Dialog for picking one total type from a fixed list and reporting whether the user confirmed. On
''' load it fills a two-column table of codes and captions and binds it to txtTipo. The caller then
''' reads the code from SelectedValue. Both buttons only hide the form, so cancelado and the
''' selection remain readable afterwards.
''' </summary>
Public Class frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos_total_tipo

    ''' <summary>
    ''' Starts True and becomes False only through Aceptar, so a caller that sees False knows a type
    ''' was chosen.
    ''' </summary>
    Public cancelado As Boolean = True

    Private Sub frmListadosMovimientosExportarXLSX_AgregarConjunto_Load(Sender As Object, e As EventArgs) Handles Me.Load
        Dim dtCampos As New DataTable()
        dtCampos.Columns.Add("CAMPO", GetType(String))
        dtCampos.Columns.Add("LEYENDA", GetType(String))

        Dim drNewRow As DataRow = dtCampos.NewRow()
        ' DataTable column lookup ignores case when no exact match exists, so "campo" reaches the
        ' "CAMPO" column.
        drNewRow.Item("campo") = "TOTAL_REMUNERATIVO"
        drNewRow.Item("leyenda") = "TOTAL REMUNERATIVO"
        dtCampos.Rows.Add(drNewRow)

        drNewRow = dtCampos.NewRow()
        drNewRow.Item("campo") = "TOTAL_DESCUENTO"
        drNewRow.Item("leyenda") = "TOTAL DESCUENTO"
        dtCampos.Rows.Add(drNewRow)

        drNewRow = dtCampos.NewRow()
        drNewRow.Item("campo") = "TOTAL_SAC"
        drNewRow.Item("leyenda") = "TOTAL SAC"
        dtCampos.Rows.Add(drNewRow)

        drNewRow = dtCampos.NewRow()
        drNewRow.Item("campo") = "TOTAL_NO_REMUNERATIVO"
        drNewRow.Item("leyenda") = "TOTAL NO REMUNERATIVO"
        dtCampos.Rows.Add(drNewRow)

        drNewRow = dtCampos.NewRow()
        drNewRow.Item("campo") = "TOTAL_REDONDEO"
        drNewRow.Item("leyenda") = "TOTAL REDONDEO"
        dtCampos.Rows.Add(drNewRow)

        drNewRow = dtCampos.NewRow()
        drNewRow.Item("campo") = "TOTAL_ASIGNACION_FAMILIAR"
        drNewRow.Item("leyenda") = "TOTAL ASIGNACION FAMILIAR"
        dtCampos.Rows.Add(drNewRow)

        drNewRow = dtCampos.NewRow()
        drNewRow.Item("campo") = "TOTAL_RETENCION"
        drNewRow.Item("leyenda") = "TOTAL RETENCION"
        dtCampos.Rows.Add(drNewRow)

        drNewRow = dtCampos.NewRow()
        drNewRow.Item("campo") = "TOTAL_CONTRIBUCION"
        drNewRow.Item("leyenda") = "TOTAL CONTRIBUCION"
        dtCampos.Rows.Add(drNewRow)

        drNewRow = dtCampos.NewRow()
        drNewRow.Item("campo") = "TOTAL_PROVISION_SAC"
        drNewRow.Item("leyenda") = "TOTAL PROVISION SAC"
        dtCampos.Rows.Add(drNewRow)

        ' Binding the caption as display and the code as value means choosing "TOTAL SAC" yields
        ' "TOTAL_SAC" from SelectedValue.
        txtTipo.DataSource = dtCampos
        txtTipo.DisplayMember = "LEYENDA"
        txtTipo.ValueMember = "CAMPO"
        ' Preselecting the first row ensures a value exists even when Aceptar is clicked
        ' immediately.
        txtTipo.SelectedIndex = 0
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        cancelado = True
        Hide()
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        cancelado = False
        Hide()
    End Sub
End Class
