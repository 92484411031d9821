' Builds an Excel workbook of concept totals for the period typed in txtPeriodo: one worksheet for
' each checked row of lvPlanillas, then a final "TOTAL GENERAL" sheet that combines all checked
' rows. For each sheet it runs a grouped SQL Server query over SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS
' and spreads each (CODIGO, TIPO) sum into one amount column of dtsuma according to TIPO. It then
' writes the rows in ORDEN order, using the column layout held in dtColumnasXLSX (caption, field,
' number format, alignment). dtdata and dtsuma are shared by every sheet, so both are cleared
' before each fill. Excel is driven through Office interop and is closed and quit in the Finally
' block; the saved file is opened only when SaveAs succeeded.
Imports System.Data.SqlClient

Imports GalteMex
Imports GalteMex.Module1

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the checked planillas to an .XLSX file chosen by the user. It exits early when
    ''' nothing is checked or the save dialog is cancelled.
    ''' </summary>
    Private Sub Exportar_excel_planilla()
        ' The check runs before the dialog opens, so the user is never asked for a file name when
        ' there is nothing to export.
        If (lvPlanillas.CheckedItems.Count = 0) Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Stays schema-less until the first Fill, which creates its columns from the query. Later
        ' fills reuse those columns, which works because both queries select the same four fields.
        Dim dtdata As New DataTable

        ' Holds one row per (CODIGO, TIPO) group, with the amount placed in a single category
        ' column. The column names here are the "campo" values that dtColumnasXLSX refers to.
        Dim dtsuma As New DataTable
        dtsuma.Columns.Add("ORDEN", GetType(Integer))
        dtsuma.Columns.Add("CODIGO", GetType(Integer))
        dtsuma.Columns.Add("DESCRIPCION", GetType(String))
        dtsuma.Columns.Add("CANTIDAD", GetType(Decimal))
        dtsuma.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtsuma.Columns.Add("SAC", GetType(Decimal))
        dtsuma.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtsuma.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtsuma.Columns.Add("RETENCION", GetType(Decimal))
        dtsuma.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtsuma.Columns.Add("PROVISION_SAC", GetType(Decimal))

        ' Row number of the column-caption line on the current sheet. Data starts on the row after
        ' it.
        Dim fila_comprobante As Integer

        Dim resultado As Boolean = True

        Dim archivo As String = ""

        ' The default file name ends in year-month padded to 4 and 2 digits, so a month of 3
        ' becomes "03".
        archivo = "TOTALES GENERALES AGRUPADO POR PLANILLA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any result other than Cancel continues. On Cancel the method ends without starting
        ' Excel.
        If (Not SaveDlg.ShowDialog() = DialogResult.Cancel) Then
            archivo = SaveDlg.FileName

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Excel starts here, outside the Try, so the Finally below only runs once the workbook
            ' exists.
            Dim excel As New Microsoft.Office.Interop.Excel.Application
            Dim workbook As Microsoft.Office.Interop.Excel.Workbook = excel.Workbooks.Add
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim borde As Microsoft.Office.Interop.Excel.Border
            Dim rango As Microsoft.Office.Interop.Excel.Range
            Try

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Dim where_planillas As String
            Dim sql As String
            ' Builds one worksheet per checked item, in the order of CheckedItems. Sheet i+1
            ' belongs to checked item i.
            For i As Integer = 0 To lvPlanillas.CheckedItems.Count - 1 Step 1

                Dim lvITEM As ListViewItem = lvPlanillas.CheckedItems.Item(i)

                ' A new workbook already contains some sheets. An existing sheet at index i+1
                ' (1-based) is reused; otherwise a new one is added after sheet i, keeping the
                ' sheets in checked order.
                If (workbook.Worksheets.Count >= (i + 1)) Then
                    worksheet = workbook.Worksheets(i + 1)
                Else
                    worksheet = workbook.Worksheets.Add(, workbook.Worksheets(i))
                End If
                ' Sheets are named by their position, "1", "2", and so on.
                worksheet.Name = i + 1

                ' Rows 1 to 3 hold the name, address and CUIT of the current REGISTRO_CUIT. The
                ' same header is repeated on the total sheet.
                worksheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                worksheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                worksheet.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                worksheet.Cells(5, 1) = "TOTALES GENERALES"
                worksheet.Range(worksheet.Cells(5, 1), worksheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                worksheet.Cells(6, 1) = "AGRUPADO POR PLANILLA"
                worksheet.Range(worksheet.Cells(6, 1), worksheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' The period line combines the raw text of txtPeriodo with the description and
                ' legajo group looked up from the year, month and liquidación parts of that text.
                worksheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                worksheet.Range(worksheet.Cells(7, 1), worksheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' SubItems(1) must be numeric: CShort throws on any other text, and the exception
                ' leaves through the Finally.
                worksheet.Cells(8, 1) = "AREA: " & lvITEM.SubItems(1).Text & " - " & oSJ_TABLA_AREAS.SELECT_DESCRIPCION(CShort(lvITEM.SubItems(1).Text))
                worksheet.Range(worksheet.Cells(8, 1), worksheet.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                worksheet.Cells(10, 1) = "PLANILLA: " & lvITEM.SubItems(3).Text
                worksheet.Range(worksheet.Cells(10, 1), worksheet.Cells(10, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Row 11 holds the captions, after the header block in rows 1 to 10. Data rows
                ' start at 12.
                fila_comprobante = 11
                ' dtColumnasXLSX drives the layout. Each of its rows is one sheet column, and its
                ' "leyenda" value is the caption.
                For k As Integer = 0 To dtColumnasXLSX.Rows.Count - 1 Step 1
                    worksheet.Cells(fila_comprobante, k + 1) = dtColumnasXLSX.Rows(k).Item("leyenda")
                Next

                ' The range covers only the caption cells, from column 1 to the number of
                ' configured columns. It receives a top and a bottom border.
                rango = worksheet.Range(worksheet.Cells(fila_comprobante, 1), worksheet.Cells(fila_comprobante, dtColumnasXLSX.Rows.Count))
                rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                borde = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                With borde
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                borde = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                With borde
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ' Required because Fill appends to the existing rows. Without it, each sheet would
                ' also show the rows of the sheets before it.
                dtdata.Rows.Clear()

                ' Sums CANTIDAD and MONTO per concept code and tipo for one planilla. The join to
                ' SJ_LIQUIDACIONES_RECIBOS gives access to NUMERO_PLANILLA. Rows with TIPO above 9
                ' are excluded.
                sql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @liquidacion AND SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @numero_planilla AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

                ' All values are passed as parameters. The adapter opens and closes its own
                ' connection during Fill, and Using disposes it afterwards.
                Using adapter As SqlDataAdapter = New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
                    adapter.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
                    adapter.SelectCommand.Parameters.AddWithValue("@anio", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                    adapter.SelectCommand.Parameters.AddWithValue("@mes", CInt(GetMesPeriodo(txtPeriodo.Text)))
                    adapter.SelectCommand.Parameters.AddWithValue("@liquidacion", lvITEM.SubItems(1).Text)
                    ' SubItems(4) supplies the planilla number for this sheet. SubItems(1) is also
                    ' the value used for the area on the sheet header.
                    adapter.SelectCommand.Parameters.AddWithValue("@numero_planilla", lvITEM.SubItems(4).Text)
                    adapter.Fill(dtdata)
                End Using

                ' Cleared for the same reason as dtdata: the previous sheet's rows must not carry
                ' over.
                dtsuma.Rows.Clear()
                Dim filaN As DataRow
                For Each row As DataRow In dtdata.Rows
                    filaN = dtsuma.NewRow()
                    ' DataRow column lookup by name ignores case, so "codigo" finds the CODIGO
                    ' column.
                    filaN.Item("codigo") = row.Item("codigo")
                    filaN.Item("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(row.Item("codigo")))
                    filaN.Item("cantidad") = row.Item("suma_cantidad")
                    ' Every amount column starts at zero, so a row shows a value only in the
                    ' column chosen by its tipo.
                    filaN.Item("remunerativo") = 0
                    filaN.Item("sac") = 0
                    filaN.Item("no_remunerativo") = 0
                    filaN.Item("asignacion_familiar") = 0
                    filaN.Item("retencion") = 0
                    filaN.Item("contribucion") = 0
                    filaN.Item("provision_sac") = 0
                    ' Builds a sort key that groups rows by tipo and then by code. For example,
                    ' tipo 2 with code 150 gives 20000150, which sorts after any tipo 1 row. This
                    ' ordering holds only while codes stay below 10,000,000.
                    filaN.Item("orden") = 10000000 * CInt(row.Item("tipo")) + CLng(row.Item("codigo"))

                    ' Because the query groups by CODIGO and TIPO, each row has exactly one tipo.
                    ' A code that appears with two tipos therefore produces two separate rows. A
                    ' tipo outside 1 to 9 leaves every amount column at zero, so only the quantity
                    ' is shown.
                    Select Case CUShort(row.Item("tipo"))
                        Case 1
                            filaN.Item("remunerativo") = row.Item("suma_monto")
                        Case 2
                            ' Tipo 2 amounts are negated inside the remunerativo column, so a sum
                            ' of 500 appears as -500.
                            filaN.Item("remunerativo") = -CDec(row.Item("suma_monto"))
                        Case 3
                            filaN.Item("sac") = row.Item("suma_monto")
                        Case 4
                            ' Tipos 4 and 5 both go to no_remunerativo. They stay on separate rows
                            ' because they are grouped apart.
                            filaN.Item("no_remunerativo") = row.Item("suma_monto")
                        Case 5
                            filaN.Item("no_remunerativo") = row.Item("suma_monto")
                        Case 6
                            filaN.Item("asignacion_familiar") = row.Item("suma_monto")
                        Case 7
                            filaN.Item("retencion") = row.Item("suma_monto")
                        Case 8
                            filaN.Item("contribucion") = row.Item("suma_monto")
                        Case 9
                            filaN.Item("provision_sac") = row.Item("suma_monto")
                    End Select

                    dtsuma.Rows.Add(filaN)
                Next

                ' The rows are read back through DefaultView, so they come out sorted by ORDEN
                ' rather than in query order. With no filter, the view and table row counts match.
                dtsuma.DefaultView.Sort = "ORDEN"
                For k = 0 To dtsuma.Rows.Count - 1
                    For l = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' The "campo" value of each layout row names the dtsuma column shown in
                        ' that sheet column.
                        worksheet.Cells(fila_comprobante + 1 + k, l + 1) = dtsuma.DefaultView(k).Item(dtColumnasXLSX.Rows(l).Item("campo").ToString)
                    Next
                Next

                ' Applies a number format to the data rows of a column only when its "formato" is
                ' not empty.
                For l = 0 To dtColumnasXLSX.Rows.Count - 1
                    If (dtColumnasXLSX.Rows(l).Item("formato").ToString <> "") Then
                        worksheet.Range(worksheet.Cells(fila_comprobante + 1, l + 1), worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, l + 1)).NumberFormat = dtColumnasXLSX.Rows(l).Item("formato").ToString
                    End If
                Next

                ' Right alignment covers the caption cell as well as the data cells, so captions
                ' line up with right-aligned numbers.
                For l = 0 To dtColumnasXLSX.Rows.Count - 1
                    If (dtColumnasXLSX.Rows(l).Item("alineado").ToString = "DERECHA") Then
                        worksheet.Range(worksheet.Cells(fila_comprobante, l + 1), worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, l + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                ' Puts a bottom border on the last data row. With no rows this becomes the caption
                ' row, which already has a bottom border.
                borde = worksheet.Range(worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, 1), worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                With borde
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ' AutoFit runs over every sheet column from the caption row to the last data row,
                ' so the header block in rows 1 to 10 does not affect the widths.
                worksheet.Range(worksheet.Cells(fila_comprobante, 1), worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, worksheet.Columns.Count)).Columns.AutoFit()

            Next

            ' The total sheet is placed right after the last planilla sheet, reusing an existing
            ' default sheet when there is one.
            If (workbook.Worksheets.Count >= (lvPlanillas.CheckedItems.Count + 1)) Then
                worksheet = workbook.Worksheets(lvPlanillas.CheckedItems.Count + 1)
            Else
                worksheet = workbook.Worksheets.Add(, workbook.Worksheets(lvPlanillas.CheckedItems.Count))
            End If
            worksheet.Name = "TOTAL GENERAL"

            worksheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            worksheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            worksheet.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            worksheet.Cells(5, 1) = "TOTALES GENERALES"
            worksheet.Range(worksheet.Cells(5, 1), worksheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' The total sheet has no area or planilla lines and no underline on the period. Its
            ' captions therefore sit higher, on row 8.
            worksheet.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            fila_comprobante = 8
            For k As Integer = 0 To dtColumnasXLSX.Rows.Count - 1 Step 1
                worksheet.Cells(fila_comprobante, k + 1) = dtColumnasXLSX.Rows(k).Item("leyenda")
            Next

            rango = worksheet.Range(worksheet.Cells(fila_comprobante, 1), worksheet.Cells(fila_comprobante, dtColumnasXLSX.Rows.Count))
            rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

            borde = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
            With borde
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            borde = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            With borde
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' When every item is checked, no area filter is needed. The always-true condition
            ' keeps the query text valid, and no extra parameters are added.
            where_planillas = " 1 = 1"

            Dim parametros As New List(Of SqlParameter)

            ' With only some items checked, this builds an OR of (area AND particion) pairs, one
            ' pair per checked item. SQL evaluates AND before OR, so each pair stays together.
            ' Each item gets its own numbered parameters, such as @area0 and @particion0.
            If (lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count) Then
                where_planillas = "("
                Dim indice As Integer = 0
                For Each LvItem As ListViewItem In lvPlanillas.CheckedItems
                    where_planillas += "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @area" & indice & " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = @particion" & indice & " OR "
                    parametros.Add(New SqlParameter("@area" & indice, LvItem.SubItems(1).Text))
                    parametros.Add(New SqlParameter("@particion" & indice, LvItem.SubItems(3).Text))
                    indice += 1
                Next
                ' Removes the trailing " OR " (four characters) and closes the parenthesis. For
                ' two items the result is "(A=@area0 AND P=@particion0 OR A=@area1 AND
                ' P=@particion1)".
                where_planillas = Strings.Left(where_planillas, where_planillas.Length - 4) & ")"

            End If

            Dim query As String = ""

            ' Has the same shape as the per-planilla query, but filters by the area/particion
            ' pairs from SubItems(1) and SubItems(3) instead of by planilla number.
            query = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes AND (" & where_planillas & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            ' Clears rows left over from the last planilla sheet before the combined totals are
            ' loaded.
            dtdata.Rows.Clear()

            Using adapter As SqlDataAdapter = New SqlDataAdapter(query, CADENA_CONEXION_SQLSERVER)
                adapter.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
                adapter.SelectCommand.Parameters.AddWithValue("@anio", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                adapter.SelectCommand.Parameters.AddWithValue("@mes", CInt(GetMesPeriodo(txtPeriodo.Text)))
                ' The list is empty when every item is checked, which matches the parameter-free
                ' "1 = 1" condition.
                adapter.SelectCommand.Parameters.AddRange(parametros.ToArray())
                adapter.Fill(dtdata)
            End Using

            ' Fills dtsuma with the same tipo-to-column mapping and ORDEN key as each planilla
            ' sheet, so all sheets share one layout.
            dtsuma.Rows.Clear()
            Dim fila As DataRow
            For Each row As DataRow In dtdata.Rows
                fila = dtsuma.NewRow()
                fila.Item("codigo") = row.Item("codigo")
                fila.Item("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(row.Item("codigo")))
                fila.Item("cantidad") = row.Item("suma_cantidad")
                fila.Item("remunerativo") = 0
                fila.Item("sac") = 0
                fila.Item("no_remunerativo") = 0
                fila.Item("asignacion_familiar") = 0
                fila.Item("retencion") = 0
                fila.Item("contribucion") = 0
                fila.Item("provision_sac") = 0
                fila.Item("orden") = 10000000 * CInt(row.Item("tipo")) + CLng(row.Item("codigo"))

                Select Case CUShort(row.Item("tipo"))
                    Case 1
                        fila.Item("remunerativo") = row.Item("suma_monto")
                    Case 2
                        fila.Item("remunerativo") = -CDec(row.Item("suma_monto"))
                    Case 3
                        fila.Item("sac") = row.Item("suma_monto")
                    Case 4
                        fila.Item("no_remunerativo") = row.Item("suma_monto")
                    Case 5
                        fila.Item("no_remunerativo") = row.Item("suma_monto")
                    Case 6
                        fila.Item("asignacion_familiar") = row.Item("suma_monto")
                    Case 7
                        fila.Item("retencion") = row.Item("suma_monto")
                    Case 8
                        fila.Item("contribucion") = row.Item("suma_monto")
                    Case 9
                        fila.Item("provision_sac") = row.Item("suma_monto")
                End Select

                dtsuma.Rows.Add(fila)
            Next

            ' As on the planilla sheets, rows are written in ORDEN order through the sorted
            ' DefaultView.
            dtsuma.DefaultView.Sort = "ORDEN"
            For k = 0 To dtsuma.Rows.Count - 1
                For l = 0 To dtColumnasXLSX.Rows.Count - 1
                    worksheet.Cells(fila_comprobante + 1 + k, l + 1) = dtsuma.DefaultView(k).Item(dtColumnasXLSX.Rows(l).Item("campo").ToString)
                Next
            Next

            For l = 0 To dtColumnasXLSX.Rows.Count - 1
                If (dtColumnasXLSX.Rows(l).Item("formato").ToString <> "") Then
                    worksheet.Range(worksheet.Cells(fila_comprobante + 1, l + 1), worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, l + 1)).NumberFormat = dtColumnasXLSX.Rows(l).Item("formato").ToString
                End If
            Next

            For l = 0 To dtColumnasXLSX.Rows.Count - 1
                If (dtColumnasXLSX.Rows(l).Item("alineado").ToString = "DERECHA") Then
                    worksheet.Range(worksheet.Cells(fila_comprobante, l + 1), worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, l + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            borde = worksheet.Range(worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, 1), worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            With borde
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            worksheet.Range(worksheet.Cells(fila_comprobante, 1), worksheet.Cells(fila_comprobante + dtsuma.Rows.Count, worksheet.Columns.Count)).Columns.AutoFit()

            ' The cursor is restored before saving, so a save error is shown with the normal
            ' cursor.
            Me.Cursor = System.Windows.Forms.Cursors.Default

            ' Only save failures are caught here. Any other exception in the outer block runs the
            ' Finally and then leaves the method, skipping the completion message.
            Try
                workbook.SaveAs(archivo)
                resultado = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A failed save clears resultado, so the file is not opened afterwards.
                resultado = False
            End Try

            Finally
                Me.Cursor = System.Windows.Forms.Cursors.Default
                ' False closes the workbook without prompting. SaveAs has already written the file
                ' when it succeeded.
                workbook.Close(False)
                excel.Quit()
                excel = Nothing
            End Try

            ' Shown whenever the outer block finishes, including after a save error has already
            ' been reported.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If resultado Then
                ' Opens the file with its associated application. This only happens when resultado
                ' is still True after the save.
                Process.Start(archivo)
            End If
        End If
    End Sub

End Class
