' Exports liquidation concept totals for the period typed in txtPeriodo to an Excel workbook, with
' one sheet for each checked row of lvPlanillas and a final "TOTAL GENERAL" sheet. For each sheet
' a grouped SQL query sums quantity and amount per concept code and type. The results are mapped
' into the typed TOTALES_GENERALES table, and each amount goes to the column its type selects.
' That table is then written to the sheet cell by cell, below a fixed block of heading rows. The
' same dt_Resultado and dataset_datos are reused for every sheet and cleared before each fill.
' Excel is closed and quit on both the success and the failure path.
Imports GALTEMEX
Imports MELRILIA_SJ_LIQUIDACION
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Environment
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits Form

    ''' <summary>
    ''' Runs the whole export: the selection guard, the save dialog, Excel automation, the
    ''' per-planilla loop, the overall sheet, then the save and cleanup. On a failure during
    ''' building, the workbook is discarded and the exception goes to the caller. A failure during
    ''' saving is only shown in a message box.
    ''' </summary>
    Private Sub Exportar_excel_planilla()

        ' Nothing is checked, so the user is warned and the method returns before any dialog opens
        ' or Excel starts.
        If lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Receives the raw grouped query results for one sheet at a time. SqlDataAdapter.Fill adds
        ' rows to what is already in the table, so it is cleared before every fill.
        Dim dt_Resultado As New DataTable
        ' The typed TOTALES_GENERALES table defines the sheet layout. Its column order becomes the
        ' Excel column order, and its column names become the header captions.
        Dim dataset_datos As New DataSetSJ_Listados_movimientos_totales_generales
        ' Starts True; only the catch around SaveAs sets it to False, and that value decides
        ' whether the file is announced and opened.
        Dim exportacion_realizada_ok As Boolean = True
        Dim CCAA As String = ""

        ' Builds the suggested file name from the period parts. The year is padded to four digits
        ' and the month to two, so a month of 3 becomes "03"; the liquidation number is appended
        ' unpadded.
        CCAA = "TOTALES GENERALES AGRUPADO POR PLANILLA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & CStr(GetLiquidacionPeriodo(txtPeriodo.Text))

        'Estableciendo media información
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        ' CCAA holds only a file name here; after the dialog it holds the full chosen path.
        SaveDlg.FileName = CCAA
        ' Personal is the user's Documents folder.
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)


        ' Any dialog result other than Cancel continues; Cancel ends the method without starting
        ' Excel.
        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then

            ' The full path is kept for SaveAs and for opening the file afterwards.
            CCAA = SaveDlg.FileName
            Cursor = Cursors.WaitCursor

            ' Starts an Excel instance through COM automation. Both exit paths below call Quit, so
            ' the instance does not stay running after the export.
            Dim oExcel As New Excel.Application
            Dim oBook As Excel.Workbook
            Dim oSheet As Excel.Worksheet
            ' A new workbook starts with however many sheets Excel is set to create, which is why
            ' the code checks the sheet count before adding sheets.
            oBook = oExcel.Workbooks.Add

            ' Any exception while building the sheets closes the workbook unsaved, quits Excel,
            ' restores the cursor and is rethrown.
            Try

            ' Row of the data table's header on the current sheet: 11 on planilla sheets and 8 on
            ' the total sheet. Data rows start on the row below it.
            Dim indice_fila_origen_en_excel As Integer

            ' i_planilla is zero-based, while Excel's sheet collection is 1-based, hence the +1
            ' for sheet positions and names.
            For i_planilla = CInt(0) To CInt(lvPlanillas.CheckedItems.Count - 1)

                Dim oItme_planilla As ListViewItem = lvPlanillas.CheckedItems.Item(i_planilla)

                ' Default sheets are reused before new ones are added. With one default sheet and
                ' three checked rows, the first row uses sheet 1, the second is added after sheet
                ' 1 and the third after sheet 2.
                If oBook.Worksheets.Count >= (i_planilla + 1) Then
                    oSheet = DirectCast(oBook.Worksheets.Item(i_planilla + 1), Excel.Worksheet)
                Else
                    oSheet = oBook.Worksheets.Add(After:=oBook.Worksheets.Item(i_planilla))
                End If

                ' Sheets are named by position ("1", "2", ...). Excel rejects duplicate sheet
                ' names, and these can't clash with "TOTAL GENERAL".
                oSheet.Name = CStr(i_planilla + 1)

                ' Rows 1 to 3 hold the company name, address and CUIT, looked up through
                ' oTABLA_CUIT with REGISTRO_CUIT.
                oSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                oSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                oSheet.Cells(3, 1) = "CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                oSheet.Cells(5, 1) = "TOTALES GENERALES"
                oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                oSheet.Cells(6, 1) = "AGRUPADO POR PLANILLA"
                oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' The period heading combines the raw period text with the description and
                ' GRUPO_LEGAJOS values from oSJ_LIQUIDACIONES for the same year, month and
                ' liquidation.
                oSheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' SubItems(1) is the area code and SubItems(3) is the planilla number.
                ' The queries read the same positions, so the list's column order must stay as it
                ' is.
                oSheet.Cells(8, 1) = "AREA: " & oItme_planilla.SubItems(1).Text & " - " & oSJ_TABLA_AREAS.SELECT_DESCRIPCION(oItme_planilla.SubItems(1).Text)
                oSheet.Range(oSheet.Cells(8, 1), oSheet.Cells(8, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                oSheet.Cells(10, 1) = "PLANILLA: " & oItme_planilla.SubItems(3).Text
                oSheet.Range(oSheet.Cells(10, 1), oSheet.Cells(10, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                dataset_datos.TOTALES_GENERALES.Rows.Clear()

                For Each row_origen As DataRow In dt_Resultado.Rows
                    Dim row_destino As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow = dataset_datos.TOTALES_GENERALES.NewTOTALES_GENERALESRow
                    row_destino.Item("CODIGO") = row_origen.Item("codigo")
                    row_destino.Item("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(row_origen.Item("codigo")))
                    row_destino.Item("CANTIDAD") = row_origen.Item("suma_cantidad")

                    row_destino.Item("REMUNERATIVO") = 0
                    row_destino.Item("SAC") = 0
                    row_destino.Item("NO_REMUNERATIVO") = 0
                    row_destino.Item("ASIGNACION_FAMILIAR") = 0
                    row_destino.Item("RETENCION") = 0
                    row_destino.Item("CONTRIBUCION") = 0
                    row_destino.Item("PROVISION_SAC") = 0

                    row_destino.Item("ORDEN") = 10000000 * CInt(row_origen.Item("tipo")) + CLng(row_origen.Item("codigo"))

                    Select Case CType(row_origen.Item("tipo"), UShort)
                        Case 1
                            row_destino.Item("REMUNERATIVO") = row_origen.Item("suma_monto")
                        Case 2
                            row_destino.Item("REMUNERATIVO") = -CType(row_origen.Item("suma_monto"), Decimal)
                        Case 3
                            row_destino.Item("SAC") = row_origen.Item("suma_monto")
                        Case 4
                            row_destino.Item("NO_REMUNERATIVO") = row_origen.Item("suma_monto")
                        Case 5
                            row_destino.Item("NO_REMUNERATIVO") = row_origen.Item("suma_monto")
                        Case 6
                            row_destino.Item("ASIGNACION_FAMILIAR") = row_origen.Item("suma_monto")
                        Case 7
                            row_destino.Item("RETENCION") = row_origen.Item("suma_monto")
                        Case 8
                            row_destino.Item("CONTRIBUCION") = row_origen.Item("suma_monto")
                        Case 9
                            row_destino.Item("PROVISION_SAC") = row_origen.Item("suma_monto")
                    End Select

                    dataset_datos.TOTALES_GENERALES.Rows.Add(row_destino)

                Next

                ' Rows 1 to 10 carry the headings, so the column captions go on row 11 and the
                ' first data row is row 12.
                indice_fila_origen_en_excel = 11

                ' Captions are the table's column names, so renaming or reordering dataset columns
                ' changes the sheet headers directly.
                For i_columna = 0 To dataset_datos.TOTALES_GENERALES.Columns.Count - 1
                    oSheet.Cells(indice_fila_origen_en_excel, i_columna + 1) = dataset_datos.TOTALES_GENERALES.Columns(i_columna).ColumnName
                Next

                ' Spans column 1 through the last dataset column on the header row; its top and
                ' bottom borders frame the captions.
                Dim range_rows_total As Excel.Range = oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel, 1), oSheet.Cells(indice_fila_origen_en_excel, dataset_datos.TOTALES_GENERALES.Columns.Count))
                range_rows_total.VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                Dim border_rows_total_top As Excel.Border = range_rows_total.Borders(Excel.XlBordersIndex.xlEdgeTop)
                border_rows_total_top.LineStyle = Excel.XlLineStyle.xlContinuous
                border_rows_total_top.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                Dim border_rows_total_bottom As Excel.Border = range_rows_total.Borders(Excel.XlBordersIndex.xlEdgeBottom)
                border_rows_total_bottom.LineStyle = Excel.XlLineStyle.xlContinuous
                border_rows_total_bottom.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

                ' Clearing here ensures the fill below holds only this planilla's rows.
                dt_Resultado.Rows.Clear()

                ' A connection is opened for each planilla and disposed by Using when its query
                ' finishes.
                Using sql_conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                    sql_conexion.Open()

                    ' Joins each concept to its receipt on CUIT, year, month, liquidation and
                    ' legajo, so the receipt's CODIGO_AREA and NUMERO_PLANILLA can filter it.
                    ' Grouping by CODIGO and TIPO gives one row per code and type pair. TIPO <= 9
                    ' keeps the result to the types the Select Case below maps. The lowercase
                    ' names read later ("codigo", "suma_monto") still resolve, because DataTable
                    ' column lookup by name falls back to a case-insensitive match.
                    Dim sql_Comando_Consulta As String = "SELECT " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                         "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                        "WHERE " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @liquidacion " &
                        "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @codigo_area " &
                        "AND SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @numero_planilla " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                         "GROUP BY " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

                    Using sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS As New SqlDataAdapter(sql_Comando_Consulta, sql_conexion)
                        ' Year, month and liquidation are sent as strings built with CStr, taken
                        ' from the same period parsing used for the headings.
                        sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@registro_cuit", CStr(REGISTRO_CUIT))
                        sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@anio", CStr(GetAnioPeriodo(txtPeriodo.Text)))
                        sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@mes", CStr(GetMesPeriodo(txtPeriodo.Text)))
                        sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@liquidacion", CStr(GetLiquidacionPeriodo(txtPeriodo.Text)))
                        ' This query filters on the area code and the planilla number of this row.
                        sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@codigo_area", oItme_planilla.SubItems(1).Text)
                        ' CInt on the planilla text throws if the cell is not numeric. The outer
                        ' catch then closes Excel and rethrows.
                        sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@numero_planilla", CInt(oItme_planilla.SubItems(3).Text))
                        sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.Fill(dt_Resultado)
                    End Using

                End Using

                ' Emptied before mapping, so the sheet shows only rows built from this planilla's
                ' query.
                dataset_datos.TOTALES_GENERALES.Rows.Clear()


                ' Each grouped result row becomes one sheet row. The concept description is looked
                ' up separately for each row through oSJ_TABLA_CONCEPTOS.
                For Each row_origen As DataRow In dt_Resultado.Rows

                    Dim row_destino As DataRow = dataset_datos.TOTALES_GENERALES.NewRow

                    row_destino.Item("CODIGO") = row_origen.Item("codigo")
                    row_destino.Item("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(row_origen.Item("codigo")))
                    row_destino.Item("CANTIDAD") = row_origen.Item("suma_cantidad")

                    ' Every amount column is set to zero first, so exactly one column carries the
                    ' amount. The others show 0 rather than an empty cell.
                    row_destino.Item("REMUNERATIVO") = 0
                    row_destino.Item("SAC") = 0
                    row_destino.Item("NO_REMUNERATIVO") = 0
                    row_destino.Item("ASIGNACION_FAMILIAR") = 0
                    row_destino.Item("RETENCION") = 0
                    row_destino.Item("CONTRIBUCION") = 0
                    row_destino.Item("PROVISION_SAC") = 0

                    ' Sort key of type times 10,000,000 plus code: type 7 with code 125 gives
                    ' 70000125. It orders by type and then by code while codes stay below
                    ' 10,000,000, and 9 × 10,000,000 still fits in an Integer.
                    row_destino.Item("ORDEN") = 10000000 * CInt(row_origen.Item("tipo")) + CLng(row_origen.Item("codigo"))

                    ' Type picks the column: 1 goes to REMUNERATIVO; 2 also goes to REMUNERATIVO
                    ' but negated (1500.00 becomes -1500.00); 4 and 5 both go to NO_REMUNERATIVO;
                    ' 3, 6, 7, 8 and 9 each have their own column. Any other type keeps all
                    ' amounts at zero.
                    Select Case CType(row_origen.Item("tipo"), UShort)
                        Case 1
                            row_destino.Item("REMUNERATIVO") = row_origen.Item("suma_monto")
                        Case 2
                            row_destino.Item("REMUNERATIVO") = -CType(row_origen.Item("suma_monto"), Decimal)
                        Case 3
                            row_destino.Item("SAC") = row_origen.Item("suma_monto")
                        Case 4
                            row_destino.Item("NO_REMUNERATIVO") = row_origen.Item("suma_monto")
                        Case 5
                            row_destino.Item("NO_REMUNERATIVO") = row_origen.Item("suma_monto")
                        Case 6
                            row_destino.Item("ASIGNACION_FAMILIAR") = row_origen.Item("suma_monto")
                        Case 7
                            row_destino.Item("RETENCION") = row_origen.Item("suma_monto")
                        Case 8
                            row_destino.Item("CONTRIBUCION") = row_origen.Item("suma_monto")
                        Case 9
                            row_destino.Item("PROVISION_SAC") = row_origen.Item("suma_monto")
                    End Select

                    dataset_datos.TOTALES_GENERALES.Rows.Add(row_destino)

                Next

                ' Writes one COM call per cell, so the cost grows with rows times columns. Dataset
                ' row 0 lands on the row after the header, which is Excel row 12 here.
                For indice_fila_dataset_origen = 0 To dataset_datos.TOTALES_GENERALES.Rows.Count - 1
                    For indice_columna_dataset_orienge = 0 To dataset_datos.TOTALES_GENERALES.Columns.Count - 1
                        oSheet.Cells(indice_fila_origen_en_excel + 1 + indice_fila_dataset_origen, indice_columna_dataset_orienge + 1) = dataset_datos.TOTALES_GENERALES.Rows(indice_fila_dataset_origen)(dataset_datos.TOTALES_GENERALES.Columns(indice_columna_dataset_orienge).ColumnName)
                    Next
                Next

                For indice_columna_dataset_orienge = 0 To dataset_datos.TOTALES_GENERALES.Columns.Count - 1
                    ' Only Decimal columns get the thousands-separated, two-decimal format, from
                    ' the first data row to the last one (header row plus row count).
                    If dataset_datos.TOTALES_GENERALES.Columns(indice_columna_dataset_orienge).DataType Is GetType(Decimal) Then
                        oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel + 1, indice_columna_dataset_orienge + 1), oSheet.Cells((indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count), indice_columna_dataset_orienge + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next

                For indice_columna_dataset_orienge = 0 To dataset_datos.TOTALES_GENERALES.Columns.Count - 1
                    If dataset_datos.TOTALES_GENERALES.Columns(indice_columna_dataset_orienge).DataType Is GetType(Decimal) Then
                        ' Right alignment starts at the header row, so the captions of amount
                        ' columns line up with their figures.
                        oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel, indice_columna_dataset_orienge + 1), oSheet.Cells((indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count), indice_columna_dataset_orienge + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    End If
                Next


                ' Bottom border under the last data row at header row plus row count. With no
                ' rows, that is the header row itself.
                Dim range_rows_bottom As Excel.Range = oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count, 1), oSheet.Cells((indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count), dataset_datos.TOTALES_GENERALES.Columns.Count))
                Dim border_rows_bottom As Excel.Border = range_rows_bottom.Borders(Excel.XlBordersIndex.xlEdgeBottom)
                border_rows_bottom.LineStyle = Excel.XlLineStyle.xlContinuous
                border_rows_bottom.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

                ' AutoFit covers only the table rows, from the header down. The long heading texts
                ' in rows 1 to 10 therefore don't widen column A.
                oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel, 1), oSheet.Cells(indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

            Next

            ' The overall sheet goes right after the planilla sheets, at position checked count +
            ' 1, reusing a default sheet if one is still free.
            If oBook.Worksheets.Count >= (lvPlanillas.CheckedItems.Count + 1) Then
                oSheet = DirectCast(oBook.Worksheets.Item(lvPlanillas.CheckedItems.Count + 1), Excel.Worksheet)
            Else
                oSheet = oBook.Worksheets.Add(After:=oBook.Worksheets.Item(lvPlanillas.CheckedItems.Count))
            End If

            oSheet.Name = "TOTAL GENERAL"

            oSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            oSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            oSheet.Cells(3, 1) = "CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            oSheet.Cells(5, 1) = "TOTALES GENERALES"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' This sheet has no subtitle, area or planilla rows, so its table header sits higher,
            ' at row 8.
            oSheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            Dim texto_criterio_lista_planillas As String = ""

            ' A filter is built only when some, but not all, rows are checked. With every row
            ' checked, the total covers all receipts of the period.
            If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
                texto_criterio_lista_planillas = "("

                Dim indice_parametro_planilla As Integer = 0

                For Each someField As ListViewItem In lvPlanillas.CheckedItems
                    ' Each checked row adds "area AND partition" followed by " OR ". SQL evaluates
                    ' AND before OR, so each pair stays together. The numeric suffix matches the
                    ' parameter index added later in the same CheckedItems order.
                    texto_criterio_lista_planillas = texto_criterio_lista_planillas & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @codigo_area" & CStr(indice_parametro_planilla) & " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = @codigo_particion" & CStr(indice_parametro_planilla) & " OR "
                    indice_parametro_planilla += 1
                Next

                ' Drops the trailing " OR " (four characters) and closes the parenthesis. Two rows
                ' give "(...AREA = @codigo_area0 AND ... = @codigo_particion0 OR ...AREA =
                ' @codigo_area1 AND ... = @codigo_particion1)".
                texto_criterio_lista_planillas = Microsoft.VisualBasic.Left(texto_criterio_lista_planillas, texto_criterio_lista_planillas.Length - 4) & ")"
            End If

            Dim sql_Comando_Consulta_total As String = ""

            ' The two query variants differ only in the extra planilla criteria; both group by
            ' code and type and keep TIPO <= 9.
            If texto_criterio_lista_planillas <> "" Then
                sql_Comando_Consulta_total = "SELECT " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                 "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                "WHERE " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit " &
                  "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio " &
                 "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes " &
                 "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @liquidacion " &
                 "AND (" & texto_criterio_lista_planillas & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                "GROUP BY " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                sql_Comando_Consulta_total = "SELECT " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                 "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                "WHERE " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio " &
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @liquidacion AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                "GROUP BY " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If

            ' Cleared so the last planilla's results don't mix into the overall totals.
            dt_Resultado.Rows.Clear()

            Using sql_conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                sql_conexion.Open()

                Using sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS As New SqlDataAdapter(sql_Comando_Consulta_total, sql_conexion)
                    sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@registro_cuit", CStr(REGISTRO_CUIT))
                    sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@anio", CStr(GetAnioPeriodo(txtPeriodo.Text)))
                    sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@mes", CStr(GetMesPeriodo(txtPeriodo.Text)))
                    sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@liquidacion", CStr(GetLiquidacionPeriodo(txtPeriodo.Text)))
                    ' Parameters are added only when the criteria text exists. The loop walks
                    ' CheckedItems in the same order as the text builder, so each @codigo_areaN
                    ' and @codigo_particionN pair lines up with its clause. The partition value
                    ' comes from the same SubItems(3) text shown as the planilla number.
                    If texto_criterio_lista_planillas <> "" Then
                        For indice_parametro = 0 To lvPlanillas.CheckedItems.Count - 1
                            sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@codigo_area" & CStr(indice_parametro), lvPlanillas.CheckedItems.Item(indice_parametro).SubItems(1).Text)
                            sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.SelectCommand.Parameters.AddWithValue("@codigo_particion" & CStr(indice_parametro), lvPlanillas.CheckedItems.Item(indice_parametro).SubItems(3).Text)
                        Next
                    End If
                    sql_SQLDataAdapter_LIQUIDACIONES_RECIBOS_CONCEPTOS.Fill(dt_Resultado)
                End Using

            End Using

            dataset_datos.TOTALES_GENERALES.Rows.Clear()

            ' Same mapping as on the planilla sheets: zeroed amounts, the ORDEN key and a
            ' type-driven column choice, now over the overall result.
            For Each row_origen As DataRow In dt_Resultado.Rows

                Dim row_destino As DataRow = dataset_datos.TOTALES_GENERALES.NewRow

                row_destino.Item("CODIGO") = row_origen.Item("codigo")
                row_destino.Item("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(row_origen.Item("codigo")))
                row_destino.Item("CANTIDAD") = row_origen.Item("suma_cantidad")

                row_destino.Item("REMUNERATIVO") = 0
                row_destino.Item("SAC") = 0
                row_destino.Item("NO_REMUNERATIVO") = 0
                row_destino.Item("ASIGNACION_FAMILIAR") = 0
                row_destino.Item("RETENCION") = 0
                row_destino.Item("CONTRIBUCION") = 0
                row_destino.Item("PROVISION_SAC") = 0

                row_destino.Item("ORDEN") = 10000000 * CInt(row_origen.Item("tipo")) + CLng(row_origen.Item("codigo"))

                Select Case CType(row_origen.Item("tipo"), UShort)
                    Case 1
                        row_destino.Item("REMUNERATIVO") = row_origen.Item("suma_monto")
                    Case 2
                        row_destino.Item("REMUNERATIVO") = -CType(row_origen.Item("suma_monto"), Decimal)
                    Case 3
                        row_destino.Item("SAC") = row_origen.Item("suma_monto")
                    Case 4
                        row_destino.Item("NO_REMUNERATIVO") = row_origen.Item("suma_monto")
                    Case 5
                        row_destino.Item("NO_REMUNERATIVO") = row_origen.Item("suma_monto")
                    Case 6
                        row_destino.Item("ASIGNACION_FAMILIAR") = row_origen.Item("suma_monto")
                    Case 7
                        row_destino.Item("RETENCION") = row_origen.Item("suma_monto")
                    Case 8
                        row_destino.Item("CONTRIBUCION") = row_origen.Item("suma_monto")
                    Case 9
                        row_destino.Item("PROVISION_SAC") = row_origen.Item("suma_monto")
                End Select

                dataset_datos.TOTALES_GENERALES.Rows.Add(row_destino)

            Next

            ' Captions go on row 8, so data starts at row 9 on this sheet.
            indice_fila_origen_en_excel = 8

            For i_columna = 0 To dataset_datos.TOTALES_GENERALES.Columns.Count - 1
                oSheet.Cells(indice_fila_origen_en_excel, i_columna + 1) = dataset_datos.TOTALES_GENERALES.Columns(i_columna).ColumnName
            Next


            Dim range_rows_total_general As Excel.Range = oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel, 1), oSheet.Cells(indice_fila_origen_en_excel, dataset_datos.TOTALES_GENERALES.Columns.Count))
            range_rows_total_general.VerticalAlignment = Excel.XlVAlign.xlVAlignTop
            Dim border_rows_total_general_top As Excel.Border = range_rows_total_general.Borders(Excel.XlBordersIndex.xlEdgeTop)
            border_rows_total_general_top.LineStyle = Excel.XlLineStyle.xlContinuous
            border_rows_total_general_top.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            Dim border_rows_total_general_bottom As Excel.Border = range_rows_total_general.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            border_rows_total_general_bottom.LineStyle = Excel.XlLineStyle.xlContinuous
            border_rows_total_general_bottom.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            For indice_fila_dataset_origen = 0 To dataset_datos.TOTALES_GENERALES.Rows.Count - 1
                For indice_columna_dataset_orienge = 0 To dataset_datos.TOTALES_GENERALES.Columns.Count - 1
                    oSheet.Cells(indice_fila_origen_en_excel + 1 + indice_fila_dataset_origen, indice_columna_dataset_orienge + 1) = dataset_datos.TOTALES_GENERALES.Rows(indice_fila_dataset_origen)(dataset_datos.TOTALES_GENERALES.Columns(indice_columna_dataset_orienge).ColumnName)
                Next
            Next

            ' Decimal columns get the same number format as on the planilla sheets, from row 9 to
            ' the last data row.
            For indice_columna_dataset_orienge = 0 To dataset_datos.TOTALES_GENERALES.Columns.Count - 1
                If dataset_datos.TOTALES_GENERALES.Columns(indice_columna_dataset_orienge).DataType Is GetType(Decimal) Then
                    oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel + 1, indice_columna_dataset_orienge + 1), oSheet.Cells((indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count), indice_columna_dataset_orienge + 1)).NumberFormat = "###,###,##0.00"
                End If
            Next

            For indice_columna_dataset_orienge = 0 To dataset_datos.TOTALES_GENERALES.Columns.Count - 1
                If dataset_datos.TOTALES_GENERALES.Columns(indice_columna_dataset_orienge).DataType Is GetType(Decimal) Then
                    oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel, indice_columna_dataset_orienge + 1), oSheet.Cells((indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count), indice_columna_dataset_orienge + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next


            ' Closes the table with a bottom border on its last row, as on the planilla sheets.
            Dim range_rows_total_general_final As Excel.Range = oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count, 1), oSheet.Cells((indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count), dataset_datos.TOTALES_GENERALES.Columns.Count))
            Dim border_rows_total_general_final As Excel.Border = range_rows_total_general_final.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            border_rows_total_general_final.LineStyle = Excel.XlLineStyle.xlContinuous
            border_rows_total_general_final.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            oSheet.Range(oSheet.Cells(indice_fila_origen_en_excel, 1), oSheet.Cells(indice_fila_origen_en_excel + dataset_datos.TOTALES_GENERALES.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

            ' The cursor is restored before saving, so a SaveAs error message appears with the
            ' normal cursor.
            Cursor = Cursors.Default

            ' A save failure is reported and recorded but not rethrown, so the normal cleanup
            ' below still closes the workbook and quits Excel.
            Try
                oBook.SaveAs(CCAA)
                exportacion_realizada_ok = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                exportacion_realizada_ok = False
            End Try

            Catch ex_exportacion As Exception
                Cursor = Cursors.Default
                oBook.Close(False)
                oExcel.Quit()
                oExcel = Nothing
                Throw
            End Try

            ' Normal-path cleanup runs whether or not SaveAs succeeded.
            oBook.Close()
            oExcel.Quit()
            oExcel = Nothing

            ' The completion message and opening the file both depend on the save having
            ' succeeded; after a failed save, nothing is opened.
            If exportacion_realizada_ok Then MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If exportacion_realizada_ok = True Then
                ' Opens the saved workbook by its full path.
                Process.Start(CCAA)
            End If

        End If


    End Sub


End Class
