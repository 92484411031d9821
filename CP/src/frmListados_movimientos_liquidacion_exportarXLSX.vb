' Lets the user design a spreadsheet export of payroll liquidation data as an ordered list of
' columns, then either generate the XLSX file or save and load the design. The list view lv is the
' working copy of the design. The add dialogs append rows with a fixed cell layout: field, field,
' legend, type and totals flag, and for concept types ten more flags plus a summary. The move and
' delete handlers reorder or shrink that list. ActualizarPlantilla copies lv and the sort and
' group combos into the shared oPlantillaXLSX object, and must run before that object is exported,
' serialized or saved; MostrarPlantilla does the reverse after a template is loaded from an XML
' file or the database. Page and font settings live only in oPlantillaXLSX and are edited through
' the properties dialog.
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_exportarXLSX
    ''' <summary>
    ''' Caption text; the load and save handlers append " - " and the template name when a named
    ''' template is open.
    ''' </summary>
    Dim TituloVentana As String = "Exportar a Microsoft Excel (Liquidación)"
    ''' <summary>
    ''' Name of the open template, empty when the design is unnamed. It prefixes the generated XLSX
    ''' file name, is the key for saving, loading and deleting in the database, and is the suggested
    ''' XML file name.
    ''' </summary>
    Dim Nombre As String = ""
    ''' <summary>
    ''' Maps each legend shown in the sort combo to the field name stored in the template. It is
    ''' keyed by legend so Rows.Find can look up the combo text directly.
    ''' </summary>
    Dim dtCamposOrderBy As New DataTable
    ''' <summary>
    ''' Same mapping for the group combo, holding a subset of the sort entries with identical field
    ''' and legend pairs.
    ''' </summary>
    Dim dtCamposGroupBy As New DataTable

    ''' <summary>
    ''' Builds both lookup tables, fills the combos, then resets the design through
    ''' NuevoToolStripButton_Click. The reset must come last because it sets SelectedIndex 0 on both
    ''' combos, which needs the blank entry added here.
    ''' </summary>
    Private Sub frmListadosMovimientosExportarXLSX_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Top = 0
        Left = 0
        Me.WindowState = FormWindowState.Maximized

        ' The columns are created as "CAMPO" and "LEYENDA" but later read as "campo" and
        ' "leyenda". DataColumnCollection falls back to a case-insensitive match when there is no
        ' exact one, so both spellings reach the same columns.
        dtCamposOrderBy.Columns.Add("CAMPO", GetType(String))
        dtCamposOrderBy.Columns.Add("LEYENDA", GetType(String))
        ' With the legend as primary key, a second row with the same legend would raise
        ' ConstraintException on Rows.Add, and ActualizarPlantilla can call Rows.Find with a
        ' combo's text.
        dtCamposOrderBy.PrimaryKey = New DataColumn() {dtCamposOrderBy.Columns("leyenda")}
        Dim dtr As DataRow

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "LEGAJO"
        dtr("leyenda") = "LEGAJO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "NOMBRE"
        dtr("leyenda") = "NOMBRE"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "NUMERO_DOCUMENTO"
        dtr("leyenda") = "Nº DOCUMENTO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "FECHA_NACIMIENTO"
        dtr("leyenda") = "NACIMIENTO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "CUIL"
        dtr("leyenda") = "CUIL"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "SEXO"
        dtr("leyenda") = "SEXO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "ESTADO_CIVIL"
        dtr("leyenda") = "ESTADO CIVIL"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "TITULO"
        dtr("leyenda") = "TITULO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "FECHA_INGRESO"
        dtr("leyenda") = "INGRESO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "FECHA_EGRESO"
        dtr("leyenda") = "EGRESO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "CONDICION"
        dtr("leyenda") = "CONDICION"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "CODIGO_SITUACION"
        dtr("leyenda") = "CODIGO SITUACION"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "DESCRIPCION_SITUACION"
        dtr("leyenda") = "DESCRIPCION SITUACION"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "ANTIGUEDAD"
        dtr("leyenda") = "ANTIGUEDAD"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "DEJOS_TIPO_PORCENTAJE"
        dtr("leyenda") = "REG. JUB."
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "CODIGO_CATEGORIA"
        dtr("leyenda") = "CODIGO CATEGORIA"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "DESCRIPCION_CATEGORIA"
        dtr("leyenda") = "DESCRIPCION CATEGORIA"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "FECHA_CATEGORIA"
        dtr("leyenda") = "FECHA CATEGORIA"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "CODIGO_CONVENIO"
        dtr("leyenda") = "CODIGO CONVENIO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "DESCRIPCION_CONVENIO"
        dtr("leyenda") = "DESCRIPCION CONVENIO"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "FUNCION"
        dtr("leyenda") = "FUNCION"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "CODIGO_AREA"
        dtr("leyenda") = "CODIGO AREA"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "DESCRIPCION_AREA"
        dtr("leyenda") = "DESCRIPCION AREA"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "CODIGO_PARTICION"
        dtr("leyenda") = "CODIGO PARTICION"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "DESCRIPCION_PARTICION"
        dtr("leyenda") = "DESCRIPCION PARTICION"
        dtCamposOrderBy.Rows.Add(dtr)

        dtr = dtCamposOrderBy.NewRow
        dtr("campo") = "CORTE_CONTROL"
        dtr("leyenda") = "CORTE DE CONTROL"
        dtCamposOrderBy.Rows.Add(dtr)

        ' Index 0 is a blank entry meaning no sorting; Rows.Find on blank text finds nothing, so
        ' the template gets an empty CampoOrderBy. The other 26 entries follow table insertion
        ' order.
        OrdenadoPorToolStripComboBox.Items.Clear()
        OrdenadoPorToolStripComboBox.Items.Add("")
        For Each dtr In dtCamposOrderBy.Rows
            OrdenadoPorToolStripComboBox.Items.Add(dtr("leyenda").ToString)
        Next


        ' The group table repeats the sort table's entries except LEGAJO, NOMBRE, NUMERO_DOCUMENTO
        ' and CUIL, leaving 22 rows.
        dtCamposGroupBy.Columns.Add("CAMPO", GetType(String))
        dtCamposGroupBy.Columns.Add("LEYENDA", GetType(String))
        dtCamposGroupBy.PrimaryKey = New DataColumn() {dtCamposGroupBy.Columns("leyenda")}

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "FECHA_NACIMIENTO"
        dtr("leyenda") = "NACIMIENTO"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "SEXO"
        dtr("leyenda") = "SEXO"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "ESTADO_CIVIL"
        dtr("leyenda") = "ESTADO CIVIL"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "TITULO"
        dtr("leyenda") = "TITULO"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "FECHA_INGRESO"
        dtr("leyenda") = "INGRESO"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "FECHA_EGRESO"
        dtr("leyenda") = "EGRESO"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "CONDICION"
        dtr("leyenda") = "CONDICION"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "CODIGO_SITUACION"
        dtr("leyenda") = "CODIGO SITUACION"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "DESCRIPCION_SITUACION"
        dtr("leyenda") = "DESCRIPCION SITUACION"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "ANTIGUEDAD"
        dtr("leyenda") = "ANTIGUEDAD"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "DEJOS_TIPO_PORCENTAJE"
        dtr("leyenda") = "REG. JUB."
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "CODIGO_CATEGORIA"
        dtr("leyenda") = "CODIGO CATEGORIA"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "DESCRIPCION_CATEGORIA"
        dtr("leyenda") = "DESCRIPCION CATEGORIA"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "FECHA_CATEGORIA"
        dtr("leyenda") = "FECHA CATEGORIA"
        dtCamposGroupBy.Rows.Add(dtr)


        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "CODIGO_CONVENIO"
        dtr("leyenda") = "CODIGO CONVENIO"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "DESCRIPCION_CONVENIO"
        dtr("leyenda") = "DESCRIPCION CONVENIO"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "FUNCION"
        dtr("leyenda") = "FUNCION"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "CODIGO_AREA"
        dtr("leyenda") = "CODIGO AREA"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "DESCRIPCION_AREA"
        dtr("leyenda") = "DESCRIPCION AREA"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "CODIGO_PARTICION"
        dtr("leyenda") = "CODIGO PARTICION"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "DESCRIPCION_PARTICION"
        dtr("leyenda") = "DESCRIPCION PARTICION"
        dtCamposGroupBy.Rows.Add(dtr)

        dtr = dtCamposGroupBy.NewRow
        dtr("campo") = "CORTE_CONTROL"
        dtr("leyenda") = "CORTE DE CONTROL"
        dtCamposGroupBy.Rows.Add(dtr)

        ' The blank first entry here means no grouping.
        AgrupadoPorToolStripComboBox.Items.Clear()
        AgrupadoPorToolStripComboBox.Items.Add("")
        For Each dtr In dtCamposGroupBy.Rows
            AgrupadoPorToolStripComboBox.Items.Add(dtr("leyenda").ToString)
        Next

        ' Passes the load arguments through; the reset handler does not use them.
        NuevoToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the field picker on the current list and appends one row per checked item. Cells 1 to
    ''' 3 of each picked row are copied as field, legend and type, and the field also becomes the
    ''' row text. The totals cell gets "X" when the picker's totals combo is on index 0.
    ''' </summary>
    Private Sub AgregarCamposToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AgregarCamposToolStripMenuItem.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos
            .lvSeleccion = lv
            .ShowDialog()
            If .cancelado = False Then
                Dim lvit As ListViewItem

                For Each lvit In .lv.CheckedItems
                    ' Row text plus four sub-items gives the five-cell layout ActualizarPlantilla
                    ' reads: cell 1 field, 2 legend, 3 type, 4 totals flag.
                    Dim lvi As ListViewItem = lv.Items.Add(lvit.SubItems(1).Text, "", 0)
                    lvi.SubItems.Add(lvit.SubItems(1).Text)
                    lvi.SubItems.Add(lvit.SubItems(2).Text)
                    lvi.SubItems.Add(lvit.SubItems(3).Text)
                    If .TotalizaToolStripButton.SelectedIndex = 0 Then
                        lvi.SubItems.Add("X")
                    Else
                        lvi.SubItems.Add("")
                    End If
                Next
            End If
            ' The dialog is disposed whether or not it was cancelled, so each use starts from a
            ' fresh default instance.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Returns the form to an empty, unnamed design; Load also runs it once. Clearing Nombre means
    ''' the next save asks for a new name and the next export uses the default file name.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles NuevoToolStripButton.Click
        Me.Text = TituloVentana
        lv.Items.Clear()
        Nombre = ""

        ' Index 0 is the blank entry, so sorting and grouping are off.
        OrdenadoPorToolStripComboBox.SelectedIndex = 0
        AgrupadoPorToolStripComboBox.SelectedIndex = 0

        ' These defaults match how the properties dialog reads them: orientacion 0 checks
        ' vertical, tipo_ajuste 0 checks percentage scaling at 100, and tamano_papel 0 selects the
        ' first entry of the paper combo.
        With oPlantillaXLSX
            .dtColumnas.Rows.Clear()
            .titulo1 = ""
            .titulo2 = ""
            .titulo3 = ""
            .orientacion = 0
            .tamano_papel = 0
            .tipo_ajuste = 0
            .ajustar_porcentaje = 100
            .ajustar_ancho = 1
            .ajustar_largo = 1
            .fuente = "Arial"
            .tamano_fuente = 10
            .sombrear_titulos_columna = False
            .sombrear_intercalado = False
            .sombrear_totales_columna = False
            .separar_columnas_lineas = False
            .separar_filas_lineas = False
            .CampoGroupBy = ""
            .CampoOrderBy = ""
            .totales_fila = False
            .filtro = ""
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds oPlantillaXLSX.dtColumnas from lv in display order, then resolves the two combo
    ''' legends to field names. Rows are replaced rather than merged, so rows that were deleted or
    ''' moved in the list are reflected exactly.
    ''' </summary>
    Private Sub ActualizarPlantilla()
        With oPlantillaXLSX
            .dtColumnas.Rows.Clear()

            Dim lvi As ListViewItem
            For Each lvi In lv.Items
                Dim dtrColumnas As DataRow = .dtColumnas.NewRow

                'agrega la columna en la plantilla
                dtrColumnas("campo") = lvi.SubItems(1).Text
                dtrColumnas("leyenda") = lvi.SubItems(2).Text
                dtrColumnas("tipo") = lvi.SubItems(3).Text

                ' Only the literal "X" counts as totaling; any other text, including empty, stores
                ' False.
                If lvi.SubItems(4).Text = "X" Then
                    dtrColumnas("totaliza") = True
                Else
                    dtrColumnas("totaliza") = False
                End If

                ' Concept rows carry ten extra cells, 5 to 14, alternating a value flag with its
                ' totals flag, and any non-empty cell becomes True. Other row types have only five
                ' cells, so these indexes are read only for concept rows.
                If dtrColumnas("tipo").ToString = "TIPO_CONCEPTO" Then
                    dtrColumnas("monto") = IIf(lvi.SubItems(5).Text <> "", True, False)
                    dtrColumnas("totaliza_monto") = IIf(lvi.SubItems(6).Text <> "", True, False)
                    dtrColumnas("importe") = IIf(lvi.SubItems(7).Text <> "", True, False)
                    dtrColumnas("totaliza_importe") = IIf(lvi.SubItems(8).Text <> "", True, False)
                    dtrColumnas("porcentaje") = IIf(lvi.SubItems(9).Text <> "", True, False)
                    dtrColumnas("totaliza_porcentaje") = IIf(lvi.SubItems(10).Text <> "", True, False)
                    dtrColumnas("precio") = IIf(lvi.SubItems(11).Text <> "", True, False)
                    dtrColumnas("totaliza_precio") = IIf(lvi.SubItems(12).Text <> "", True, False)
                    dtrColumnas("cantidad") = IIf(lvi.SubItems(13).Text <> "", True, False)
                    dtrColumnas("totaliza_cantidad") = IIf(lvi.SubItems(14).Text <> "", True, False)
                End If

                ' Each list row becomes exactly one template column, at the same position.
                .dtColumnas.Rows.Add(dtrColumnas)
            Next
        End With

        Dim dtr As DataRow
        ' The group legend is looked up in the sort table. Every group legend exists there with
        ' the same field, so the result equals a lookup in the group table. The blank entry
        ' matches nothing and clears CampoGroupBy.
        dtr = dtCamposOrderBy.Rows.Find(AgrupadoPorToolStripComboBox.Text)
        If Not IsNothing(dtr) Then
            oPlantillaXLSX.CampoGroupBy = dtr("campo").ToString
        Else
            oPlantillaXLSX.CampoGroupBy = ""
        End If

        ' Same lookup for sorting; the legend "Nº DOCUMENTO", for example, gives CampoOrderBy
        ' "NUMERO_DOCUMENTO".
        dtr = dtCamposOrderBy.Rows.Find(OrdenadoPorToolStripComboBox.Text)
        If Not IsNothing(dtr) Then
            oPlantillaXLSX.CampoOrderBy = dtr("campo").ToString
        Else
            oPlantillaXLSX.CampoOrderBy = ""
        End If
    End Sub

    ''' <summary>
    ''' Changes only the list; the template picks up the removal when ActualizarPlantilla next runs.
    ''' </summary>
    Private Sub BorrarColumnaToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles BorrarColumnaToolStripButton.Click
        If lv.SelectedItems.Count <> 0 Then
            Dim lvi As ListViewItem

            For Each lvi In lv.SelectedItems
                lv.Items.Remove(lvi)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds one concept-type column. The type combo's value, 1 to 11, chooses a fixed field name
    ''' and a braced legend; value 3, for example, gives field TIPO_SAC with legend {SAC}.
    ''' </summary>
    Private Sub AgregarTipoConceptoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AgregarTipoConceptoToolStripMenuItem.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_agregar_tipo_conceptos
            .ShowDialog()
            If .cancelado = False Then

                Dim monto As Boolean = .chkMonto.Checked
                Dim importe As Boolean = .chkImporte.Checked
                Dim porcentaje As Boolean = .chkPorcentaje.Checked
                Dim precio As Boolean = .chkPrecio.Checked
                Dim cantidad As Boolean = .chkCantidad.Checked

                Dim lvi As ListViewItem = Nothing
                If CByte(.txtTipo.SelectedValue) = 1 Then
                    lvi = lv.Items.Add("TIPO_REMUNERATIVO", "", 0)
                    lvi.SubItems.Add("TIPO_REMUNERATIVO")
                    lvi.SubItems.Add("{REMUNERATIVOS}")
                ElseIf CByte(.txtTipo.SelectedValue) = 2 Then
                    lvi = lv.Items.Add("TIPO_DESCUENTO", "", 0)
                    lvi.SubItems.Add("TIPO_DESCUENTO")
                    lvi.SubItems.Add("{DESCUENTOS}")
                ElseIf CByte(.txtTipo.SelectedValue) = 3 Then
                    lvi = lv.Items.Add("TIPO_SAC", "", 0)
                    lvi.SubItems.Add("TIPO_SAC")
                    lvi.SubItems.Add("{SAC}")
                ElseIf CByte(.txtTipo.SelectedValue) = 4 Then
                    lvi = lv.Items.Add("TIPO_NO_REMUNERATIVO", "", 0)
                    lvi.SubItems.Add("TIPO_NO_REMUNERATIVO")
                    lvi.SubItems.Add("{NO REMUNERATIVOS}")
                ElseIf CByte(.txtTipo.SelectedValue) = 5 Then
                    lvi = lv.Items.Add("TIPO_REDONDEO", "", 0)
                    lvi.SubItems.Add("TIPO_REDONDEO")
                    lvi.SubItems.Add("{REDONDEO}")
                ElseIf CByte(.txtTipo.SelectedValue) = 6 Then
                    lvi = lv.Items.Add("TIPO_ASIGNACION_FAMILIAR", "", 0)
                    lvi.SubItems.Add("TIPO_ASIGNACION_FAMILIAR")
                    lvi.SubItems.Add("{ASIGNACIONES FAMILIARES}")
                ElseIf CByte(.txtTipo.SelectedValue) = 7 Then
                    lvi = lv.Items.Add("TIPO_RETENCION", "", 0)
                    lvi.SubItems.Add("TIPO_RETENCION")
                    lvi.SubItems.Add("{RETENCIONES}")
                ElseIf CByte(.txtTipo.SelectedValue) = 8 Then
                    lvi = lv.Items.Add("TIPO_CONTRIBUCION", "", 0)
                    lvi.SubItems.Add("TIPO_CONTRIBUCION")
                    lvi.SubItems.Add("{CONTRIBUCIONES}")
                ElseIf CByte(.txtTipo.SelectedValue) = 9 Then
                    lvi = lv.Items.Add("TIPO_PROVISION_SAC", "", 0)
                    lvi.SubItems.Add("TIPO_PROVISION_SAC")
                    lvi.SubItems.Add("{PROVISION SAC}")
                ElseIf CByte(.txtTipo.SelectedValue) = 10 Then
                    lvi = lv.Items.Add("TIPO_NETO", "", 0)
                    lvi.SubItems.Add("TIPO_NETO")
                    lvi.SubItems.Add("{NETO}")
                ElseIf CByte(.txtTipo.SelectedValue) = 11 Then
                    lvi = lv.Items.Add("TIPO_OTRO", "", 0)
                    lvi.SubItems.Add("TIPO_OTRO")
                    lvi.SubItems.Add("{OTROS}")
                End If
                ' Cell 3 marks the row as a concept type, which ActualizarPlantilla,
                ' MostrarPlantilla and the customize handler all test for.
                lvi.SubItems.Add("TIPO_CONCEPTO")

                ' Cell 4, the general totals flag, stays empty for concept rows; totaling is
                ' chosen per value through the flags that follow.
                lvi.SubItems.Add("")

                ' Cells 5 to 14 hold the five value flags, each followed by its totals flag, in
                ' the order ActualizarPlantilla reads them: monto, importe, porcentaje, precio,
                ' cantidad.
                lvi.SubItems.Add(IIf(.chkMonto.Checked = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(.chkTotalizaMonto.Checked = True, "X", "").ToString)

                lvi.SubItems.Add(IIf(.chkImporte.Checked = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(.chkTotalizaImporte.Checked = True, "X", "").ToString)

                lvi.SubItems.Add(IIf(.chkPorcentaje.Checked = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(.chkTotalizaPorcentaje.Checked = True, "X", "").ToString)

                lvi.SubItems.Add(IIf(.chkPrecio.Checked = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(.chkTotalizaPrecio.Checked = True, "X", "").ToString)

                lvi.SubItems.Add(IIf(.chkCantidad.Checked = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(.chkTotalizaCantidad.Checked = True, "X", "").ToString)

                ' Cell 15 is a readable summary of the flags. It is only displayed and is never
                ' read back into the template.
                lvi.SubItems.Add(CalculaComentario(.chkMonto.Checked, .chkTotalizaMonto.Checked, .chkImporte.Checked, .chkTotalizaImporte.Checked, .chkPorcentaje.Checked, .chkTotalizaPorcentaje.Checked, .chkPrecio.Checked, .chkTotalizaPrecio.Checked, .chkCantidad.Checked, .chkTotalizaCantidad.Checked))

            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Builds the summary by appending one bracketed tag per chosen value, in the fixed order
    ''' monto, importe, porcentaje, precio, cantidad, with ", TOTALIZA" inside the tag when its
    ''' totals flag is set. A totals flag without its value flag adds nothing. Monto with its totals
    ''' flag plus cantidad alone gives "[MONTO, TOTALIZA][CANTIDAD]"; with every value off the
    ''' result is empty.
    ''' </summary>
    Private Function CalculaComentario(ByVal monto As Boolean, _
                                ByVal totaliza_monto As Boolean, _
                                ByVal importe As Boolean, _
                                ByVal totaliza_importe As Boolean, _
                                ByVal porcentaje As Boolean, _
                                ByVal totaliza_porcentaje As Boolean, _
                                ByVal precio As Boolean, _
                                ByVal totaliza_precio As Boolean, _
                                ByVal cantidad As Boolean, _
                                ByVal totaliza_cantidad As Boolean) As String
        Dim comentarios As String = ""
        If monto = True Then
            comentarios = comentarios & "[MONTO"
            If totaliza_monto = True Then
                comentarios = comentarios & ", TOTALIZA]"
            Else
                comentarios = comentarios & "]"
            End If
        End If
        If importe = True Then
            comentarios = comentarios & "[IMPORTE"
            If totaliza_importe = True Then
                comentarios = comentarios & ", TOTALIZA]"
            Else
                comentarios = comentarios & "]"
            End If
        End If
        If porcentaje = True Then
            comentarios = comentarios & "[PORCENTAJE"
            If totaliza_porcentaje = True Then
                comentarios = comentarios & ", TOTALIZA]"
            Else
                comentarios = comentarios & "]"
            End If
        End If
        If precio = True Then
            comentarios = comentarios & "[PRECIO"
            If totaliza_precio = True Then
                comentarios = comentarios & ", TOTALIZA]"
            Else
                comentarios = comentarios & "]"
            End If
        End If
        If cantidad = True Then
            comentarios = comentarios & "[CANTIDAD"
            If totaliza_cantidad = True Then
                comentarios = comentarios & ", TOTALIZA]"
            Else
                comentarios = comentarios & "]"
            End If
        End If
        Return comentarios
    End Function

    ''' <summary>
    ''' Adds one column of type TOTAL_TIPO. The chosen combo value becomes both field and row text,
    ''' its displayed text becomes the legend, and the checkbox sets the totals cell.
    ''' </summary>
    Private Sub AgregarTotalTipoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AgregarTotalTipoToolStripMenuItem.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos_total_tipo
            .ShowDialog()
            If .cancelado = False Then
                Dim lvi As ListViewItem

                lvi = lv.Items.Add(.txtTipo.SelectedValue.ToString, "", 0)
                lvi.SubItems.Add(.txtTipo.SelectedValue.ToString)
                lvi.SubItems.Add(.txtTipo.Text)
                lvi.SubItems.Add("TOTAL_TIPO")
                lvi.SubItems.Add(IIf(.chkTotaliza.Checked = True, "X", "").ToString) 'indica si los totales deben ser totalizados
            End If
            .Dispose()
        End With
    End Sub

   
    ''' <summary>
    ''' Generates the spreadsheet for a chosen period. The period search must return a non-empty
    ''' string. The file name is then built from the template name and period key and confirmed in
    ''' the save dialog. ActualizarPlantilla runs before GenerarXLSX so the output matches the list
    ''' on screen.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportarToolStripMenuItem.Click
        If oSJ_Buscar_periodo.Buscar(True, True) <> "" Then
            Dim nombre_archivo As String = ""
            ' The key is the year followed by the two-digit month, a dash and the two-digit
            ' liquidation number, so month 3 with liquidation 1 ends in "03-01".
            Dim clave As String = CStr(oSJ_Buscar_periodo.ANIO) & Format(oSJ_Buscar_periodo.MES, "00") & "-" & Format(oSJ_Buscar_periodo.LIQUIDACION, "00")
            If Nombre <> "" Then
                nombre_archivo = Nombre & "-" & clave & ".XLSX"
            Else
                nombre_archivo = "EXPORTADO DESDE SUELDOS " & clave & ".XLSX"
            End If
            SaveDlg.FileName = nombre_archivo
            SaveDlg.DefaultExt = "XLSX"
            SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

            ' Cancel leaves everything untouched; otherwise the chosen path replaces the suggested
            ' name.
            If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                nombre_archivo = SaveDlg.FileName

                ActualizarPlantilla()
                Me.Cursor = Cursors.WaitCursor

                ' The bar stays visible for the run and is updated by the Progreso handler as
                ' GenerarXLSX raises its event.
                Me.ProgressBarToolStripProgressBar.Visible = True

                oPlantillaXLSX.GenerarXLSX(oSJ_Buscar_periodo.ANIO, oSJ_Buscar_periodo.MES, oSJ_Buscar_periodo.LIQUIDACION, nombre_archivo)

                Me.ProgressBarToolStripProgressBar.Visible = False

                Me.Cursor = Cursors.Default

                ' Opens the new file in the application registered for its extension.
                System.Diagnostics.Process.Start(nombre_archivo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same cell layout as the total-type handler, with type CAMPO_CALCULADO.
    ''' </summary>
    Private Sub AgregarCampoCalculadoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AgregarCampoCalculadoToolStripMenuItem.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos_calculado
            .ShowDialog()
            If .cancelado = False Then
                Dim lvi As ListViewItem

                lvi = lv.Items.Add(.txtTipo.SelectedValue.ToString, "", 0)
                lvi.SubItems.Add(.txtTipo.SelectedValue.ToString)
                lvi.SubItems.Add(.txtTipo.Text)
                lvi.SubItems.Add("CAMPO_CALCULADO")
                lvi.SubItems.Add(IIf(.chkTotaliza.Checked = True, "X", "").ToString) 'indica si los totales deben ser totalizados
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Edits the legend of the first selected row. The field name is shown but only the legend is
    ''' written back, to cell 2, where ActualizarPlantilla reads it. Concept rows are refused before
    ''' the dialog opens.
    ''' </summary>
    Private Sub PersonalizarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PersonalizarToolStripMenuItem.Click
        If lv.SelectedItems.Count <> 0 Then
            If lv.SelectedItems(0).SubItems(3).Text = "TIPO_CONCEPTO" Then
                MessageBox.Show("No puede cambiar nada en este tipo de campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With frmListados_movimientos_liquidacion_exportarXLSX_personalizar_columna
                .txtCampo.Text = lv.SelectedItems(0).SubItems(1).Text
                .txtLeyenda.Text = lv.SelectedItems(0).SubItems(2).Text

                .ShowDialog()
                If .cancelado = False Then
                    lv.SelectedItems(0).SubItems(2).Text = .txtLeyenda.Text
                End If
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Loads the template's page, font, shading, filter and totals settings into the properties
    ''' dialog and passes it the current columns. On confirm every setting is written back; on
    ''' cancel the template is unchanged.
    ''' </summary>
    Private Sub PropiedadesToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PropiedadesToolStripButton.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_propiedades
            .txtTitulo1.Text = oPlantillaXLSX.titulo1
            .txtTitulo2.Text = oPlantillaXLSX.titulo2
            .txtTitulo3.Text = oPlantillaXLSX.titulo3
            If oPlantillaXLSX.orientacion = 0 Then
                .rbVertical.Checked = True
            Else
                .rbOrizontal.Checked = True
            End If
            .txtPapel.SelectedIndex = oPlantillaXLSX.tamano_papel
            If oPlantillaXLSX.tipo_ajuste = 0 Then
                .rbTipoAjustePorcentaje.Checked = True
            Else
                .rbTipoAjustePaginas.Checked = True
            End If
            .txtAjustePorcentual.Text = oPlantillaXLSX.ajustar_porcentaje.ToString
            .txtAjustarAncho.Text = oPlantillaXLSX.ajustar_ancho.ToString
            .txtAjustarLargo.Text = oPlantillaXLSX.ajustar_largo.ToString
            .txtFuente.Text = oPlantillaXLSX.fuente
            .txtTamanoFuente.Text = oPlantillaXLSX.tamano_fuente.ToString
            .chkSombreadoTitulosColumnas.Checked = oPlantillaXLSX.sombrear_titulos_columna
            .chkSombreadoIntercalado.Checked = oPlantillaXLSX.sombrear_intercalado
            .chkSombeadoTotalesColumna.Checked = oPlantillaXLSX.sombrear_totales_columna
            .chkSepararColumnasLineas.Checked = oPlantillaXLSX.separar_columnas_lineas
            .chkSepararFilasLineas.Checked = oPlantillaXLSX.separar_filas_lineas
            .txtFiltro.Text = oPlantillaXLSX.filtro
            .chkTotalesFila.Checked = oPlantillaXLSX.totales_fila

            ' Gives the dialog the columns as field, legend and type rows read straight from lv,
            ' so columns added since the last ActualizarPlantilla are included.
            Dim dt As DataTable = .dtCamposSeleccionados
            With dt
                For Each lvi As ListViewItem In lv.Items
                    Dim dtr As DataRow

                    dtr = .NewRow
                    dtr("campo") = lvi.SubItems(1).Text
                    dtr("leyenda") = lvi.SubItems(2).Text
                    dtr("tipo") = lvi.SubItems(3).Text
                    .Rows.Add(dtr)
                Next
            End With

            .ShowDialog()
            If .cancelado = False Then
                'se graba de nuevo la plantilla en el objeto 

                oPlantillaXLSX.titulo1 = .txtTitulo1.Text
                oPlantillaXLSX.titulo2 = .txtTitulo2.Text
                oPlantillaXLSX.titulo3 = .txtTitulo3.Text

                ' Any choice other than vertical is stored as 1; tipo_ajuste follows the same
                ' 0-or-1 pattern.
                If .rbVertical.Checked = True Then
                    oPlantillaXLSX.orientacion = 0
                Else
                    oPlantillaXLSX.orientacion = 1
                End If

                oPlantillaXLSX.tamano_papel = .txtPapel.SelectedIndex

                If .rbTipoAjustePorcentaje.Checked = True Then
                    oPlantillaXLSX.tipo_ajuste = 0
                Else
                    oPlantillaXLSX.tipo_ajuste = 1
                End If

                ' Parse throws FormatException on non-numeric text. In that case the settings
                ' assigned above in this block are already written and the ones below are not.
                oPlantillaXLSX.ajustar_porcentaje = Decimal.Parse(.txtAjustePorcentual.Text)
                oPlantillaXLSX.ajustar_ancho = Integer.Parse(.txtAjustarAncho.Text)
                oPlantillaXLSX.ajustar_largo = Integer.Parse(.txtAjustarLargo.Text)

                oPlantillaXLSX.ajustar_porcentaje = Decimal.Parse(.txtAjustePorcentual.Text)
                oPlantillaXLSX.fuente = .txtFuente.Text
                oPlantillaXLSX.tamano_fuente = Decimal.Parse(.txtTamanoFuente.Text)

                oPlantillaXLSX.sombrear_titulos_columna = .chkSombreadoTitulosColumnas.Checked
                oPlantillaXLSX.sombrear_intercalado = .chkSombreadoIntercalado.Checked
                oPlantillaXLSX.sombrear_totales_columna = .chkSombeadoTotalesColumna.Checked
                oPlantillaXLSX.separar_columnas_lineas = .chkSepararColumnasLineas.Checked
                oPlantillaXLSX.separar_filas_lineas = .chkSepararFilasLineas.Checked

                oPlantillaXLSX.filtro = .txtFiltro.Text

                oPlantillaXLSX.totales_fila = .chkTotalesFila.Checked

            End If
            .Dispose()

        End With
    End Sub

    ''' <summary>
    ''' Handles the template's Progreso event, with n records processed out of registros. Maximum is
    ''' reset on every call. ProgressBar.Value raises ArgumentOutOfRangeException if n falls outside
    ''' 0 to registros.
    ''' </summary>
    Private Sub Progreso(n As Integer, registros As Integer) Handles oPlantillaXLSX.Progreso
        ProgressBarToolStripProgressBar.Maximum = registros
        ProgressBarToolStripProgressBar.Minimum = 0
        ProgressBarToolStripProgressBar.Value = n
    End Sub

    ''' <summary>
    ''' Moves the first selected row up one place by removing it and reinserting it at idx - 1; the
    ''' top row stays put. Reselecting keeps the same row active, so repeated clicks keep moving it.
    ''' </summary>
    Private Sub SubirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SubirToolStripMenuItem.Click
        If lv.SelectedItems.Count <> 0 Then
            Dim lvi As ListViewItem = lv.SelectedItems(0)
            Dim idx As Integer = lvi.Index

            If idx <> 0 Then
                lv.Items.Remove(lvi)
                lv.Items.Insert(idx - 1, lvi)
                lvi.Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler; the last row, at Count - 1, cannot move down.
    ''' </summary>
    Private Sub BajarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BajarToolStripMenuItem.Click
        If lv.SelectedItems.Count <> 0 Then
            Dim lvi As ListViewItem = lv.SelectedItems(0)
            Dim idx As Integer = lvi.Index

            If idx < lv.Items.Count - 1 Then
                lv.Items.Remove(lvi)
                lv.Items.Insert(idx + 1, lvi)
                lvi.Selected = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A second menu entry that shares the move-up logic.
    ''' </summary>
    Private Sub SubirCampoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SubirCampoToolStripMenuItem.Click
        SubirToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub BajarCampoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BajarCampoToolStripMenuItem.Click
        BajarToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds lv from oPlantillaXLSX.dtColumnas after a load, writing the same cell layout the
    ''' add handlers produce, so ActualizarPlantilla would recreate the same rows. It then maps the
    ''' stored field names back to combo legends.
    ''' </summary>
    Private Sub MostrarPlantilla()
        lv.Items.Clear()

        For Each dtr As DataRow In oPlantillaXLSX.dtColumnas.Rows
            Dim lvi As New ListViewItem
            lvi = lv.Items.Add(dtr("campo").ToString, "", 0)
            lvi.SubItems.Add(dtr("campo").ToString)
            lvi.SubItems.Add(dtr("leyenda").ToString)
            lvi.SubItems.Add(dtr("tipo").ToString)
            ' A true flag is shown as "X", the form ActualizarPlantilla turns back into True.
            If CBool(dtr("totaliza")) = True Then
                lvi.SubItems.Add("X") 'indica si los totales deben ser totalizados
            Else
                lvi.SubItems.Add("")
            End If

            If dtr("tipo").ToString = "TIPO_CONCEPTO" Then
                lvi.SubItems.Add(IIf(CBool(dtr("monto")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("totaliza_monto")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("importe")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("totaliza_importe")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("porcentaje")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("totaliza_porcentaje")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("precio")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("totaliza_precio")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("cantidad")) = True, "X", "").ToString)
                lvi.SubItems.Add(IIf(CBool(dtr("totaliza_cantidad")) = True, "X", "").ToString)
                ' The summary cell is recomputed because the template stores only the flags.
                lvi.SubItems.Add(CalculaComentario(CBool(dtr("monto")), _
                                            CBool(dtr("totaliza_monto")), _
                                            CBool(dtr("importe")), _
                                            CBool(dtr("totaliza_importe")), _
                                            CBool(dtr("porcentaje")), _
                                            CBool(dtr("totaliza_porcentaje")), _
                                            CBool(dtr("precio")), _
                                            CBool(dtr("totaliza_precio")), _
                                            CBool(dtr("cantidad")), _
                                            CBool(dtr("totaliza_cantidad"))))
            End If

        Next

        ' Both combos are reset to blank first, so a template without sort or group fields clears
        ' any earlier choice.
        OrdenadoPorToolStripComboBox.SelectedIndex = 0
        AgrupadoPorToolStripComboBox.SelectedIndex = 0
        If oPlantillaXLSX.CampoOrderBy <> "" Then
            ' Select returns the rows whose field matches the stored one, and the first row's
            ' legend becomes the combo text; "FECHA_INGRESO", for example, shows "INGRESO".
            Dim dtr() As DataRow = dtCamposOrderBy.Select("CAMPO = '" & oPlantillaXLSX.CampoOrderBy & "'")
            OrdenadoPorToolStripComboBox.Text = dtr(0)("leyenda").ToString
        End If
        If oPlantillaXLSX.CampoGroupBy <> "" Then
            Dim dtr() As DataRow = dtCamposGroupBy.Select("CAMPO = '" & oPlantillaXLSX.CampoGroupBy & "'")
            AgrupadoPorToolStripComboBox.Text = dtr(0)("leyenda").ToString
        End If

    End Sub
    ''' <summary>
    ''' Loads a template from an XML file, redisplays it and takes its name from the file. Any
    ''' exception from loading or display is shown in a message box, and Nombre and the caption are
    ''' left unchanged.
    ''' </summary>
    Private Sub ImportarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImportarToolStripButton.Click
        OpenDlg.Filter = "|*.XML"
        OpenDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        OpenDlg.FileName = ""
        If OpenDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Try
                oPlantillaXLSX.LoadArchivoXML(OpenDlg.FileName)
                MostrarPlantilla()
                ' The name is the file name without extension, so "Planilla.xml" gives "Planilla",
                ' which then prefixes generated file names.
                Nombre = IO.Path.GetFileNameWithoutExtension(OpenDlg.FileName)
                Me.Text = TituloVentana & " - " & Nombre
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves the current design as an XML file, running ActualizarPlantilla first so the file holds
    ''' what the list shows. The dialog suggests the current name.
    ''' </summary>
    Private Sub ExportarToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ExportarToolStripButton.Click
        ActualizarPlantilla()
        SaveDlg.DefaultExt = "XML"
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        SaveDlg.FileName = Nombre
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Try
                ' Any exception from writing the file is shown instead of propagating.
                oPlantillaXLSX.GrabarArchivoXML(SaveDlg.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads a named template from the database. The name comes from cell 1 of the row selected in
    ''' the dialog, the stored XML is read with a parameterized query and parsed into the template,
    ''' and the template is then displayed.
    ''' </summary>
    Private Sub CargarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CargarToolStripMenuItem.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_abrir_registro
            .ShowDialog()
            If .cancelado = False Then
                Nombre = .lv.SelectedItems(0).SubItems(1).Text

                ' The Using blocks dispose the connection and command even when loading throws.
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using cmd As New SqlClient.SqlCommand("SELECT PLANTILLA FROM SJ_TABLA_PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE", cn)
                        cmd.Parameters.AddWithValue("@NOMBRE", Nombre)
                        Dim xml As String = CStr(cmd.ExecuteScalar)
                        oPlantillaXLSX.LoadCadenaXML(xml)
                        MostrarPlantilla()
                        Me.Text = TituloVentana & " - " & Nombre
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Behaves exactly like the Salir menu item.
    ''' </summary>
    Private Sub ArchivoSalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ArchivoSalirToolStripMenuItem.Click
        SalirToolStripMenuItem1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Saves the design to the database under the name confirmed in the dialog. The template is
    ''' serialized through CodigoXML after ActualizarPlantilla, so the stored XML matches the
    ''' screen.
    ''' </summary>
    Private Sub GrabarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GrabarToolStripMenuItem.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_nombre
            .txtNombre.Text = Nombre
            .ShowDialog()
            If .cancelado = False Then

                ActualizarPlantilla()
                Nombre = .txtNombre.Text
                ' EXISTE decides between insert and update, so saving under a name that already
                ' exists overwrites that record.
                If Not oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.EXISTE(Nombre) Then
                    oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.INSERT(Nombre, oPlantillaXLSX.CodigoXML.OuterXml)
                Else
                    oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.UPDATE(Nombre, oPlantillaXLSX.CodigoXML.OuterXml)
                End If
                Me.Text = TituloVentana & " - " & Nombre
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Deletes the database record of the open template after confirmation. The columns stay on
    ''' screen as an unnamed design.
    ''' </summary>
    Private Sub BorrarRegistroToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BorrarRegistroToolStripMenuItem.Click
        If Nombre = "" Then
            MessageBox.Show("No ha seleccionado la plantilla.", "ATENCION", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The default button is No, and any answer other than No proceeds with the delete.
        If MessageBox.Show("Está seguro que desea eliminar la plnailla?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.DELETE(Nombre)
            Nombre = ""
            MessageBox.Show("Registro borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Text = TituloVentana
        End If
    End Sub

    Private Sub SalirToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Template object shared by every handler. ActualizarPlantilla and MostrarPlantilla keep it in
    ''' step with the list, and it alone holds the page settings. WithEvents lets Progreso handle
    ''' its progress event.
    ''' </summary>
    Private WithEvents oPlantillaXLSX As New cPlantilla_liquidacion_exportar_xlsx
End Class
