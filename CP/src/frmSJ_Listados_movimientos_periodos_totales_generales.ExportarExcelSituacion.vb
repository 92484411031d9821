' Exports payroll concept totals to an Excel workbook, with one worksheet per checked row of
' lvSituacion and a final sheet covering all the checked situations together. For each sheet it
' queries the receipt tables for the company in REGISTRO_CUIT and the period range typed in the
' form. It sums CANTIDAD and MONTO per concept code and type, puts each sum in the amount column
' that matches its type, and writes the rows sorted by type and then by code. tblConsulta gives
' both the sheet's column layout and its row buffer, while tblDatosCabecera holds the raw query
' result; both are reused and cleared for every sheet. Excel runs through Office interop: on
' failure it is closed and the exception is rethrown, otherwise it is closed after saving and the
' saved file is opened.
Imports GalteMex
Imports Microsoft
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class frmSJ_Listados_movimientos_periodos_totales_generales
    Inherits System.Windows.Forms.Form

#Region "EXPORTAR"
    ''' <summary>
    ''' Builds and saves the workbook for the checked situations. Each checked item gives the
    ''' situation code in SubItems(1), used as a query parameter, and the sheet name in SubItems(2).
    ''' The only thing it returns is the saved file opened by its associated application.
    ''' </summary>
    Private Sub Exportar_por_situacion()
        ' With nothing checked, neither the per-situation sheets nor the combined filter could be
        ' built, so the method stops before opening a dialog or starting Excel.
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim I As Integer

        ' Receives the grouped rows straight from SQL Server, with the columns CODIGO, TIPO,
        ' SUMA_CANTIDAD and SUMA_MONTO. It is refilled once for each sheet.
        Dim tblDatosCabecera As New DataTable
        ' Fixed layout of every output sheet. The order in which the columns are added here is the
        ' left-to-right column order in Excel, and the Decimal columns are the ones that later get
        ' the number format and right alignment.
        Dim tblConsulta As New DataTable
        tblConsulta.Columns.Add("ORDEN", GetType(Integer))
        tblConsulta.Columns.Add("CODIGO", GetType(Integer))
        tblConsulta.Columns.Add("DESCRIPCION", GetType(String))
        tblConsulta.Columns.Add("CANTIDAD", GetType(Decimal))
        tblConsulta.Columns.Add("REMUNERATIVO", GetType(Decimal))
        tblConsulta.Columns.Add("SAC", GetType(Decimal))
        tblConsulta.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        tblConsulta.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        tblConsulta.Columns.Add("RETENCION", GetType(Decimal))
        tblConsulta.Columns.Add("CONTRIBUCION", GetType(Decimal))
        tblConsulta.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim abrir_libro As Boolean = True
        Dim ruta_informe As String = ""
        ' The suggested file name puts the from/to periods in it as a four-digit year and a
        ' two-digit month, so each range gets its own default name.
        ruta_informe = "TOTALES GENERALES AGRUPADO POR SITUACION DE REVISTA DESDE " & Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_desde.Text), "00") & " - HASTA " & Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "00")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = ruta_informe
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' Any dialog result other than Cancel goes on to the export. Nothing is created until the
        ' user has confirmed a path.
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ruta_informe = SaveDlg.FileName

            Cursor = Cursors.WaitCursor

            ' Starts a separate Excel instance. Every later path must call wb.Close and
            ' excel_app.Quit, or the process stays running in the background.
            Dim excel_app As New Microsoft.Office.Interop.Excel.Application
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = excel_app.Workbooks.Add
            Dim excel_hoja As Microsoft.Office.Interop.Excel.Worksheet
            ' Everything inside this block either finishes the workbook or, in the Catch, discards
            ' it and shuts Excel down before the error is passed on to the caller.
            Try

            Cursor = Cursors.WaitCursor

            ' The sheet index follows the order of CheckedItems, so the sheets appear in the same
            ' order as the checked rows in the list.
            For I = 0 To lvSituacion.CheckedItems.Count - 1
                Dim lista_item As ListViewItem = lvSituacion.CheckedItems(I)
                ' A new workbook already has some sheets, so those are reused first. Once they run
                ' out, a sheet is added after sheet I, which is the one just filled. For example,
                ' the fourth situation (I = 3) goes after sheet 3.
                If wb.Worksheets.Count >= I + 1 Then
                    excel_hoja = wb.Worksheets(I + 1)
                Else
                    excel_hoja = wb.Worksheets.Add(, wb.Worksheets(I), Type.Missing, Type.Missing)
                End If

                ' Excel rejects duplicate or invalid sheet names. If that happens, the exception
                ' ends up in the Catch below and the whole export is cancelled.
                excel_hoja.Name = lista_item.SubItems(2).Text

                ' Rows 1-3 hold the company name, address and CUIT looked up for REGISTRO_CUIT.
                ' Rows 5-8 are the titles, and row 4 is left empty.
                excel_hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                excel_hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                excel_hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                excel_hoja.Cells(5, 1) = "TOTALES GENERALES"
                excel_hoja.Range(excel_hoja.Cells(5, 1), excel_hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                excel_hoja.Cells(6, 1) = "AGRUPADO POR SITUACION DE REVISTA"
                excel_hoja.Range(excel_hoja.Cells(6, 1), excel_hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                excel_hoja.Cells(7, 1) = "PERIODO DESDE " & GetPeriodoYYYYMM(txtPeriodo_desde.Text) & " - HASTA: " & GetPeriodoYYYYMM(txtPeriodo_hasta.Text)
                excel_hoja.Range(excel_hoja.Cells(7, 1), excel_hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' Shows the situation code next to its description, looked up from the same code
                ' that filters the query.
                excel_hoja.Cells(8, 1) = "SITUACION: " & lista_item.SubItems(1).Text & " - " & oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(lista_item.SubItems(1).Text)
                excel_hoja.Range(excel_hoja.Cells(8, 1), excel_hoja.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Row 9 is the column header row, and data starts at row 10. Every later range on
                ' this sheet is worked out from fila.
                Dim fila As Integer = 9
                For n_col As Integer = 0 To tblConsulta.Columns.Count - 1
                    ' The header text is the DataTable column name as it stands, for example
                    ' NO_REMUNERATIVO.
                    excel_hoja.Cells(fila, n_col + 1) = tblConsulta.Columns(n_col).ColumnName
                Next
                With excel_hoja.Range(excel_hoja.Cells(fila, 1), excel_hoja.Cells(fila, tblConsulta.Columns.Count))
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With
                ' Fill appends to whatever rows are already there, so the previous sheet's results
                ' must be cleared first or its totals would carry into this sheet.
                tblDatosCabecera.Rows.Clear()

                ' Joins concepts to their receipt on company, year, month, settlement and file
                ' number, then keeps only this company and this situation. Each receipt's ANIO and
                ' MES are turned into text such as 2023/04 and compared with the period
                ' parameters. Because the comparison is textual, it only orders correctly when the
                ' parameters have the same shape. The rows are grouped by code and type, so the
                ' same code with two types gives two rows. Types above 9 are excluded.
                Using oDataAdapter_CABECERAS As New SqlClient.SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @periodo_desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @periodo_hasta AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @codigo_situacion AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", CADENA_CONEXION_SQLSERVER)
                    oDataAdapter_CABECERAS.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
                    oDataAdapter_CABECERAS.SelectCommand.Parameters.AddWithValue("@periodo_desde", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                    oDataAdapter_CABECERAS.SelectCommand.Parameters.AddWithValue("@periodo_hasta", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                    oDataAdapter_CABECERAS.SelectCommand.Parameters.AddWithValue("@codigo_situacion", lista_item.SubItems(1).Text)
                    oDataAdapter_CABECERAS.Fill(tblDatosCabecera)
                End Using
                ' Reset for the same reason as the adapter table: tblConsulta is shared by every
                ' sheet and by the total sheet.
                tblConsulta.Rows.Clear()

                For Each CABECERAS As DataRow In tblDatosCabecera.Rows
                    Dim oDataRow As DataRow = tblConsulta.NewRow
                    oDataRow("codigo") = CABECERAS("codigo")
                    ' The description comes from a separate lookup for each code, not from the
                    ' query.
                    oDataRow("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CABECERAS("codigo"))
                    oDataRow("cantidad") = CABECERAS("suma_cantidad")

                    ' Every amount column starts at zero, so a row shows its sum in a single
                    ' column and zeros in the rest, instead of DBNull.
                    oDataRow("remunerativo") = 0
                    oDataRow("sac") = 0
                    oDataRow("no_remunerativo") = 0
                    oDataRow("asignacion_familiar") = 0
                    oDataRow("retencion") = 0
                    oDataRow("contribucion") = 0
                    oDataRow("provision_sac") = 0

                    ' The sort key puts the type in the high digits and the code in the low ones.
                    ' For example, type 2 with code 45 gives 20000045, which sorts after every
                    ' type 1 row, whatever its code. The key keeps types apart only while codes
                    ' stay below 10,000,000.
                    oDataRow("orden") = 10000000 * CInt(CABECERAS("tipo")) + CLng(CABECERAS("codigo"))

                    ' Picks the single column that receives the summed amount. A type that matches
                    ' no case, such as 0, still gets a row with its quantity, but all its amounts
                    ' stay at zero. CUShort fails on a negative type.
                    Select Case CUShort(CABECERAS("tipo"))
                        Case 1
                            oDataRow("remunerativo") = CABECERAS("suma_monto")
                        Case 2
                            ' Type 2 goes into the same column as type 1 with its sign reversed,
                            ' so that column nets both. A sum of 500 is written as -500.
                            oDataRow("remunerativo") = -CDec(CABECERAS("suma_monto"))

                        Case 3
                            oDataRow("sac") = CABECERAS("suma_monto")
                        Case 4
                            oDataRow("no_remunerativo") = CABECERAS("suma_monto")
                        ' Types 4 and 5 both go into NO_REMUNERATIVO. They stay on separate rows
                        ' because the query groups by type.
                        Case 5
                            oDataRow("no_remunerativo") = CABECERAS("suma_monto")
                        Case 6
                            oDataRow("asignacion_familiar") = CABECERAS("suma_monto")
                        Case 7
                            oDataRow("retencion") = CABECERAS("suma_monto")
                        Case 8
                            oDataRow("contribucion") = CABECERAS("suma_monto")
                        Case 9
                            oDataRow("provision_sac") = CABECERAS("suma_monto")
                    End Select
                    tblConsulta.Rows.Add(oDataRow)
                Next

                ' DataTable rows keep the order of the query, so the ORDER BY is done here through
                ' Select with an empty filter and ORDEN as the sort.
                Dim oRowsQ() As DataRow = tblConsulta.Select("", "ORDEN")
                For f As Integer = 0 To oRowsQ.Count - 1
                    For n_col As Integer = 0 To tblConsulta.Columns.Count - 1
                        ' Writes one cell per value, one row below the header for each sorted row.
                        ' Each value is read by column name, so the order of the cells follows the
                        ' order in which the columns were added.
                        excel_hoja.Cells(fila + 1 + f, n_col + 1) = oRowsQ(f).Item(tblConsulta.Columns(n_col).ColumnName)
                    Next
                Next
                For n_col As Integer = 0 To tblConsulta.Columns.Count - 1
                    If tblConsulta.Columns(n_col).DataType Is GetType(Decimal) Then
                        ' Formats only the data rows of the Decimal columns. With zero rows, the
                        ' range runs from fila + 1 back to fila and also covers the header cell.
                        excel_hoja.Range(excel_hoja.Cells(fila + 1, n_col + 1), excel_hoja.Cells(fila + tblConsulta.Rows.Count, n_col + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next
                For n_col As Integer = 0 To tblConsulta.Columns.Count - 1
                    If tblConsulta.Columns(n_col).DataType Is GetType(Decimal) Then
                        ' This range starts at the header row, so the money headings line up to
                        ' the right with their figures.
                        excel_hoja.Range(excel_hoja.Cells(fila, n_col + 1), excel_hoja.Cells(fila + tblConsulta.Rows.Count, n_col + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next
                ' Draws a line under the last data row. When there are no rows, fila + 0 is the
                ' header row, which already has a bottom border.
                With excel_hoja.Range(excel_hoja.Cells(fila + tblConsulta.Rows.Count, 1), excel_hoja.Cells(fila + tblConsulta.Rows.Count, tblConsulta.Columns.Count))
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With
                ' AutoFit covers every column of the worksheet, from the header down to the last
                ' data row, not just the table's own columns.
                excel_hoja.Range(excel_hoja.Cells(fila, 1), excel_hoja.Cells(fila + tblConsulta.Rows.Count, excel_hoja.Columns.Count)).Columns.AutoFit()
            Next

            ' The total sheet goes right after the last situation sheet, at index
            ' CheckedItems.Count + 1. The same reuse-or-add rule applies as inside the loop.
            If wb.Worksheets.Count >= lvSituacion.CheckedItems.Count + 1 Then
                excel_hoja = wb.Worksheets(lvSituacion.CheckedItems.Count + 1)
            Else
                excel_hoja = wb.Worksheets.Add(, wb.Worksheets(lvSituacion.CheckedItems.Count), Type.Missing, Type.Missing)
            End If

            excel_hoja.Name = "TOTAL GENERAL"

            ' Repeats the company header. Only the TOTALES GENERALES title is underlined, and no
            ' situation line is written.
            excel_hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            excel_hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            excel_hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            excel_hoja.Cells(5, 1) = "TOTALES GENERALES"
            excel_hoja.Range(excel_hoja.Cells(5, 1), excel_hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            excel_hoja.Cells(7, 1) = "PERIODO DESDE " & GetPeriodoYYYYMM(txtPeriodo_desde.Text) & " - HASTA: " & GetPeriodoYYYYMM(txtPeriodo_hasta.Text)

            ' The header goes at row 8 here instead of 9, because this sheet has no situation
            ' line.
            Dim fila2 As Integer = 8
            For n_col As Integer = 0 To tblConsulta.Columns.Count - 1
                excel_hoja.Cells(fila2, n_col + 1) = tblConsulta.Columns(n_col).ColumnName
            Next
            With excel_hoja.Range(excel_hoja.Cells(fila2, 1), excel_hoja.Cells(fila2, tblConsulta.Columns.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With
            Dim CLAUSULA_SITUACION As String = ""
            Dim valores_situacion As New List(Of String)
            ' With every item checked, no situation filter is added at all, so receipts with any
            ' situation code are counted, including codes that are not in the list.
            If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
                CLAUSULA_SITUACION = "("
                For Each lista_item As ListViewItem In lvSituacion.CheckedItems
                    ' Each parameter name takes its index from valores_situacion.Count before the
                    ' value is added, so the names run 0, 1, 2 and match the loop that binds them
                    ' below. Two checked items give (X = @codigo_situacion0 OR X =
                    ' @codigo_situacion1).
                    CLAUSULA_SITUACION = CLAUSULA_SITUACION & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @codigo_situacion" & valores_situacion.Count & " OR "
                    valores_situacion.Add(lista_item.SubItems(1).Text)
                Next
                ' Removes the four characters of the trailing " OR " left by the loop.
                CLAUSULA_SITUACION = Strings.Left(CLAUSULA_SITUACION, CLAUSULA_SITUACION.Length - 4)
                CLAUSULA_SITUACION = CLAUSULA_SITUACION & ")"
            End If
            Dim consulta_sql As String = ""
            If CLAUSULA_SITUACION <> "" Then
                ' This is the same query as the per-situation one, except that the single
                ' situation test is replaced by the OR list. Only the parameter placeholders are
                ' joined into the SQL text, never the codes themselves.
                consulta_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @periodo_desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @periodo_hasta AND (" & CLAUSULA_SITUACION & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                consulta_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @periodo_desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @periodo_hasta AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If
            ' The per-situation loop left the last sheet's results here, so they are cleared
            ' before the combined query fills the table.
            tblDatosCabecera.Rows.Clear()

            Using oDataAdapter_CABECERAS As New SqlClient.SqlDataAdapter(consulta_sql, CADENA_CONEXION_SQLSERVER)
                oDataAdapter_CABECERAS.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
                oDataAdapter_CABECERAS.SelectCommand.Parameters.AddWithValue("@periodo_desde", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                oDataAdapter_CABECERAS.SelectCommand.Parameters.AddWithValue("@periodo_hasta", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                For n_sit As Integer = 0 To valores_situacion.Count - 1
                    ' Binds one value for each placeholder built above. When there is no filter,
                    ' valores_situacion is empty and nothing is added.
                    oDataAdapter_CABECERAS.SelectCommand.Parameters.AddWithValue("@codigo_situacion" & n_sit, valores_situacion(n_sit))
                Next
                oDataAdapter_CABECERAS.Fill(tblDatosCabecera)
            End Using
            tblConsulta.Rows.Clear()

            ' The rows are built with the same rules as in the per-situation loop. Any change to
            ' the type mapping or the sort key has to be made in both places.
            For Each CABECERAS As DataRow In tblDatosCabecera.Rows
                Dim oDataRow As DataRow = tblConsulta.NewRow
                oDataRow("codigo") = CABECERAS("codigo")
                oDataRow("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CABECERAS("codigo"))
                oDataRow("cantidad") = CABECERAS("suma_cantidad")

                oDataRow("remunerativo") = 0
                oDataRow("sac") = 0
                oDataRow("no_remunerativo") = 0
                oDataRow("asignacion_familiar") = 0
                oDataRow("retencion") = 0
                oDataRow("contribucion") = 0
                oDataRow("provision_sac") = 0
                oDataRow("orden") = 10000000 * CInt(CABECERAS("tipo")) + CLng(CABECERAS("codigo"))

                Select Case CUShort(CABECERAS("tipo"))
                    Case 1
                        oDataRow("remunerativo") = CABECERAS("suma_monto")
                    Case 2
                        oDataRow("remunerativo") = -CDec(CABECERAS("suma_monto"))

                    Case 3
                        oDataRow("sac") = CABECERAS("suma_monto")
                    Case 4
                        oDataRow("no_remunerativo") = CABECERAS("suma_monto")
                    Case 5
                        oDataRow("no_remunerativo") = CABECERAS("suma_monto")
                    Case 6
                        oDataRow("asignacion_familiar") = CABECERAS("suma_monto")
                    Case 7
                        oDataRow("retencion") = CABECERAS("suma_monto")
                    Case 8
                        oDataRow("contribucion") = CABECERAS("suma_monto")
                    Case 9
                        oDataRow("provision_sac") = CABECERAS("suma_monto")
                End Select
                tblConsulta.Rows.Add(oDataRow)
            Next

            ' The combined rows are sorted by the same ORDEN key before they are written under row
            ' 8.
            Dim oRowsQ2() As DataRow = tblConsulta.Select("", "ORDEN")
            For f As Integer = 0 To oRowsQ2.Count - 1
                For n_col As Integer = 0 To tblConsulta.Columns.Count - 1
                    excel_hoja.Cells(fila2 + 1 + f, n_col + 1) = oRowsQ2(f).Item(tblConsulta.Columns(n_col).ColumnName)
                Next
            Next
            For n_col As Integer = 0 To tblConsulta.Columns.Count - 1
                If tblConsulta.Columns(n_col).DataType Is GetType(Decimal) Then
                    excel_hoja.Range(excel_hoja.Cells(fila2 + 1, n_col + 1), excel_hoja.Cells(fila2 + tblConsulta.Rows.Count, n_col + 1)).NumberFormat = "###,###,##0.00"
                End If
            Next
            For n_col As Integer = 0 To tblConsulta.Columns.Count - 1
                If tblConsulta.Columns(n_col).DataType Is GetType(Decimal) Then
                    excel_hoja.Range(excel_hoja.Cells(fila2, n_col + 1), excel_hoja.Cells(fila2 + tblConsulta.Rows.Count, n_col + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next
            With excel_hoja.Range(excel_hoja.Cells(fila2 + tblConsulta.Rows.Count, 1), excel_hoja.Cells(fila2 + tblConsulta.Rows.Count, tblConsulta.Columns.Count))
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With
            ' AutoFit covers the whole width of the total sheet, the same as on the per-situation
            ' sheets.
            excel_hoja.Range(excel_hoja.Cells(fila2, 1), excel_hoja.Cells(fila2 + tblConsulta.Rows.Count, excel_hoja.Columns.Count)).Columns.AutoFit()

            Catch
                ' Restores the cursor and closes the workbook without saving, then quits Excel.
                ' The rethrow passes the original error on to the caller with no message shown
                ' here.
                Cursor = Cursors.Default
                wb.Close(False)
                excel_app.Quit()
                Throw
            End Try
            ' The cursor goes back to normal before the save, because a failed save shows a
            ' dialog.
            Cursor = Cursors.Default

            Try
                ' SaveAs uses the path chosen in the dialog. Any error, such as the target file
                ' being open elsewhere, is caught here so that Excel is still closed afterwards.
                wb.SaveAs(ruta_informe)
                abrir_libro = True
            Catch ex As Exception
                ' A failed save stops the file from being opened later, but the flow still goes on
                ' to close Excel and show the completion message.
                abrir_libro = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            wb.Close()
            excel_app.Quit()
            ' Clearing the variable drops this method's reference to the interop object once Quit
            ' has run.
            excel_app = Nothing
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If abrir_libro = True Then
                ' Opens the saved file with the application the system has registered for .XLSX
                ' files. This only happens when SaveAs succeeded.
                Process.Start(ruta_informe)
            End If
        End If
    End Sub
#End Region
End Class
