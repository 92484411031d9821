' Lets the user design a template for exporting period movements to an XLSX workbook. The ListView
' lv holds the chosen columns, the two combos hold the order-by and group-by field, and the shared
' oPlantillaXLSX object holds the titles, page and style settings. Add dialogs append rows to lv:
' subitem 1 is the field, 2 the caption, 3 the kind and 4 an "X" when totaled, and concept rows
' also carry ten measure flags in subitems 5 to 14 and a summary in 15. ActualizarPlantilla copies
' lv and the combos into oPlantillaXLSX before saving, XML export or generation, and
' MostrarPlantilla copies a loaded template back. Templates are kept by name in a database table
' or as XML files, and generation reports progress through an event that drives the status bar.
Imports GalteMex

Public Class frmListados_movimientos_periodo_exportar_xlsx
    ''' <summary>
    ''' Base window caption; the loaded or saved template name is appended after " - ".
    ''' </summary>
    Dim TituloVentana As String = "Exportar a Microsoft Excel"
    ''' <summary>
    ''' Name of the current template, used as its key in the template table and as the default file
    ''' name; an empty string means no template is loaded or saved, which makes the delete action
    ''' refuse to run.
    ''' </summary>
    Dim Nombre As String = ""
    ''' <summary>
    ''' Lookup tables pairing a database field (CAMPO) with the caption shown in the combos
    ''' (LEYENDA); the combos show captions and these tables turn them back into field names and the
    ''' reverse.
    ''' </summary>
    Dim dtCamposOrderBy As New DataTable
    Dim dtCamposGroupBy As New DataTable

#Region "EVENTOS"
    ''' <summary>
    ''' Maximizes the form, fills both lookup tables and their combos, then starts a blank template;
    ''' the combos must be filled before NuevoToolStripButton_Click runs because it selects their
    ''' first entry.
    ''' </summary>
    Private Sub frmListadosMovimientosExportarXLSX_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        Dim i As DataRow

        dtCamposOrderBy.Columns.Add("CAMPO", GetType(System.String))
        dtCamposOrderBy.Columns.Add("LEYENDA", GetType(System.String))
        ' The caption is the primary key so Rows.Find can look a row up by the combo text; the
        ' column lookup by "leyenda" matches "LEYENDA" because DataTable column names are matched
        ' without regard to case when there is no exact match. A second row with the same caption
        ' would raise a constraint error on Add.
        dtCamposOrderBy.PrimaryKey = {dtCamposOrderBy.Columns("leyenda")}

        i = dtCamposOrderBy.NewRow()
        i("campo") = "LEGAJO"
        i("leyenda") = "LEGAJO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "NOMBRE"
        i("leyenda") = "NOMBRE"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "NUMERO_DOCUMENTO"
        i("leyenda") = "Nº DOCUMENTO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "FECHA_NACIMIENTO"
        i("leyenda") = "NACIMIENTO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "CUIL"
        i("leyenda") = "CUIL"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "SEXO"
        i("leyenda") = "SEXO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "ESTADO_CIVIL"
        i("leyenda") = "ESTADO CIVIL"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "TITULO"
        i("leyenda") = "TITULO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "FECHA_INGRESO"
        i("leyenda") = "INGRESO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "FECHA_EGRESO"
        i("leyenda") = "EGRESO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "CONDICION"
        i("leyenda") = "CONDICION"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "CODIGO_SITUACION"
        i("leyenda") = "CODIGO SITUACION"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "DESCRIPCION_SITUACION"
        i("leyenda") = "DESCRIPCION SITUACION"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "ANTIGUEDAD"
        i("leyenda") = "ANTIGUEDAD"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "DEJOS_REGJUB"
        i("leyenda") = "REG. JUB."
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "CODIGO_CATEGORIA"
        i("leyenda") = "CODIGO CATEGORIA"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "DESCRIPCION_CATEGORIA"
        i("leyenda") = "DESCRIPCION CATEGORIA"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "FECHA_CATEGORIA"
        i("leyenda") = "FECHA CATEGORIA"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "CODIGO_CONVENIO"
        i("leyenda") = "CODIGO CONVENIO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "DESCRIPCION_CONVENIO"
        i("leyenda") = "DESCRIPCION CONVENIO"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "FUNCION"
        i("leyenda") = "FUNCION"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "CODIGO_AREA"
        i("leyenda") = "CODIGO AREA"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "DESCRIPCION_AREA"
        i("leyenda") = "DESCRIPCION AREA"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "CODIGO_PARTICION"
        i("leyenda") = "CODIGO PARTICION"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "DESCRIPCION_PARTICION"
        i("leyenda") = "DESCRIPCION PARTICION"
        dtCamposOrderBy.Rows.Add(i)

        i = dtCamposOrderBy.NewRow()
        i("campo") = "CORTE_CONTROL"
        i("leyenda") = "CORTE DE CONTROL"
        dtCamposOrderBy.Rows.Add(i)

        ' A blank first entry stands for "no ordering"; its text matches no caption, so Find
        ' returns Nothing for it.
        OrdenadoPorToolStripComboBox.Items.Clear()
        OrdenadoPorToolStripComboBox.Items.Add("")
        For Each ii As DataRow In dtCamposOrderBy.Rows
            OrdenadoPorToolStripComboBox.Items.Add(ii("leyenda").ToString)
        Next

        ' Same structure as the ordering table, but with 22 of its 26 fields: LEGAJO, NOMBRE,
        ' NUMERO_DOCUMENTO and CUIL are not offered for grouping.
        dtCamposGroupBy.Columns.Add("CAMPO", GetType(System.String))
        dtCamposGroupBy.Columns.Add("LEYENDA", GetType(System.String))
        dtCamposGroupBy.PrimaryKey = {dtCamposGroupBy.Columns("leyenda")}

        i = dtCamposGroupBy.NewRow()
        i("campo") = "FECHA_NACIMIENTO"
        i("leyenda") = "NACIMIENTO"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "SEXO"
        i("leyenda") = "SEXO"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "ESTADO_CIVIL"
        i("leyenda") = "ESTADO CIVIL"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "TITULO"
        i("leyenda") = "TITULO"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "FECHA_INGRESO"
        i("leyenda") = "INGRESO"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "FECHA_EGRESO"
        i("leyenda") = "EGRESO"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "CONDICION"
        i("leyenda") = "CONDICION"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "CODIGO_SITUACION"
        i("leyenda") = "CODIGO SITUACION"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "DESCRIPCION_SITUACION"
        i("leyenda") = "DESCRIPCION SITUACION"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "ANTIGUEDAD"
        i("leyenda") = "ANTIGUEDAD"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "DEJOS_REGJUB"
        i("leyenda") = "REG. JUB."
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "CODIGO_CATEGORIA"
        i("leyenda") = "CODIGO CATEGORIA"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "DESCRIPCION_CATEGORIA"
        i("leyenda") = "DESCRIPCION CATEGORIA"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "FECHA_CATEGORIA"
        i("leyenda") = "FECHA CATEGORIA"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "CODIGO_CONVENIO"
        i("leyenda") = "CODIGO CONVENIO"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "DESCRIPCION_CONVENIO"
        i("leyenda") = "DESCRIPCION CONVENIO"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "FUNCION"
        i("leyenda") = "FUNCION"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "CODIGO_AREA"
        i("leyenda") = "CODIGO AREA"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "DESCRIPCION_AREA"
        i("leyenda") = "DESCRIPCION AREA"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "CODIGO_PARTICION"
        i("leyenda") = "CODIGO PARTICION"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "DESCRIPCION_PARTICION"
        i("leyenda") = "DESCRIPCION PARTICION"
        dtCamposGroupBy.Rows.Add(i)

        i = dtCamposGroupBy.NewRow()
        i("campo") = "CORTE_CONTROL"
        i("leyenda") = "CORTE DE CONTROL"
        dtCamposGroupBy.Rows.Add(i)


        ' A blank first entry stands for "no grouping", as in the ordering combo.
        AgrupadoPorToolStripComboBox.Items.Clear()
        AgrupadoPorToolStripComboBox.Items.Add("")
        For Each ii As DataRow In dtCamposGroupBy.Rows
            AgrupadoPorToolStripComboBox.Items.Add(ii("leyenda").ToString)
        Next

        ' Reuses the New button handler so startup and New leave the form and oPlantillaXLSX in
        ' the same default state.
        NuevoToolStripButton_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Appends one lv row for every field checked in the field-picker dialog, copying its field,
    ''' caption and kind subitems into positions 1 to 3 of the new row.
    ''' </summary>
    Private Sub AgregarCamposToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarCamposToolStripMenuItem.Click
        With frmListados_movimientos_periodo_exportar_xlsx_agregar_campos
            ' Gives the dialog the current column list before it is shown.
            .lvSeleccion = lv
            .ShowDialog()
            If Not .cancelado Then
                ' The item text repeats the field name, so both the item text and subitem 1 carry
                ' the field.
                For Each ii As ListViewItem In .lv.CheckedItems
                    Dim i As ListViewItem = lv.Items.Add(ii.SubItems(1).Text, "", 0)
                    i.SubItems.Add(ii.SubItems(1).Text)
                    i.SubItems.Add(ii.SubItems(2).Text)
                    i.SubItems.Add(ii.SubItems(3).Text)
                    ' The dialog's totals selector applies to every field added in one pass: index
                    ' 0 marks all of them as totaled with "X", any other index leaves subitem 4
                    ' empty.
                    If .TotalizaToolStripButton.SelectedIndex = 0 Then
                        i.SubItems.Add("X")
                    Else
                        i.SubItems.Add("")
                    End If
                Next
            End If
            ' Disposing the default form instance makes the next access create a fresh dialog, so
            ' choices from this run do not carry over.
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Clears the column list, the template name, both combos and every property of oPlantillaXLSX,
    ''' restoring the defaults also shown in the properties dialog (portrait, percentage fit at 100,
    ''' one page wide and one long, Arial 10, no shading or lines, no filter).
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoToolStripButton.Click
        Me.Text = TituloVentana
        lv.Items.Clear()
        Nombre = ""
        ' Index 0 is the blank entry, meaning no ordering and no grouping.
        OrdenadoPorToolStripComboBox.SelectedIndex = 0
        AgrupadoPorToolStripComboBox.SelectedIndex = 0

        With oPlantillaXLSX
            .dtColumnas.Rows.Clear()
            .titulo1 = ""
            .titulo2 = ""
            .titulo3 = ""
            .orientacion = 0
            .tamano_papel = 0
            .tipo_ajuste = 0
            .ajustar_porcentaje = 100.0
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
    ''' Copies lv and the combos into oPlantillaXLSX using the same subitem layout as
    ''' ActualizarPlantilla. Unlike that method, it leaves CampoGroupBy and CampoOrderBy unchanged
    ''' when the combo shows the blank entry.
    ''' </summary>
    Private Sub ActualizarClasePlanillaXLSX()
        With oPlantillaXLSX
            .dtColumnas.Rows.Clear()

            For Each j As ListViewItem In lv.Items

                With oPlantillaXLSX
                    Dim r As DataRow = .dtColumnas.NewRow()
                    r("campo") = j.SubItems(1).Text
                    r("leyenda") = j.SubItems(2).Text
                    r("tipo") = j.SubItems(3).Text
                    If j.SubItems(4).Text = "X" Then
                        r("totaliza") = True
                    Else
                        r("totaliza") = False
                    End If
                    ' The per-measure flags exist only on concept rows; any non-empty subitem text
                    ' counts as True, so "X" and any other mark are read the same way.
                    If r("tipo").ToString = "TIPO_CONCEPTO" Then
                        r("monto") = IIf(j.SubItems(5).Text <> "", True, False)
                        r("totaliza_monto") = IIf(j.SubItems(6).Text <> "", True, False)
                        r("importe") = IIf(j.SubItems(7).Text <> "", True, False)
                        r("totaliza_importe") = IIf(j.SubItems(8).Text <> "", True, False)
                        r("porcentaje") = IIf(j.SubItems(9).Text <> "", True, False)
                        r("totaliza_porcentaje") = IIf(j.SubItems(10).Text <> "", True, False)
                        r("precio") = IIf(j.SubItems(11).Text <> "", True, False)
                        r("totaliza_precio") = IIf(j.SubItems(12).Text <> "", True, False)
                        r("cantidad") = IIf(j.SubItems(13).Text <> "", True, False)
                        r("totaliza_cantidad") = IIf(j.SubItems(14).Text <> "", True, False)
                    End If
                    .dtColumnas.Rows.Add(r)
                End With

            Next

        End With

        ' Find matches the combo text against the caption key; the blank entry finds nothing.
        Dim rr As DataRow = dtCamposGroupBy.Rows.Find(AgrupadoPorToolStripComboBox.Text)
        If Not IsNothing(rr) Then oPlantillaXLSX.CampoGroupBy = rr("campo").ToString

        rr = dtCamposOrderBy.Rows.Find(OrdenadoPorToolStripComboBox.Text)
        If Not IsNothing(rr) Then oPlantillaXLSX.CampoOrderBy = rr("campo").ToString

    End Sub

    ''' <summary>
    ''' Removes the selected columns from the list; with nothing selected it returns at once.
    ''' </summary>
    Private Sub BorrarColumnaToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarColumnaToolStripButton.Click
        If lv.SelectedItems.Count = 0 Then Exit Sub
        For Each i As ListViewItem In lv.SelectedItems
            lv.Items.Remove(i)
        Next

    End Sub

    ''' <summary>
    ''' Appends one concept-kind column whose field name comes from the type chosen in the dialog,
    ''' followed by the measure flags the user checked.
    ''' </summary>
    Private Sub AgregarTipoConceptoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarTipoConceptoToolStripMenuItem.Click
        With frmListados_movimientos_periodo_exportar_xlsx_agregar_tipos_conceptos
            .ShowDialog()
            If Not .cancelado Then
                Dim monto As Boolean = .chkMonto.Checked
                Dim importe As Boolean = .chkImporte.Checked
                Dim porcentaje As Boolean = .chkPorcentaje.Checked
                Dim precio As Boolean = .chkPrecio.Checked
                Dim cantidad As Boolean = .chkCantidad.Checked
                Dim i As ListViewItem = Nothing
                ' The chain covers type values 1 to 11, each giving a fixed field name (subitem 1)
                ' and a braced caption (subitem 2).
                If CByte(.txtTipo.SelectedValue) = 1 Then
                    i = lv.Items.Add("TIPO_REMUNERATIVO", "", 0)
                    i.SubItems.Add("TIPO_REMUNERATIVO")
                    i.SubItems.Add("{REMUNERATIVOS}")
                ElseIf CByte(.txtTipo.SelectedValue) = 2 Then
                    i = lv.Items.Add("TIPO_DESCUENTO", "", 0)
                    i.SubItems.Add("TIPO_DESCUENTO")
                    i.SubItems.Add("{DESCUENTOS}")
                ElseIf CByte(.txtTipo.SelectedValue) = 3 Then
                    i = lv.Items.Add("TIPO_SAC", "", 0)
                    i.SubItems.Add("TIPO_SAC")
                    i.SubItems.Add("{SAC}")
                ElseIf CByte(.txtTipo.SelectedValue) = 4 Then
                    i = lv.Items.Add("TIPO_NO_REMUNERATIVO", "", 0)
                    i.SubItems.Add("TIPO_NO_REMUNERATIVO")
                    i.SubItems.Add("{NO REMUNERATIVOS}")
                ElseIf CByte(.txtTipo.SelectedValue) = 5 Then
                    i = lv.Items.Add("TIPO_REDONDEO", "", 0)
                    i.SubItems.Add("TIPO_REDONDEO")
                    i.SubItems.Add("{REDONDEO}")
                ElseIf CByte(.txtTipo.SelectedValue) = 6 Then
                    i = lv.Items.Add("TIPO_ASIGNACION_FAMILIAR", "", 0)
                    i.SubItems.Add("TIPO_ASIGNACION_FAMILIAR")
                    i.SubItems.Add("{ASIGNACIONES FAMILIARES}")
                ElseIf CByte(.txtTipo.SelectedValue) = 7 Then
                    i = lv.Items.Add("TIPO_RETENCION", "", 0)
                    i.SubItems.Add("TIPO_RETENCION")
                    i.SubItems.Add("{RETENCIONES}")
                ElseIf CByte(.txtTipo.SelectedValue) = 8 Then
                    i = lv.Items.Add("TIPO_CONTRIBUCION", "", 0)
                    i.SubItems.Add("TIPO_CONTRIBUCION")
                    i.SubItems.Add("{CONTRIBUCIONES}")
                ElseIf CByte(.txtTipo.SelectedValue) = 9 Then
                    i = lv.Items.Add("TIPO_PROVISION_SAC", "", 0)
                    i.SubItems.Add("TIPO_PROVISION_SAC")
                    i.SubItems.Add("{PROVISION SAC}")
                ElseIf CByte(.txtTipo.SelectedValue) = 10 Then
                    i = lv.Items.Add("TIPO_NETO", "", 0)
                    i.SubItems.Add("TIPO_NETO")
                    i.SubItems.Add("{NETO}")
                ElseIf CByte(.txtTipo.SelectedValue) = 11 Then
                    i = lv.Items.Add("TIPO_OTRO", "", 0)
                    i.SubItems.Add("TIPO_OTRO")
                    i.SubItems.Add("{OTROS}")
                End If
                ' Subitem 3 marks the row as a concept, which makes ActualizarPlantilla and
                ' MostrarPlantilla read and write subitems 5 to 14 and makes the customize action
                ' refuse to edit it.
                i.SubItems.Add("TIPO_CONCEPTO")
                ' Subitem 4, the column-level total mark, is always left empty for concept rows;
                ' totals are chosen per measure in the following subitems.
                i.SubItems.Add("")
                i.SubItems.Add(IIf(.chkMonto.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkTotalizaMonto.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkImporte.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkTotalizaImporte.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkPorcentaje.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkTotalizaPorcentaje.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkPrecio.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkTotalizaPrecio.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkCantidad.Checked, "X", "").ToString)
                i.SubItems.Add(IIf(.chkTotalizaCantidad.Checked, "X", "").ToString)
                ' Subitem 15 is a readable summary of the flags; it is not copied into the
                ' template and MostrarPlantilla rebuilds it from the stored flags.
                i.SubItems.Add(CalculaComentario(.chkMonto.Checked, .chkTotalizaMonto.Checked, .chkImporte.Checked, .chkTotalizaImporte.Checked, .chkPorcentaje.Checked, .chkTotalizaPorcentaje.Checked, .chkPrecio.Checked, .chkTotalizaPrecio.Checked, .chkCantidad.Checked, .chkTotalizaCantidad.Checked))
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Builds the summary text shown for a concept column by adding one bracketed group per
    ''' selected measure, in the fixed order monto, importe, porcentaje, precio, cantidad. A totals
    ''' flag only adds ", TOTALIZA" when its measure is selected. Example: monto with totals plus
    ''' cantidad without gives "[MONTO, TOTALIZA][CANTIDAD]"; all flags False give an empty string.
    ''' </summary>
    Private Function CalculaComentario(ByVal monto As Boolean, ByVal totaliza_monto As Boolean, ByVal importe As Boolean, ByVal totaliza_importe As Boolean, ByVal porcentaje As Boolean, ByVal totaliza_porcentaje As Boolean, ByVal precio As Boolean, ByVal totaliza_precio As Boolean, ByVal cantidad As Boolean, ByVal totaliza_cantidad As Boolean) As String
        Dim comentario As String = ""

        If monto Then
            comentario = comentario + "[MONTO"
            If totaliza_monto Then
                comentario = comentario + ", TOTALIZA]"
            Else
                comentario = comentario + "]"
            End If
        End If
        If importe Then
            comentario = comentario + "[IMPORTE"
            If totaliza_importe Then
                comentario = comentario + ", TOTALIZA]"
            Else
                comentario = comentario + "]"
            End If
        End If
        If porcentaje Then
            comentario = comentario + "[PORCENTAJE"
            If totaliza_porcentaje Then
                comentario = comentario + ", TOTALIZA]"
            Else
                comentario = comentario + "]"
            End If
        End If
        If precio Then
            comentario = comentario + "[PRECIO"
            If totaliza_precio Then
                comentario = comentario + ", TOTALIZA]"
            Else
                comentario = comentario + "]"
            End If
        End If
        If cantidad Then
            comentario = comentario + "[CANTIDAD"
            If totaliza_cantidad Then
                comentario = comentario + ", TOTALIZA]"
            Else
                comentario = comentario + "]"
            End If
        End If

        ' The flags are read only here; the result is display text and is never parsed back.
        Return comentario

    End Function

    ''' <summary>
    ''' Appends a column whose kind is TOTAL_TIPO; the chosen value becomes the field name and the
    ''' combo's displayed text becomes the caption.
    ''' </summary>
    Private Sub AgregarTotalTipoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarTotalTipoToolStripMenuItem.Click
        With frmListados_movimientos_periodo_exportar_xlsx_agregar_campo_total_tipo
            .ShowDialog()
            If Not .cancelado Then

                ' The selected value is used both as item text and as subitem 1, matching the
                ' layout of the other column kinds.
                Dim i As ListViewItem = lv.Items.Add(.txtTipo.SelectedValue.ToString, "", 0)

                i.SubItems.Add(.txtTipo.SelectedValue.ToString)
                i.SubItems.Add(.txtTipo.Text)
                i.SubItems.Add("TOTAL_TIPO")
                i.SubItems.Add(IIf(.chkTotaliza.Checked, "X", "").ToString)

            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same as the total-type action, but the column kind written to subitem 3 is CAMPO_CALCULADO.
    ''' </summary>
    Private Sub AgregarCampoCalculadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarCampoCalculadoToolStripMenuItem.Click
        With frmListados_movimientos_periodo_exportar_xlsx_agregar_campos_calculados
            .ShowDialog()
            If Not .cancelado Then

                Dim i As ListViewItem = lv.Items.Add(.txtTipo.SelectedValue.ToString, "", 0)

                i.SubItems.Add(.txtTipo.SelectedValue.ToString)
                i.SubItems.Add(.txtTipo.Text)
                i.SubItems.Add("CAMPO_CALCULADO")
                i.SubItems.Add(IIf(.chkTotaliza.Checked, "X", "").ToString)

            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Lets the user rename the caption of the first selected column; with no selection nothing
    ''' happens.
    ''' </summary>
    Private Sub PersonalizarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PersonalizarToolStripMenuItem.Click
        If lv.SelectedItems.Count <> 0 Then
            ' Concept columns are rejected because their caption and field are fixed by the
            ' concept type.
            If lv.SelectedItems(0).SubItems(3).Text = "TIPO_CONCEPTO" Then
                MessageBox.Show("No puede cambiar nada en este tipo de campo.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' The field is passed for display only; only the caption is read back.
            With frmListados_movimientos_periodo_exportar_xlsx_personalizar_columna
                .txtCampo.Text = lv.SelectedItems(0).SubItems(1).Text
                .txtLeyenda.Text = lv.SelectedItems(0).SubItems(2).Text
                .ShowDialog()
                If Not .cancelado Then
                    ' Only subitem 2 changes, so the field and the totals mark stay as they were.
                    lv.SelectedItems(0).SubItems(2).Text = .txtLeyenda.Text
                End If
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies the template's page and style settings into the properties dialog, and on accept
    ''' copies the edited values back into oPlantillaXLSX; on cancel the template is left unchanged.
    ''' </summary>
    Private Sub PropiedadesToolStripButton_Click(sender As Object, e As EventArgs) Handles PropiedadesToolStripButton.Click
        With frmListados_movimientos_periodo_exportar_xlsx_propiedades
            .txtTitulo1.Text = oPlantillaXLSX.titulo1
            .txtTitulo2.Text = oPlantillaXLSX.titulo2
            .txtTitulo3.Text = oPlantillaXLSX.titulo3
            ' Orientation 0 selects portrait; any other stored value shows landscape, and on
            ' accept the value becomes 0 or 1.
            If oPlantillaXLSX.orientacion = 0 Then
                .rbVertical.Checked = True
            Else
                .rbOrizontal.Checked = True
            End If
            ' Paper size is stored as the combo index, so the order of the combo's entries defines
            ' the stored values.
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

            ' Gives the dialog the current columns (field, caption, kind) built from lv.
            With .dtCamposSeleccionados
                For Each i As ListViewItem In lv.Items
                    Dim r As DataRow = .NewRow()
                    r("campo") = i.SubItems(1).Text
                    r("leyenda") = i.SubItems(2).Text
                    r("tipo") = i.SubItems(3).Text
                    .Rows.Add(r)
                Next
            End With

            .ShowDialog()
            If Not .cancelado Then
                oPlantillaXLSX.titulo1 = .txtTitulo1.Text
                oPlantillaXLSX.titulo2 = .txtTitulo2.Text
                oPlantillaXLSX.titulo3 = .txtTitulo3.Text
                If .rbVertical.Checked Then
                    oPlantillaXLSX.orientacion = 0
                Else
                    oPlantillaXLSX.orientacion = 1
                End If
                oPlantillaXLSX.tamano_papel = .txtPapel.SelectedIndex
                If .rbTipoAjustePorcentaje.Checked Then
                    oPlantillaXLSX.tipo_ajuste = 0
                Else
                    oPlantillaXLSX.tipo_ajuste = 1
                End If
                ' Parse throws on text that is not a number, so the numeric fields must be valid
                ' when the dialog is accepted.
                oPlantillaXLSX.ajustar_porcentaje = Decimal.Parse(.txtAjustePorcentual.Text)
                oPlantillaXLSX.ajustar_ancho = Integer.Parse(.txtAjustarAncho.Text)
                oPlantillaXLSX.ajustar_largo = Integer.Parse(.txtAjustarLargo.Text)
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
    ''' Handles progress events raised by oPlantillaXLSX during generation: n is the number of
    ''' records processed so far and registros the total.
    ''' </summary>
    Private Sub Progreso(ByVal n As Integer, ByVal registros As Integer) Handles oPlantillaXLSX.Progreso
        ' Maximum is set before Value so Value stays inside the range; n must lie between 0 and
        ' registros or setting Value raises an error.
        ProgressBarToolStripProgressBar.Maximum = registros
        ProgressBarToolStripProgressBar.Minimum = 0
        ProgressBarToolStripProgressBar.Value = n
    End Sub

    ''' <summary>
    ''' Moves the first selected column one place up; the top row or an empty selection leaves the
    ''' list as it is.
    ''' </summary>
    Private Sub SubirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubirToolStripMenuItem.Click
        If lv.SelectedItems.Count = 0 Then Exit Sub
        Dim oItem As ListViewItem = lv.SelectedItems(0)
        Dim index As Integer = oItem.Index
        If index = 0 Then Exit Sub

        ' Removing and reinserting the same item changes its position; reselecting it lets
        ' repeated clicks keep moving the same row. Example: a row at index 3 is removed and
        ' inserted at index 2.
        lv.Items.Remove(oItem)
        lv.Items.Insert(index - 1, oItem)
        oItem.Selected = True

    End Sub

    ''' <summary>
    ''' Moves the first selected column one place down, in the same way as the move-up action.
    ''' </summary>
    Private Sub BajarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BajarToolStripMenuItem.Click
        If lv.SelectedItems.Count = 0 Then Exit Sub
        Dim oItem As ListViewItem = lv.SelectedItems(0)
        Dim index As Integer = oItem.Index
        ' The last row cannot move down. Example: with 5 rows, index 4 exits; index 2 is removed,
        ' leaving 4 rows, and is inserted at index 3.
        If index >= lv.Items.Count - 1 Then Exit Sub

        lv.Items.Remove(oItem)
        lv.Items.Insert(index + 1, oItem)
        oItem.Selected = True

    End Sub

    ''' <summary>
    ''' Context-menu entries that share the toolbar move handlers.
    ''' </summary>
    Private Sub SubirCampoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubirCampoToolStripMenuItem.Click
        SubirToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub BajarCampoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BajarCampoToolStripMenuItem.Click
        BajarToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Loads a stored template: the dialog's selected row gives the name, and the stored XML is
    ''' read from the template table and loaded into oPlantillaXLSX.
    ''' </summary>
    Private Sub CargarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CargarToolStripMenuItem.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_abrir_registro
            .ShowDialog()
            If Not .cancelado Then
                ' Nombre is set before MostrarPlantilla so the title it builds already carries the
                ' new name.
                Nombre = .lv.SelectedItems(0).SubItems(1).Text
                Using cnn As New System.Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnn.Open()
                    ' The name is passed as a parameter rather than concatenated into the SQL
                    ' text.
                    Using cmm As New System.Data.SqlClient.SqlCommand("SELECT PLANTILLA FROM SJ_TABLA_PLANTILLAS_XLSX WHERE NOMBRE = @NOMBRE", cnn)
                        cmm.Parameters.AddWithValue("@NOMBRE", Nombre)
                        ' ExecuteScalar returns the first column of the first matching row, here
                        ' the template's XML text.
                        Dim s As String = CType(cmm.ExecuteScalar, String)
                        oPlantillaXLSX.LoadCadenaXML(s)
                        ' Rebuilds lv and the combos from the just-loaded template; the next line
                        ' then replaces the caption MostrarPlantilla sets with the standard one.
                        MostrarPlantilla()
                        Me.Text = TituloVentana + " - " + Nombre
                    End Using
                End Using
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Saves the current layout under a name chosen in the dialog, prefilled with the current name.
    ''' </summary>
    Private Sub GrabarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrabarToolStripMenuItem.Click
        With frmListados_movimientos_liquidacion_exportarXLSX_nombre
            .txtNombre.Text = Nombre
            .ShowDialog()
            If Not .cancelado Then
                ' The list and combos are copied into oPlantillaXLSX first, so the XML stored
                ' below reflects what is on screen.
                ActualizarPlantilla()
                Nombre = .txtNombre.Text
                ' An existing name is overwritten with the new XML instead of being inserted a
                ' second time.
                If Not oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.EXISTE(Nombre) Then
                    oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.INSERT(Nombre, oPlantillaXLSX.CodigoXML.OuterXml)
                Else
                    oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.UPDATE(Nombre, oPlantillaXLSX.CodigoXML.OuterXml)
                End If
                Me.Text = TituloVentana + " - " + Nombre
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Inverse of ActualizarPlantilla: rebuilds each lv row from oPlantillaXLSX.dtColumnas using
    ''' the same subitem positions and selects the stored order and group fields in the combos.
    ''' </summary>
    Private Sub MostrarPlantilla()
        lv.Items.Clear()
        For Each row As DataRow In oPlantillaXLSX.dtColumnas.Rows

            Dim i As New ListViewItem
            i = lv.Items.Add(row("campo").ToString, "", 0)
            i.SubItems.Add(row("campo").ToString)
            i.SubItems.Add(row("leyenda").ToString)
            i.SubItems.Add(row("tipo").ToString)

            ' The stored flags are used directly as Booleans; a True totaliza puts "X" in subitem
            ' 4.
            If row("totaliza") Then
                i.SubItems.Add("X")
            Else
                i.SubItems.Add("")
            End If
            If row("tipo").ToString = "TIPO_CONCEPTO" Then
                i.SubItems.Add(IIf(row("monto"), "X", "").ToString)
                i.SubItems.Add(IIf(row("totaliza_monto"), "X", "").ToString)
                i.SubItems.Add(IIf(row("importe"), "X", "").ToString)
                i.SubItems.Add(IIf(row("totaliza_importe"), "X", "").ToString)
                i.SubItems.Add(IIf(row("porcentaje"), "X", "").ToString)
                i.SubItems.Add(IIf(row("totaliza_porcentaje"), "X", "").ToString)
                i.SubItems.Add(IIf(row("precio"), "X", "").ToString)
                i.SubItems.Add(IIf(row("totaliza_precio"), "X", "").ToString)
                i.SubItems.Add(IIf(row("cantidad"), "X", "").ToString)
                i.SubItems.Add(IIf(row("totaliza_cantidad"), "X", "").ToString)
                ' The summary is rebuilt from the flags, because only the flags are kept in the
                ' template.
                i.SubItems.Add(CalculaComentario(row("monto"), row("totaliza_monto"), row("importe"), row("totaliza_importe"), row("porcentaje"), row("totaliza_porcentaje"), row("precio"), row("totaliza_precio"), row("cantidad"), row("totaliza_cantidad")))
            End If

        Next

        ' Both combos go back to the blank entry first, so a template without ordering or grouping
        ' does not keep the previous selection.
        OrdenadoPorToolStripComboBox.SelectedIndex = 0
        AgrupadoPorToolStripComboBox.SelectedIndex = 0
        ' The stored value is a field name, so the table is searched by CAMPO to find the caption
        ' to show; a stored field must have a row in the table, because the first match is read
        ' without a check.
        If oPlantillaXLSX.CampoOrderBy <> "" Then
            Dim ii() As DataRow = dtCamposOrderBy.Select("CAMPO = '" + oPlantillaXLSX.CampoOrderBy + "'")
            OrdenadoPorToolStripComboBox.Text = ii(0)("leyenda").ToString
        End If
        If oPlantillaXLSX.CampoGroupBy <> "" Then
            Dim ii() As DataRow = dtCamposGroupBy.Select("CAMPO = '" + oPlantillaXLSX.CampoGroupBy + "'")
            AgrupadoPorToolStripComboBox.Text = ii(0)("leyenda").ToString
        End If

        Me.Text = "Exportar a Microsoft Excel (Sumarizado) - " + Nombre

    End Sub

    ''' <summary>
    ''' Deletes the current template from the template table after confirmation; the columns stay on
    ''' screen, but without a name.
    ''' </summary>
    Private Sub BorrarRegistroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarRegistroToolStripMenuItem.Click
        If Nombre = "" Then
            MessageBox.Show("No ha seleccionado la plantilla.", "ATENCION", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The confirmation defaults to No, so pressing Enter keeps the template.
        If MessageBox.Show("Está seguro que desea eliminar la plnailla?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        oSJ_TABLA_GLOBAL_PLANTILLAS_XLSX.DELETE(Nombre)

        ' Clearing the name makes a later save ask for a new one and makes the next delete refuse
        ' to run.
        Nombre = ""
        MessageBox.Show("Registro borrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Text = TituloVentana

    End Sub

    ''' <summary>
    ''' Copies the columns from lv, in list order, into oPlantillaXLSX.dtColumnas, and the combo
    ''' selections into CampoGroupBy and CampoOrderBy. The save, XML export and workbook generation
    ''' actions call it before using the template.
    ''' </summary>
    Private Sub ActualizarPlantilla()
        With oPlantillaXLSX
            .dtColumnas.Rows.Clear()

            ' Rows are added in the order shown in lv, so the move-up and move-down actions set
            ' the column order in the template.
            For Each j As ListViewItem In lv.Items

                With oPlantillaXLSX
                    Dim r As DataRow = .dtColumnas.NewRow()
                    r("campo") = j.SubItems(1).Text
                    r("leyenda") = j.SubItems(2).Text
                    r("tipo") = j.SubItems(3).Text
                    If j.SubItems(4).Text = "X" Then
                        r("totaliza") = True
                    Else
                        r("totaliza") = False
                    End If
                    ' Only concept rows carry subitems 5 to 14; reading them on other rows would
                    ' go past the end of the subitem list.
                    If r("tipo").ToString = "TIPO_CONCEPTO" Then
                        r("monto") = IIf(j.SubItems(5).Text <> "", True, False)
                        r("totaliza_monto") = IIf(j.SubItems(6).Text <> "", True, False)
                        r("importe") = IIf(j.SubItems(7).Text <> "", True, False)
                        r("totaliza_importe") = IIf(j.SubItems(8).Text <> "", True, False)
                        r("porcentaje") = IIf(j.SubItems(9).Text <> "", True, False)
                        r("totaliza_porcentaje") = IIf(j.SubItems(10).Text <> "", True, False)
                        r("precio") = IIf(j.SubItems(11).Text <> "", True, False)
                        r("totaliza_precio") = IIf(j.SubItems(12).Text <> "", True, False)
                        r("cantidad") = IIf(j.SubItems(13).Text <> "", True, False)
                        r("totaliza_cantidad") = IIf(j.SubItems(14).Text <> "", True, False)
                    End If
                    .dtColumnas.Rows.Add(r)
                End With

            Next

        End With

        ' When the combo shows the blank entry, Find returns Nothing and the field is cleared to
        ' an empty string, so no value from an earlier load is kept.
        Dim rr As DataRow = dtCamposOrderBy.Rows.Find(AgrupadoPorToolStripComboBox.Text)
        If Not IsNothing(rr) Then
            oPlantillaXLSX.CampoGroupBy = rr("campo").ToString
        Else
            oPlantillaXLSX.CampoGroupBy = ""
        End If

        ' Same rule for ordering: a blank combo clears CampoOrderBy.
        rr = dtCamposOrderBy.Rows.Find(OrdenadoPorToolStripComboBox.Text)
        If Not IsNothing(rr) Then
            oPlantillaXLSX.CampoOrderBy = rr("campo").ToString
        Else
            oPlantillaXLSX.CampoOrderBy = ""
        End If
    End Sub

    ''' <summary>
    ''' Loads a template from an XML file chosen by the user and shows it; any error while loading
    ''' or showing it is reported in a message box.
    ''' </summary>
    Private Sub ImportarToolStripButton_Click(sender As Object, e As EventArgs) Handles ImportarToolStripButton.Click
        OpenDlg.Filter = "|*.XML"
        OpenDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        OpenDlg.FileName = ""

        If OpenDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Try
                oPlantillaXLSX.LoadArchivoXML(OpenDlg.FileName)
                MostrarPlantilla()
                ' The template takes the file name without folder or extension. Example:
                ' "Resumen.xml" becomes "Resumen".
                Nombre = System.IO.Path.GetFileNameWithoutExtension(OpenDlg.FileName)
                Me.Text = TituloVentana + " - " + Nombre
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the current layout to an XML file, suggesting the template name as the file name.
    ''' </summary>
    Private Sub ExportarToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton.Click
        ' Copies the screen into oPlantillaXLSX before the file dialog, so the file written
        ' matches the list and combos.
        ActualizarPlantilla()
        SaveDlg.DefaultExt = "XML"
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        SaveDlg.FileName = Nombre
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Try
                oPlantillaXLSX.GrabarXML(SaveDlg.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub ArchivoSalirToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ArchivoSalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Generates the workbook for a range of periods: it asks for the range, suggests a file name,
    ''' pushes the layout into oPlantillaXLSX, generates the file and then opens it.
    ''' </summary>
    Private Sub ExportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem.Click

        Dim s As String = ""

        With frmListados_movimientos_periodo_exportar_xlsx_periodos
            .ShowDialog()

            If Not .cancelado Then

                ' The suggested name starts with the template name, or with a fixed text when no
                ' template is named, followed by both ends of the range.
                If Nombre <> "" Then
                    ' Year and month come from the period text through GetAnioPeriodo and
                    ' GetMesPeriodo; the "00" format pads the month, so month 3 is written as "03"
                    ' and names sort in period order.
                    s = Nombre + "-" + GetAnioPeriodo(.txtDesde.Text).ToString + "-" + Format(GetMesPeriodo(.txtDesde.Text), "00") + " - HASTA " + GetAnioPeriodo(.txtHasta.Text).ToString + "-" + Format(GetMesPeriodo(.txtHasta.Text), "00") + ".XLSX"
                Else
                    s = "EXPORTADO DESDE SUELDOS " + GetAnioPeriodo(.txtDesde.Text).ToString + "-" + Format(GetMesPeriodo(.txtDesde.Text), "00") + " - HASTA " + GetAnioPeriodo(.txtHasta.Text).ToString + "-" + Format(GetMesPeriodo(.txtHasta.Text), "00") + ".XLSX"
                End If

                SaveDlg.FileName = s
                SaveDlg.DefaultExt = "XLSX"
                SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

                ' Cancelling the save dialog ends the action before anything is generated.
                If SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                s = SaveDlg.FileName

                ' The template is refreshed after the file dialog so it reflects the screen at the
                ' moment of generation.
                ActualizarPlantilla()
                Me.Cursor = Cursors.WaitCursor
                ProgressBarToolStripProgressBar.Visible = True

                ' Receives the raw period text and the chosen path; while it runs it raises the
                ' progress events handled by Progreso, which is why the progress bar is shown
                ' around this call.
                oPlantillaXLSX.GenerarXLSX(.txtDesde.Text, .txtHasta.Text, s)

                ProgressBarToolStripProgressBar.Visible = False
                Me.Cursor = Cursors.Default

                ' Opens the generated file through Process.Start once generation has finished.
                Process.Start(s)

            End If
            .Dispose()
        End With

    End Sub

#End Region

#Region "PROPIEDADES"
    ''' <summary>
    ''' The single template object shared by every action on the form; WithEvents lets Progreso
    ''' handle its progress event.
    ''' </summary>
    Private WithEvents oPlantillaXLSX As New cPlantilla_periodo_exportar_xlsx
#End Region

End Class
