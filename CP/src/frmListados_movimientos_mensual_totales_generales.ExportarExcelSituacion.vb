' Exports payroll concept totals for the selected period to an Excel workbook, with one sheet per
' checked "situación de revista" and a final "TOTAL GENERAL" sheet. Each sheet gets company header
' lines, title lines, a column header row and one row per concept code and type, as summed in SQL
' Server. The layout is driven by the form's dtColumnasXLSX table: its rows give each column's
' header text ("leyenda"), its source field ("campo"), its number format ("formato") and its
' alignment ("alineado"). dtSql and dtTotales are reused for every sheet, so both are cleared
' before each fill.
Imports GalteMex
Imports System.Data.SqlClient
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the workbook through Excel interop, saves it to the path chosen in SaveDlg and, if
    ''' the save succeeds, opens the saved file. Nothing runs unless at least one situation is
    ''' checked and the dialog is not cancelled.
    ''' </summary>
    Private Sub Exportar_excel_situacion()
        If Me.lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Row number of the column header row; data rows start one row below it.
        Dim inicio As Integer
        Dim dtSql As New DataTable
        Dim dtTotales As New DataTable


        ' These column names must match the "campo" values in dtColumnasXLSX, because the write
        ' loops look up cells by those names. DataTable column lookup ignores case, so the
        ' lowercase names used below still reach these columns.
        dtTotales.Columns.Add("ORDEN", GetType(Integer))
        dtTotales.Columns.Add("CODIGO", GetType(Integer))
        dtTotales.Columns.Add("DESCRIPCION", GetType(String))
        dtTotales.Columns.Add("CANTIDAD", GetType(Decimal))
        dtTotales.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtTotales.Columns.Add("SAC", GetType(Decimal))
        dtTotales.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtTotales.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtTotales.Columns.Add("RETENCION", GetType(Decimal))
        dtTotales.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtTotales.Columns.Add("PROVISION_SAC", GetType(Decimal))

        ' Set to False only when SaveAs throws; it decides whether the file is opened at the end.
        Dim ExcelOK As Boolean = True
        Dim Archivo As String = ""

        ' Suggests a file name from the period: the year is padded to four digits and the month to
        ' two, so month 5 becomes "05", followed by the liquidation number.
        Archivo = "TOTALES GENERALES AGRUPADO POR SITUACION DE REVISTA " & Format(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & "-" & Format(GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text), "00") & "-" & GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text)
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = Archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Archivo = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            ' Excel is started before the Try so the Finally block can close it on any later
            ' error.
            Dim xlsApp As New Excel.Application()
            Dim xlsLibro As Excel.Workbook = xlsApp.Workbooks.Add
            Dim xlsHoja As Excel.Worksheet
            Try
            Me.Cursor = Cursors.WaitCursor

            ' Produces one worksheet per checked item, in the order CheckedItems returns them.
            For i = 0 To Me.lvSituacion.CheckedItems.Count - 1

                Dim Situacion As ListViewItem = Me.lvSituacion.CheckedItems(i)

                ' Reuses the default sheets of the new workbook by 1-based index and only adds a
                ' sheet once they run out. For example, if i = 2 and the workbook has two sheets,
                ' a new sheet is added after sheet 2, so the sheet order follows the checked
                ' items.
                If xlsLibro.Worksheets.Count >= (i + 1) Then
                    xlsHoja = xlsLibro.Worksheets(i + 1)
                Else
                    xlsHoja = xlsLibro.Worksheets.Add(System.Reflection.Missing.Value, xlsLibro.Worksheets(i))
                End If
                ' Sub-item 2 supplies the sheet name and sub-item 1 the numeric situation code
                ' used in the title and the query.
                xlsHoja.Name = Situacion.SubItems(2).Text
                ' Rows 1 to 3 hold the company name, address and CUIT for the current
                ' REGISTRO_CUIT.
                xlsHoja.Cells(1, 1) = GalteMex.oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT)
                xlsHoja.Cells(2, 1) = GalteMex.oTABLA_CUIT.SELECT_DIRECCION(GalteMex.Module1.REGISTRO_CUIT)
                xlsHoja.Cells(3, 1) = GalteMex.oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT)

                xlsHoja.Cells(5, 1) = "TOTALES GENERALES"
                xlsHoja.Range(xlsHoja.Cells(5, 1), xlsHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                xlsHoja.Cells(6, 1) = "AGRUPADO POR SITUACION DE REVISTA"
                xlsHoja.Range(xlsHoja.Cells(6, 1), xlsHoja.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                xlsHoja.Cells(7, 1) = "PERIODO: " & Me.txtPeriodo.Text & " - " & GalteMex.oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text), GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text)) & " - " & GalteMex.oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text), GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                xlsHoja.Range(xlsHoja.Cells(7, 1), xlsHoja.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' CShort throws if the code sub-item is not numeric, which ends the export through
                ' the Finally block.
                xlsHoja.Cells(8, 1) = "SITUACION: " & Situacion.SubItems(1).Text & " - " & GalteMex.oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(CShort(Situacion.SubItems(1).Text))
                xlsHoja.Range(xlsHoja.Cells(8, 1), xlsHoja.Cells(8, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' The headers go in row 9, below the title lines in rows 5 to 8, so data rows
                ' start at row 10.
                inicio = 9
                For j = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                    xlsHoja.Cells(inicio, j + 1) = Me.dtColumnasXLSX.Rows(j)("leyenda")
                Next
                With xlsHoja.Range(xlsHoja.Cells(inicio, 1), xlsHoja.Cells(inicio, Me.dtColumnasXLSX.Rows.Count))
                    .VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With

                ' Fill appends rows to a table that has no key, so the previous situation's rows
                ' must be removed first.
                dtSql.Rows.Clear()
                ' Sums CANTIDAD and MONTO per concept code and type for this company, year, month
                ' and situation. The join to SJ_LIQUIDACIONES_RECIBOS is what makes the situation
                ' filter possible. TIPO <= 9 limits the rows to the types mapped below, and the
                ' result is ordered by type and then code.
                Dim Sql As String = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & GalteMex.Module1.REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = " & CShort(Situacion.SubItems(1).Text)
                Sql &= " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO ORDER BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO"

                Using da As New SqlClient.SqlDataAdapter(Sql, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    da.Fill(dtSql)
                End Using

                ' Cleared for the same reason as dtSql, so each sheet shows only its own
                ' situation.
                dtTotales.Rows.Clear()
                For Each x As DataRow In dtSql.Rows
                    Dim Nuevo As DataRow = dtTotales.NewRow
                    Nuevo("codigo") = x("codigo")
                    Nuevo("descripcion") = GalteMex.oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(x("codigo")))
                    Nuevo("cantidad") = x("suma_cantidad")
                    Nuevo("remunerativo") = 0
                    Nuevo("sac") = 0
                    Nuevo("no_remunerativo") = 0
                    Nuevo("asignacion_familiar") = 0
                    Nuevo("retencion") = 0
                    Nuevo("contribucion") = 0
                    Nuevo("provision_sac") = 0
                    ' ORDEN encodes type before code: tipo 7 and codigo 123 give 70000123. Sorting
                    ' by ORDEN therefore matches sorting by type and then code, provided codes
                    ' stay below 10,000,000.
                    Nuevo("orden") = 10000000 * CInt(x("tipo")) + CLng(x("codigo"))
                    ' Each type sends its summed amount to exactly one amount column, and the
                    ' other amount columns keep their zeros. Type 2 is negated into the
                    ' remunerative column, so a sum of 500 shows as -500. Types 4 and 5 share the
                    ' non-remunerative column. A type 0 row passes the SQL filter but matches no
                    ' case, so it keeps only its quantity.
                    Select Case CUShort(x("tipo"))
                        Case 1 : Nuevo("remunerativo") = x("suma_monto")
                        Case 2 : Nuevo("remunerativo") = -CDec(x("suma_monto"))
                        Case 3 : Nuevo("sac") = x("suma_monto")
                        Case 4 : Nuevo("no_remunerativo") = x("suma_monto")
                        Case 5 : Nuevo("no_remunerativo") = x("suma_monto")
                        Case 6 : Nuevo("asignacion_familiar") = x("suma_monto")
                        Case 7 : Nuevo("retencion") = x("suma_monto")
                        Case 8 : Nuevo("contribucion") = x("suma_monto")
                        Case 9 : Nuevo("provision_sac") = x("suma_monto")
                    End Select
                    dtTotales.Rows.Add(Nuevo)
                Next

                ' Writes dtTotales row j to sheet row inicio + 1 + j. Column k takes its value
                ' from the field named in row k of dtColumnasXLSX.
                For j = 0 To dtTotales.Rows.Count - 1
                    For k = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                        xlsHoja.Cells(inicio + 1 + j, k + 1) = dtTotales.Rows(j).Item(Me.dtColumnasXLSX.Rows(k)("campo").ToString)
                    Next
                Next

                ' The number format covers only the data rows; the header row keeps its text
                ' format.
                For j = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                    If Me.dtColumnasXLSX.Rows(j)("formato").ToString <> "" Then
                        xlsHoja.Range(xlsHoja.Cells(inicio + 1, j + 1), xlsHoja.Cells(inicio + dtTotales.Rows.Count, j + 1)).NumberFormat = Me.dtColumnasXLSX.Rows(j)("formato").ToString
                    End If
                Next

                ' Right alignment also covers the header row, so each header lines up with its
                ' numbers.
                For j = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                    If Me.dtColumnasXLSX.Rows(j)("alineado").ToString = "DERECHA" Then
                        xlsHoja.Range(xlsHoja.Cells(inicio, j + 1), xlsHoja.Cells(inicio + dtTotales.Rows.Count, j + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                ' Draws a bottom border under the last data row to close the table. With no data
                ' rows, the border falls on the header row.
                With xlsHoja.Range(xlsHoja.Cells(inicio + dtTotales.Rows.Count, 1), xlsHoja.Cells(inicio + dtTotales.Rows.Count, Me.dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ' AutoFit starts at the header row, so the long title text in rows 1 to 8 does not
                ' widen column A.
                xlsHoja.Range(xlsHoja.Cells(inicio, 1), xlsHoja.Cells(inicio + dtTotales.Rows.Count, xlsHoja.Columns.Count)).Columns.AutoFit()

            Next
            ' The total sheet takes the position right after the last situation sheet, reusing a
            ' default sheet if one is still left.
            If xlsLibro.Worksheets.Count >= Me.lvSituacion.CheckedItems.Count + 1 Then
                xlsHoja = xlsLibro.Worksheets(Me.lvSituacion.CheckedItems.Count + 1)
            Else
                xlsHoja = xlsLibro.Worksheets.Add(System.Reflection.Missing.Value, xlsLibro.Worksheets(Me.lvSituacion.CheckedItems.Count))
            End If
            xlsHoja.Name = "TOTAL GENERAL"
            xlsHoja.Cells(1, 1) = GalteMex.oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT)
            xlsHoja.Cells(2, 1) = GalteMex.oTABLA_CUIT.SELECT_DIRECCION(GalteMex.Module1.REGISTRO_CUIT)
            xlsHoja.Cells(3, 1) = GalteMex.oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT)

            xlsHoja.Cells(5, 1) = "TOTALES GENERALES"
            xlsHoja.Range(xlsHoja.Cells(5, 1), xlsHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' Unlike the situation sheets, row 6 and the situation line are left out, so the
            ' column headers move up to row 8.
            xlsHoja.Cells(7, 1) = "PERIODO: " & Me.txtPeriodo.Text & " - " & GalteMex.oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text), GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text)) & " - " & GalteMex.oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text), GalteMex.Module1.GetLiquidacionPeriodo(Me.txtPeriodo.Text))

            inicio = 8
            For j = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                xlsHoja.Cells(inicio, j + 1) = Me.dtColumnasXLSX.Rows(j)("leyenda")
            Next
            With xlsHoja.Range(xlsHoja.Cells(inicio, 1), xlsHoja.Cells(inicio, Me.dtColumnasXLSX.Rows.Count))
                .VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With

            ' A situation filter is built only when some items are unchecked; with every item
            ' checked, the total covers all receipts of the period, whatever their situation. Each
            ' code adds "... = code OR ", and the last 4 characters remove the final " OR ". For
            ' codes 1 and 3 the result is "(SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = 1 OR
            ' SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = 3)".
            Dim Situaciones As String = ""
            If Me.lvSituacion.CheckedItems.Count <> Me.lvSituacion.Items.Count Then
                Situaciones = "("
                For Each Situacion As ListViewItem In Me.lvSituacion.CheckedItems
                    Situaciones &= "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = " & CShort(Situacion.SubItems(1).Text) & " OR "
                Next
                Situaciones = Strings.Left(Situaciones, Situaciones.Length - 4) & ")"
            End If


            Dim Sql_total As String = ""
            ' This is the same aggregation as the per-situation query, but without the
            ' single-situation condition.
            Sql_total = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & GalteMex.Module1.REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text)
            If Situaciones <> "" Then
                Sql_total &= " AND (" & Situaciones & ")"
            End If
            Sql_total &= " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO ORDER BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO"
            ' The last situation's rows are still in dtSql, so it is cleared before the total
            ' query fills it again.
            dtSql.Rows.Clear()
            Using da As New SqlClient.SqlDataAdapter(Sql_total, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                da.Fill(dtSql)
            End Using

            ' This mapping must stay identical to the per-situation one so the totals sheet
            ' matches the sum of the situation sheets.
            dtTotales.Rows.Clear()
            For Each x As DataRow In dtSql.Rows
                Dim Nuevo As DataRow = dtTotales.NewRow
                Nuevo("codigo") = x("codigo")
                Nuevo("descripcion") = GalteMex.oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(x("codigo")))
                Nuevo("cantidad") = x("suma_cantidad")
                Nuevo("remunerativo") = 0
                Nuevo("sac") = 0
                Nuevo("no_remunerativo") = 0
                Nuevo("asignacion_familiar") = 0
                Nuevo("retencion") = 0
                Nuevo("contribucion") = 0
                Nuevo("provision_sac") = 0
                Nuevo("orden") = 10000000 * CInt(x("tipo")) + CLng(x("codigo"))
                Select Case CUShort(x("tipo"))
                    Case 1 : Nuevo("remunerativo") = x("suma_monto")
                    Case 2 : Nuevo("remunerativo") = -CDec(x("suma_monto"))
                    Case 3 : Nuevo("sac") = x("suma_monto")
                    Case 4 : Nuevo("no_remunerativo") = x("suma_monto")
                    Case 5 : Nuevo("no_remunerativo") = x("suma_monto")
                    Case 6 : Nuevo("asignacion_familiar") = x("suma_monto")
                    Case 7 : Nuevo("retencion") = x("suma_monto")
                    Case 8 : Nuevo("contribucion") = x("suma_monto")
                    Case 9 : Nuevo("provision_sac") = x("suma_monto")
                End Select
                dtTotales.Rows.Add(Nuevo)
            Next

            For j = 0 To dtTotales.Rows.Count - 1
                For k = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                    xlsHoja.Cells(inicio + 1 + j, k + 1) = dtTotales.Rows(j).Item(Me.dtColumnasXLSX.Rows(k)("campo").ToString)
                Next
            Next

            For j = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                If Me.dtColumnasXLSX.Rows(j)("formato").ToString <> "" Then
                    xlsHoja.Range(xlsHoja.Cells(inicio + 1, j + 1), xlsHoja.Cells(inicio + dtTotales.Rows.Count, j + 1)).NumberFormat = Me.dtColumnasXLSX.Rows(j)("formato").ToString
                End If
            Next

            For j = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                If Me.dtColumnasXLSX.Rows(j)("alineado").ToString = "DERECHA" Then
                    xlsHoja.Range(xlsHoja.Cells(inicio, j + 1), xlsHoja.Cells(inicio + dtTotales.Rows.Count, j + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            With xlsHoja.Range(xlsHoja.Cells(inicio + dtTotales.Rows.Count, 1), xlsHoja.Cells(inicio + dtTotales.Rows.Count, Me.dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            xlsHoja.Range(xlsHoja.Cells(inicio, 1), xlsHoja.Cells(inicio + dtTotales.Rows.Count, xlsHoja.Columns.Count)).Columns.AutoFit()

            Me.Cursor = Cursors.Default

            ' A save error, such as a file that is open elsewhere, is shown to the user instead of
            ' ending the method, and it stops the file from being opened later.
            Try
                xlsLibro.SaveAs(Archivo)
                ExcelOK = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ExcelOK = False
            End Try
            ' Excel is released here and xlsApp is set to Nothing, which tells the Finally block
            ' that cleanup is already done.
            xlsLibro.Close()
            xlsApp.Quit()
            xlsApp = Nothing
            ' This message appears even when the save failed; only the opening of the file depends
            ' on ExcelOK.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If ExcelOK Then
                ' Process.Start on a file path opens the file with its associated application.
                System.Diagnostics.Process.Start(Archivo)
            End If
            Finally
                ' Restores the cursor on every path, including one left early by an exception.
                Me.Cursor = Cursors.Default
                ' xlsApp is still set only when an exception occurred before the normal cleanup.
                ' In that case the workbook is closed without saving so the Excel process does not
                ' stay open.
                If xlsApp IsNot Nothing Then
                    xlsLibro.Close(False)
                    xlsApp.Quit()
                End If
            End Try
        End If
    End Sub


End Class
