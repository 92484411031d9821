' Exports payroll totals to an Excel workbook through COM interop: one worksheet per checked
' category in lvCategorias, then a final "TOTAL GENERAL" sheet covering all checked categories
' together. Each sheet follows the same path. A SQL query sums quantity and amount per concept
' code and type for the period parsed from txtPeriodo. The rows are reshaped into the typed
' TOTALES_GENERALES table, which spreads each amount into one column chosen by the concept type,
' and that table is copied cell by cell into the sheet. One DataTable and one dataset table are
' cleared and refilled for every sheet. The workbook is saved to the path picked in SaveDlg and
' then opened for the user.
Imports Microsoft.Office.Interop.Excel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Melrilia.Report.Sueldos.SueldosJornales
Imports GalteMex

Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole export in one pass: it checks the selection, asks for a target file, fills
    ''' the workbook, saves it, always closes Excel, and opens the file only if the save succeeded.
    ''' </summary>
    Private Sub Exportar_excel_categoria()

        ' With nothing checked there is no sheet to build, so it warns and leaves before any
        ' dialog or Excel instance is created.
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Row index of the column-header line. It is 9 on category sheets, which have an extra
        ' category line, and 8 on the total sheet. Data rows always start at f + 1.
        Dim f As Integer

        ' Receives the raw query result for each sheet in turn. It is cleared before every Fill,
        ' and its columns come from the first Fill.
        Dim dtDatosEmpleadorExportarExcel As System.Data.DataTable
        dtDatosEmpleadorExportarExcel = New System.Data.DataTable


        ' Typed dataset used only as a staging area. Its TOTALES_GENERALES columns set both the
        ' header text and the column order written to every sheet.
        Dim dsReporte As New DataSetSJ_Listados_movimientos_totales_generales

        ' Starts True and is set False only when SaveAs fails. It decides whether the success
        ' message appears and whether the file is opened.
        Dim booExportar_excel As Boolean = True
        ' Holds the suggested file name until the dialog returns, then the full path the user
        ' chose.
        Dim strComentario As String = ""

        ' "0000" and "00" pad the year and month, so month 3 becomes "03" in the suggested name,
        ' followed by the liquidation number.
        strComentario = "TOTALES GENERALES AGRUPADO POR CATEGORIA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text)
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = strComentario
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Any result other than Cancel continues the export. Cancel skips everything, and no Excel
        ' instance is started.
        If SaveDlg.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            strComentario = SaveDlg.FileName


            Me.Cursor = Cursors.WaitCursor

            ' Starts a separate Excel process through COM. The Finally block below closes and
            ' quits it whether the export succeeds or throws.
            Dim appExcel As New Microsoft.Office.Interop.Excel.Application
            Dim libroActivo As Workbook
            Dim hojaActiva As Worksheet

            Try
            '//------Creando Libro y Hoja------
            libroActivo = appExcel.Workbooks.Add

            Me.Cursor = Cursors.WaitCursor

            '//-----Transfiriendo datos-----
            For li_indice_recorre_detalles As Integer = 0 To lvCategorias.CheckedItems.Count - 1
                Dim lviCategoria As System.Windows.Forms.ListViewItem = lvCategorias.CheckedItems(li_indice_recorre_detalles)

                ' A new workbook comes with Excel's default number of sheets. These are reused in
                ' order, and a sheet is added only when the index runs past them.
                If libroActivo.Worksheets.Count >= li_indice_recorre_detalles + 1 Then
                    hojaActiva = libroActivo.Worksheets(li_indice_recorre_detalles + 1)
                Else

                    ' The new sheet is passed as the After argument relative to the previous
                    ' sheet, so category sheets stay in the same order as the checked items.
                    hojaActiva = libroActivo.Worksheets.Add(,
                                                            libroActivo.Worksheets(li_indice_recorre_detalles),
                                                            ,
                                                            )
                End If


                ' The sheet is named with the category code from SubItems(1). The same code is
                ' bound to the query parameter below.
                hojaActiva.Name = lviCategoria.SubItems(1).Text


                ' Rows 1 to 3 hold the employer's name, address and CUIT, and row 4 is left blank
                ' as a spacer.
                hojaActiva.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                hojaActiva.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                hojaActiva.Cells(3, 1) = "CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                hojaActiva.Cells(5, 1) = "TOTALES GENERALES"
                hojaActiva.Range(hojaActiva.Cells(5, 1), hojaActiva.Cells(5, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
                hojaActiva.Cells(6, 1) = "AGRUPADO POR CATEGORIA"
                hojaActiva.Range(hojaActiva.Cells(6, 1), hojaActiva.Cells(6, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle

                ' The period line combines the raw period text with the liquidation description
                ' and GRUPO_LEGAJOS. All three are looked up from the year, month and liquidation
                ' parsed out of txtPeriodo.
                hojaActiva.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                hojaActiva.Range(hojaActiva.Cells(7, 1), hojaActiva.Cells(7, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle

                hojaActiva.Cells(8, 1) = "CATEGORIA: " & lviCategoria.SubItems(1).Text & " - " & lviCategoria.SubItems(2).Text
                hojaActiva.Range(hojaActiva.Cells(8, 1), hojaActiva.Cells(8, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
                f = 9
                ' Headers are the dataset column names, so renaming or reordering a
                ' TOTALES_GENERALES column changes the sheet layout.
                For i As Integer = 0 To dsReporte.TOTALES_GENERALES.Columns.Count - 1
                    hojaActiva.Cells(f, i + 1) = dsReporte.TOTALES_GENERALES.Columns(i).ColumnName
                Next

                ' Top and bottom borders frame the header row across exactly as many columns as
                ' the table has.
                With hojaActiva.Range(hojaActiva.Cells(f, 1), hojaActiva.Cells(f, dsReporte.TOTALES_GENERALES.Columns.Count))
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                    With .Borders(XlBordersIndex.xlEdgeTop)
                        .LineStyle = XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(XlBordersIndex.xlEdgeBottom)
                        .LineStyle = XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With
                End With


                ' Rows are cleared, but the columns from the first Fill stay, so every later Fill
                ' lands in the same schema.
                dtDatosEmpleadorExportarExcel.Rows.Clear()
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()

                    ' Sums CANTIDAD and MONTO per concept CODIGO and TIPO. The join to
                    ' SJ_LIQUIDACIONES_RECIBOS matches CUIT, year, month, liquidation and LEGAJO,
                    ' which is what lets the filter use the receipt's CODIGO_CATEGORIA. Only
                    ' concept types up to 9 are included.
                    Using da As New SqlClient.SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CODIGO_CATEGORIA AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", cn)
                        ' Binds the category code as a parameter, while the CUIT and period values
                        ' are concatenated into the SQL text itself.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", lviCategoria.SubItems(1).Text)
                        da.Fill(dtDatosEmpleadorExportarExcel)
                    End Using
                End Using


                ' Emptied so this sheet shows only the current category's rows and not those of
                ' the previous sheet.
                dsReporte.TOTALES_GENERALES.Rows.Clear()
                For Each drOrigen As DataRow In dtDatosEmpleadorExportarExcel.Rows
                    Dim drNuevo As DataRow
                    drNuevo = dsReporte.TOTALES_GENERALES.NewRow

                    drNuevo.Item("CODIGO") = drOrigen.Item("codigo")
                    ' Looks up the description once per result row, calling the concept table for
                    ' each concept code.
                    drNuevo.Item("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(drOrigen.Item("codigo")))
                    drNuevo.Item("CANTIDAD") = drOrigen.Item("suma_cantidad")
                    ' Every amount column starts at 0, so each row ends with at most one non-zero
                    ' amount, in the column chosen by its type.
                    drNuevo.Item("REMUNERATIVO") = 0
                    drNuevo.Item("SAC") = 0
                    drNuevo.Item("NO_REMUNERATIVO") = 0
                    drNuevo.Item("ASIGNACION_FAMILIAR") = 0
                    drNuevo.Item("RETENCION") = 0
                    drNuevo.Item("CONTRIBUCION") = 0
                    drNuevo.Item("PROVISION_SAC") = 0

                    ' Builds a sort key with the type above the code. For example, tipo 3 and
                    ' codigo 45 give 30000000 + 45 = 30000045, so ordering by ORDEN groups rows by
                    ' type and then by code, as long as codigos stay below 10,000,000.
                    drNuevo.Item("ORDEN") = 10000000 * CInt(drOrigen.Item("tipo")) + CLng(drOrigen.Item("codigo"))

                    ' Routes the summed amount by concept type. DESCUENTOS is negated into
                    ' REMUNERATIVO, so a sum of 1500 shows as -1500. Both kinds of NO_REMUNERATIVO
                    ' share one column. Any other type leaves all amounts at 0 and keeps only
                    ' CANTIDAD.
                    Select Case CType(drOrigen.Item("tipo"), TIPO_CONCEPTOS)

                        Case TIPO_CONCEPTOS.REMUNERATIVO
                            drNuevo.Item("REMUNERATIVO") = drOrigen.Item("suma_monto")

                        Case TIPO_CONCEPTOS.DESCUENTOS
                            drNuevo.Item("REMUNERATIVO") = -CDec(drOrigen.Item("suma_monto"))

                        Case TIPO_CONCEPTOS.SAC
                            drNuevo.Item("SAC") = drOrigen.Item("suma_monto")

                        Case TIPO_CONCEPTOS.NO_REMUNERATIVO_MONTO_FIJO
                            drNuevo.Item("NO_REMUNERATIVO") = drOrigen.Item("suma_monto")

                        Case TIPO_CONCEPTOS.NO_REMUNERATIVO
                            drNuevo.Item("NO_REMUNERATIVO") = drOrigen.Item("suma_monto")

                        Case TIPO_CONCEPTOS.ASIGNACION_FAMILIAR
                            drNuevo.Item("ASIGNACION_FAMILIAR") = drOrigen.Item("suma_monto")

                        Case TIPO_CONCEPTOS.RETENCION
                            drNuevo.Item("RETENCION") = drOrigen.Item("suma_monto")

                        Case TIPO_CONCEPTOS.CONTRIBUCION
                            drNuevo.Item("CONTRIBUCION") = drOrigen.Item("suma_monto")

                        Case TIPO_CONCEPTOS.PROVISION_SAC
                            drNuevo.Item("PROVISION_SAC") = drOrigen.Item("suma_monto")
                    End Select

                    dsReporte.TOTALES_GENERALES.Rows.Add(drNuevo)
                Next

                ' Writes each cell by looking up the column name, so the row order is that of the
                ' query result. For example, with f = 9 and 3 rows, the data goes to rows 10 to
                ' 12.
                For i As Integer = 0 To dsReporte.TOTALES_GENERALES.Rows.Count - 1
                    For h As Integer = 0 To dsReporte.TOTALES_GENERALES.Columns.Count - 1
                        hojaActiva.Cells(f + 1 + i, h + 1) = dsReporte.TOTALES_GENERALES.Rows(i).Item(dsReporte.TOTALES_GENERALES.Columns(h).ColumnName)
                    Next
                Next

                For i As Integer = 0 To dsReporte.TOTALES_GENERALES.Columns.Count - 1
                    If dsReporte.TOTALES_GENERALES.Columns(i).DataType = GetType(Decimal) Then
                        ' Only Decimal columns get the two-decimal thousands format, applied to
                        ' data rows f + 1 through f + row count.
                        hojaActiva.Range(hojaActiva.Cells(f + 1, i + 1), hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, i + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next

                For i As Integer = 0 To dsReporte.TOTALES_GENERALES.Columns.Count - 1
                    If dsReporte.TOTALES_GENERALES.Columns(i).DataType = GetType(Decimal) Then
                        ' Right alignment starts at row f, so the headers of numeric columns line
                        ' up with their figures.
                        hojaActiva.Range(hojaActiva.Cells(f, i + 1), hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, i + 1)).HorizontalAlignment = XlHAlign.xlHAlignRight
                    End If
                Next

                ' Draws the closing line under the last data row, f + row count. With no rows this
                ' is the header row f itself.
                With hojaActiva.Range(hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, 1), hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, dsReporte.TOTALES_GENERALES.Columns.Count)).Borders(XlBordersIndex.xlEdgeBottom)
                    .LineStyle = XlLineStyle.xlContinuous
                    .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                End With

                ' Autofits from the header row down across every column of the sheet, so the long
                ' title lines above row f do not set the widths.
                hojaActiva.Range(hojaActiva.Cells(f, 1), hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, hojaActiva.Columns.Count)).Columns.AutoFit()
            Next

            '//Consultar Total
            If libroActivo.Worksheets.Count >= lvCategorias.CheckedItems.Count + 1 Then
                hojaActiva = libroActivo.Worksheets(lvCategorias.CheckedItems.Count + 1)
            Else

                hojaActiva = libroActivo.Worksheets.Add(,
                                                        libroActivo.Worksheets(lvCategorias.CheckedItems.Count),
                                                        ,
                                                        )
            End If
            ' A fixed name, so a category whose code is also "TOTAL GENERAL" would collide with
            ' it.
            hojaActiva.Name = "TOTAL GENERAL"

            hojaActiva.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            hojaActiva.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            hojaActiva.Cells(3, 1) = "CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            hojaActiva.Cells(5, 1) = "TOTALES GENERALES"
            hojaActiva.Range(hojaActiva.Cells(5, 1), hojaActiva.Cells(5, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle

            ' Unlike the category sheets, this one has no "AGRUPADO POR CATEGORIA" or category
            ' line, and the period line is not underlined.
            hojaActiva.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            ' The header row moves up to 8 because row 8 is not used for a category here.
            f = 8
            For i As Integer = 0 To dsReporte.TOTALES_GENERALES.Columns.Count - 1
                hojaActiva.Cells(f, i + 1) = dsReporte.TOTALES_GENERALES.Columns(i).ColumnName
            Next

            With hojaActiva.Range(hojaActiva.Cells(f, 1), hojaActiva.Cells(f, dsReporte.TOTALES_GENERALES.Columns.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                With .Borders(XlBordersIndex.xlEdgeTop)
                    .LineStyle = XlLineStyle.xlContinuous
                    .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(XlBordersIndex.xlEdgeBottom)
                    .LineStyle = XlLineStyle.xlContinuous
                    .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                End With
            End With


            ' The category filter is built only when some items are left unchecked. With every
            ' item checked, the query has no category condition at all.
            Dim orden_categoria_concepto1 As String = ""
            Dim lstCategorias As New List(Of String)
            If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
                orden_categoria_concepto1 = "("
                For Each lviCategoria As System.Windows.Forms.ListViewItem In lvCategorias.CheckedItems
                    ' Each checked code gets its own numbered placeholder, taken from the list
                    ' count before the Add, so @CATEGORIA0 pairs with lstCategorias(0) and so on.
                    orden_categoria_concepto1 &= "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA" & lstCategorias.Count & " OR "
                    lstCategorias.Add(lviCategoria.SubItems(1).Text)
                Next

                ' Removes the trailing " OR " (4 characters). Two categories give
                ' "(…CODIGO_CATEGORIA = @CATEGORIA0 OR …CODIGO_CATEGORIA = @CATEGORIA1)".
                orden_categoria_concepto1 = Microsoft.VisualBasic.Left(orden_categoria_concepto1, orden_categoria_concepto1.Length - 4)
                orden_categoria_concepto1 &= ")"
            End If

            Dim cadena_sql As String = ""
            If orden_categoria_concepto1 <> "" Then
                ' The same aggregate as the per-category query, but restricted to the OR list.
                ' Since one list of concepts covers several categories, the sums here add up
                ' across all the checked categories.
                cadena_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND (" & orden_categoria_concepto1 & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                ' Used when every category is checked: the filter is only CUIT, period and type <=
                ' 9.
                cadena_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If
            ' Clears the last category's rows from the shared table before loading the combined
            ' totals.
            dtDatosEmpleadorExportarExcel.Rows.Clear()
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Using da As New SqlClient.SqlDataAdapter(cadena_sql, cn)
                    ' Adds one parameter per placeholder. When the filter was skipped the list is
                    ' empty, so nothing is bound.
                    For c As Integer = 0 To lstCategorias.Count - 1
                        da.SelectCommand.Parameters.AddWithValue("@CATEGORIA" & c, lstCategorias(c))
                    Next
                    da.Fill(dtDatosEmpleadorExportarExcel)
                End Using
            End Using


            ' The same reshaping as the per-category loop above. Any change to the type-to-column
            ' mapping or to ORDEN must be made in both places.
            dsReporte.TOTALES_GENERALES.Rows.Clear()
            For Each drOrigen As DataRow In dtDatosEmpleadorExportarExcel.Rows
                Dim drNuevo As DataRow
                drNuevo = dsReporte.TOTALES_GENERALES.NewRow

                drNuevo.Item("CODIGO") = drOrigen.Item("codigo")
                drNuevo.Item("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(drOrigen.Item("codigo")))
                drNuevo.Item("CANTIDAD") = drOrigen.Item("suma_cantidad")
                drNuevo.Item("REMUNERATIVO") = 0
                drNuevo.Item("SAC") = 0
                drNuevo.Item("NO_REMUNERATIVO") = 0
                drNuevo.Item("ASIGNACION_FAMILIAR") = 0
                drNuevo.Item("RETENCION") = 0
                drNuevo.Item("CONTRIBUCION") = 0
                drNuevo.Item("PROVISION_SAC") = 0

                drNuevo.Item("ORDEN") = 10000000 * CInt(drOrigen.Item("tipo")) + CLng(drOrigen.Item("codigo"))

                Select Case CType(drOrigen.Item("tipo"), TIPO_CONCEPTOS)

                    Case TIPO_CONCEPTOS.REMUNERATIVO
                        drNuevo.Item("REMUNERATIVO") = drOrigen.Item("suma_monto")

                    Case TIPO_CONCEPTOS.DESCUENTOS
                        drNuevo.Item("REMUNERATIVO") = -CDec(drOrigen.Item("suma_monto"))

                    Case TIPO_CONCEPTOS.SAC
                        drNuevo.Item("SAC") = drOrigen.Item("suma_monto")

                    Case TIPO_CONCEPTOS.NO_REMUNERATIVO_MONTO_FIJO
                        drNuevo.Item("NO_REMUNERATIVO") = drOrigen.Item("suma_monto")

                    Case TIPO_CONCEPTOS.NO_REMUNERATIVO
                        drNuevo.Item("NO_REMUNERATIVO") = drOrigen.Item("suma_monto")

                    Case TIPO_CONCEPTOS.ASIGNACION_FAMILIAR
                        drNuevo.Item("ASIGNACION_FAMILIAR") = drOrigen.Item("suma_monto")

                    Case TIPO_CONCEPTOS.RETENCION
                        drNuevo.Item("RETENCION") = drOrigen.Item("suma_monto")

                    Case TIPO_CONCEPTOS.CONTRIBUCION
                        drNuevo.Item("CONTRIBUCION") = drOrigen.Item("suma_monto")

                    Case TIPO_CONCEPTOS.PROVISION_SAC
                        drNuevo.Item("PROVISION_SAC") = drOrigen.Item("suma_monto")
                End Select

                dsReporte.TOTALES_GENERALES.Rows.Add(drNuevo)
            Next


            ' Data starts at row 9 here, because f is 8.
            For i As Integer = 0 To dsReporte.TOTALES_GENERALES.Rows.Count - 1
                For h As Integer = 0 To dsReporte.TOTALES_GENERALES.Columns.Count - 1
                    hojaActiva.Cells(f + 1 + i, h + 1) = dsReporte.TOTALES_GENERALES.Rows(i).Item(dsReporte.TOTALES_GENERALES.Columns(h).ColumnName)
                Next
            Next

            For i As Integer = 0 To dsReporte.TOTALES_GENERALES.Columns.Count - 1
                If dsReporte.TOTALES_GENERALES.Columns(i).DataType = GetType(Decimal) Then
                    hojaActiva.Range(hojaActiva.Cells(f + 1, i + 1), hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, i + 1)).NumberFormat = "###,###,##0.00"
                End If
            Next

            For i As Integer = 0 To dsReporte.TOTALES_GENERALES.Columns.Count - 1
                If dsReporte.TOTALES_GENERALES.Columns(i).DataType = GetType(Decimal) Then
                    hojaActiva.Range(hojaActiva.Cells(f, i + 1), hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, i + 1)).HorizontalAlignment = XlHAlign.xlHAlignRight
                End If
            Next


            With hojaActiva.Range(hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, 1), hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, dsReporte.TOTALES_GENERALES.Columns.Count)).Borders(XlBordersIndex.xlEdgeBottom)
                .LineStyle = XlLineStyle.xlContinuous
                .ColorIndex = XlColorIndex.xlColorIndexAutomatic
            End With


            hojaActiva.Range(hojaActiva.Cells(f, 1), hojaActiva.Cells(f + dsReporte.TOTALES_GENERALES.Rows.Count, hojaActiva.Columns.Count)).Columns.AutoFit()

            ' The cursor is reset before the save, so any error message from SaveAs appears with
            ' the normal cursor.
            Me.Cursor = Cursors.Default

            ' The inner Try catches only save failures, such as a locked file or a bad path, and
            ' turns them into a message plus a False flag. An exception earlier in the export
            ' skips this, runs the Finally, and leaves the Sub.
            Try
                libroActivo.SaveAs(strComentario)
                booExportar_excel = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                booExportar_excel = False
            End Try
            Finally
                ' Close(False) discards unsaved changes. After a successful SaveAs the file is
                ' already on disk, and after a failed one nothing is kept.
                If libroActivo IsNot Nothing Then libroActivo.Close(False)
                ' Quitting and dropping the reference ends the Excel session started at the top,
                ' on both the success path and the error path.
                appExcel.Quit()
                appExcel = Nothing
            End Try

            ' This message is shown only when the save succeeded.
            If booExportar_excel Then MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The file is opened only after a successful save, by passing its saved path to
            ' Process.Start.
            If booExportar_excel Then


                Process.Start(strComentario)

            End If
        End If
    End Sub


End Class
