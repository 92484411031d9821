' Exports payroll concept totals for one liquidation period to an Excel workbook, with one sheet
' per situation code checked in lvSituacion and a final "TOTAL GENERAL" sheet. For each sheet the
' routine runs a grouped SQL query into tabladdd, maps every result row into the typed table
' Data.TOTALES_GENERALES, and then copies that table cell by cell into the worksheet. Both tables
' are cleared and reused for each sheet, so each sheet holds only its own query result. Excel is
' driven through COM interop. If building the sheets fails, the workbook is closed unsaved and the
' error is rethrown; otherwise the user's chosen path gets the saved file, which is then opened.
Imports System.Diagnostics
Imports System.Data.SqlClient
Imports GalteMex
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits System.Windows.Forms.Form

#Region "EXCEL"

    Private Sub Exportar_excel_situacion_revista()

        ' The export needs at least one checked situation, because each checked item becomes a
        ' sheet and feeds the filter of the total sheet.
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Header row index of the current sheet: 9 on situation sheets and 8 on the total sheet.
        ' Data rows start at fila + 1.
        Dim fila As Integer

        '-------------------------------------------------
        'DECLARO UN DATATABLE
        Dim tabladdd As New DataTable
        'DECLARO UN NUEVO DATA SET
        Dim Data As New DataSetSJ_Listados_movimientos_totales_generales

        ' Set to False only when SaveAs fails, which suppresses the success message and the
        ' opening of the file.
        Dim APROBACION_EXPORTACION As Boolean = True

        '-------------------------------------------------
        'DEFINO EL RECORDSET DE CONCEPTOS
        Dim SQL_COMPLEMENTO_CONCEPTO As String
        ' Holds the query of the total sheet, built with or without a situation filter.
        Dim SQL_CONCEPTOS As String

        ' Reused for two things: first the suggested file name, then the full path the user chose
        ' in the dialog.
        Dim SQL As String = ""

        ' The year is padded to four digits and the month to two, so month 3 becomes "03" in the
        ' suggested name, followed by the liquidation number.
        SQL = "TOTALES GENERALES AGRUPADO POR SITUACION DE REVISTA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & GetLiquidacionPeriodo(txtPeriodo.Text)
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = SQL
        ' The dialog opens in the user's documents folder.
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Cancelling the dialog skips the whole export without starting Excel.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            SQL = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            ' Starts an Excel instance and adds one workbook to it; all sheets are written into
            ' this workbook before it is saved.
            Dim ObjetoExcel As New Excel.Application
            Dim LibroExcel As Excel.Workbook = ObjetoExcel.Workbooks.Add()
            Me.Cursor = Cursors.WaitCursor
            Dim HojaExcel As Excel.Worksheet
            Try

            '-------------------------------------------------------------------------------
            'DESGLOSE POR LOS TOTALES Y SITUACIONES SELECCIONADAS---------------------------

            For i As Integer = 0 To lvSituacion.CheckedItems.Count - 1
                ' SubItems(1) holds the situation code. It names the sheet, fills the header line
                ' and filters the query.
                Dim SITUACION As ListViewItem = lvSituacion.CheckedItems.Item(i)

                'DECLARO E INSTANCIO UNA NUEVA HOJA DE EXCEL
                If LibroExcel.Worksheets.Count >= i + 1 Then
                    ' Reuses the sheets that a new workbook already has. Once they run out, a
                    ' sheet is added after sheet i, so the situation sheets stay in the order of
                    ' the checked items.
                    HojaExcel = LibroExcel.Worksheets(i + 1)
                Else
                    ' Worksheets.Add takes Before, After, Count and Type. Only After is passed
                    ' here, which places the new sheet right after the previous situation sheet.
                    HojaExcel = LibroExcel.Worksheets.Add(, LibroExcel.Worksheets(i), , )
                End If

                '-------------------------------------------------
                'DEFINO EL NOMBRE DE LA HOJA
                HojaExcel.Name = SITUACION.SubItems.Item(1).Text
                '------------------------------------------------------------------

                '-------------------------------------------------
                HojaExcel.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                '-------------------------------------------------
                HojaExcel.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                '-------------------------------------------------
                HojaExcel.Cells(3, 1) = "CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                '-------------------------------------------------
                HojaExcel.Cells(5, 1) = "TOTALES GENERALES"
                ' A one-cell range is used only so the underline can be applied to cell (5,1).
                HojaExcel.Range(HojaExcel.Cells(5, 1), HojaExcel.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                '-------------------------------------------------
                HojaExcel.Cells(6, 1) = "AGRUPADO POR SITUACION DE REVISTA"
                HojaExcel.Range(HojaExcel.Cells(6, 1), HojaExcel.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                '-------------------------------------------------
                HojaExcel.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                HojaExcel.Range(HojaExcel.Cells(7, 1), HojaExcel.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                '-------------------------
                HojaExcel.Cells(8, 1) = "SITUACION: " & SITUACION.SubItems.Item(1).Text & " - " & oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(SITUACION.SubItems.Item(1).Text)
                ' Row 8 shows the situation code next to its description, looked up by that code.
                HojaExcel.Range(HojaExcel.Cells(8, 1), HojaExcel.Cells(8, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Rows 1–8 hold the heading, so column names go on row 9 and data starts on row
                ' 10.
                fila = 9

                '-------------------------
                'RECORRO COLOCANDO LAS CABEZAS
                For AUXILIAR_1 As Integer = 0 To Data.TOTALES_GENERALES.Columns.Count - 1
                    ' Column titles are the DataTable column names, so the sheet's column order
                    ' always follows the column order of Data.TOTALES_GENERALES.
                    HojaExcel.Cells(fila, AUXILIAR_1 + 1) = Data.TOTALES_GENERALES.Columns(AUXILIAR_1).ColumnName
                Next
                '-------------------------
                With HojaExcel.Range(HojaExcel.Cells(fila, 1), HojaExcel.Cells(fila, Data.TOTALES_GENERALES.Columns.Count))
                    ' The header row gets top-aligned text and a continuous line above and below
                    ' it.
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
                '-------------------------

                tabladdd.Rows.Clear()
                ' Each situation opens its own connection, which the Using block closes after the
                ' fill. tabladdd is emptied just before this so rows from the previous situation
                ' do not pile up.
                Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    conn.Open()
                    ' Sums CANTIDAD and MONTO for each CODIGO and TIPO of the concept lines. The
                    ' lines are joined to their receipt on CUIT, year, month, liquidation and
                    ' legajo, so the situation code on the receipt can filter them. Only TIPO
                    ' values up to 9 are read. CShort throws if the subitem text is not a whole
                    ' number in Short range, and the outer Catch then closes Excel.
                    Using da As New SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = " & CShort(SITUACION.SubItems.Item(1).Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", conn)
                        ' Fill adds rows to tabladdd and creates its columns on the first call;
                        ' later fills with the same result shape only add rows.
                        da.Fill(tabladdd)
                    End Using
                End Using

                ' Clearing the typed table makes each sheet show only the current situation's
                ' totals.
                Data.TOTALES_GENERALES.Rows.Clear()
                For Each KK_TOTALES_GENERALES As DataRow In tabladdd.Rows
                    ' Builds one output row for each CODIGO/TIPO group returned by the query.
                    Dim EGC_TOTALES_GENERALES As DataRow = Data.TOTALES_GENERALES.NewRow
                    EGC_TOTALES_GENERALES.Item("CODIGO") = KK_TOTALES_GENERALES.Item("codigo")
                    ' Description is looked up per concept code; the query itself returns only
                    ' codes and sums.
                    EGC_TOTALES_GENERALES.Item("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(KK_TOTALES_GENERALES.Item("codigo"))
                    EGC_TOTALES_GENERALES.Item("CANTIDAD") = KK_TOTALES_GENERALES.Item("suma_cantidad")
                    ' Every amount column starts at zero so that the Select Case below only has to
                    ' fill the one column that matches the TIPO. A TIPO of 0 matches no Case and
                    ' leaves every amount at zero.
                    EGC_TOTALES_GENERALES.Item("REMUNERATIVO") = 0
                    EGC_TOTALES_GENERALES.Item("SAC") = 0
                    EGC_TOTALES_GENERALES.Item("NO_REMUNERATIVO") = 0
                    EGC_TOTALES_GENERALES.Item("ASIGNACION_FAMILIAR") = 0
                    EGC_TOTALES_GENERALES.Item("RETENCION") = 0
                    EGC_TOTALES_GENERALES.Item("CONTRIBUCION") = 0
                    ' Right after these defaults, ORDEN is set to TIPO × 10,000,000 + CODIGO. For
                    ' example, TIPO 3 with CODIGO 150 gives 30000150, so sorting on ORDEN groups
                    ' rows by type first and then by code while codes stay below 10,000,000.
                    EGC_TOTALES_GENERALES.Item("PROVISION_SAC") = 0

                    '-------------------------------------------------
                    'DEFINO EL ORDEN RECORTANDO EL TIPO COMO PREFIJO DEL CODIGO
                    EGC_TOTALES_GENERALES.Item("ORDEN") = 10000000 * CInt(KK_TOTALES_GENERALES.Item("tipo")) + CLng(KK_TOTALES_GENERALES.Item("codigo"))
                    '-------------------------------------------------

                    Select Case CUShort(KK_TOTALES_GENERALES.Item("tipo"))
                        ' Each TIPO from 1 to 9 sends suma_monto into one amount column. Types 4
                        ' and 5 both go into NO_REMUNERATIVO, and types 1 and 2 share
                        ' REMUNERATIVO.
                        Case 1
                            EGC_TOTALES_GENERALES.Item("REMUNERATIVO") = KK_TOTALES_GENERALES.Item("suma_monto")
                        Case 2
                            ' TIPO 2 amounts are negated into REMUNERATIVO, so a sum of 500 is
                            ' shown as -500 and offsets the TIPO 1 amounts in the same column.
                            EGC_TOTALES_GENERALES.Item("REMUNERATIVO") = -CDec(KK_TOTALES_GENERALES.Item("suma_monto"))
                        Case 3
                            EGC_TOTALES_GENERALES.Item("SAC") = KK_TOTALES_GENERALES.Item("suma_monto")
                        Case 4
                            EGC_TOTALES_GENERALES.Item("NO_REMUNERATIVO") = KK_TOTALES_GENERALES.Item("suma_monto")
                        Case 5
                            EGC_TOTALES_GENERALES.Item("NO_REMUNERATIVO") = KK_TOTALES_GENERALES.Item("suma_monto")
                        Case 6
                            EGC_TOTALES_GENERALES.Item("ASIGNACION_FAMILIAR") = KK_TOTALES_GENERALES.Item("suma_monto")
                        Case 7
                            EGC_TOTALES_GENERALES.Item("RETENCION") = KK_TOTALES_GENERALES.Item("suma_monto")
                        Case 8
                            EGC_TOTALES_GENERALES.Item("CONTRIBUCION") = KK_TOTALES_GENERALES.Item("suma_monto")
                        Case 9
                            EGC_TOTALES_GENERALES.Item("PROVISION_SAC") = KK_TOTALES_GENERALES.Item("suma_monto")
                    End Select

                    ' Rows are written in the order the query returned them; the code applies no
                    ' sort on ORDEN.
                    Data.TOTALES_GENERALES.Rows.Add(EGC_TOTALES_GENERALES)

                Next

                '-------------------------
                'RECORRO COLOCANDO LOS DATOS
                For AUXILIAR_1 As Integer = 0 To Data.TOTALES_GENERALES.Rows.Count - 1
                    For AUXILIAR_2 As Integer = 0 To Data.TOTALES_GENERALES.Columns.Count - 1
                        ' Row AUXILIAR_1 of the table lands on sheet row fila + 1 + AUXILIAR_1.
                        ' With fila = 9, the first data row goes to row 10, and columns map index
                        ' 0 to column A.
                        HojaExcel.Cells(fila + 1 + AUXILIAR_1, AUXILIAR_2 + 1) = Data.TOTALES_GENERALES.Rows(AUXILIAR_1)(Data.TOTALES_GENERALES.Columns(AUXILIAR_2).ColumnName)
                    Next
                Next
                '-------------------------
                For AUXILIAR_2 As Integer = 0 To Data.TOTALES_GENERALES.Columns.Count - 1
                    ' Only Decimal columns get the thousands-separated two-decimal format, and
                    ' only on the data rows from fila + 1 to fila + Rows.Count.
                    If Data.TOTALES_GENERALES.Columns(AUXILIAR_2).DataType = GetType(Decimal) Then
                        With HojaExcel.Range(HojaExcel.Cells(fila + 1, AUXILIAR_2 + 1), HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, AUXILIAR_2 + 1))
                            .NumberFormat = "###,###,##0.00"
                        End With
                    End If
                Next
                '-------------------------
                For AUXILIAR_2 As Integer = 0 To Data.TOTALES_GENERALES.Columns.Count - 1
                    ' Right alignment for Decimal columns starts at fila, so the column title
                    ' lines up with the numbers below it.
                    If Data.TOTALES_GENERALES.Columns(AUXILIAR_2).DataType = GetType(Decimal) Then
                        With HojaExcel.Range(HojaExcel.Cells(fila, AUXILIAR_2 + 1), HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, AUXILIAR_2 + 1))
                            .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                        End With
                    End If
                Next
                '-------------------------
                With HojaExcel.Range(HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, 1), HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, Data.TOTALES_GENERALES.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                '-------------------------
                HojaExcel.Range(HojaExcel.Cells(fila, 1), HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, HojaExcel.Columns.Count)).Columns.AutoFit()
                '-------------------------------------------------
            Next

            '-------------------------------------------------------------------------------
            'TOTAL GENERAL------------------------------------------------------------------

            'DECLARO E INSTANCIO UNA NUEVA HOJA DE EXCEL
            If LibroExcel.Worksheets.Count >= lvSituacion.CheckedItems.Count + 1 Then
                ' The total sheet comes right after the last situation sheet. An existing default
                ' sheet is reused if the workbook still has one at that position.
                HojaExcel = LibroExcel.Worksheets(lvSituacion.CheckedItems.Count + 1)
            Else
                ' When no sheet is left, a new one is added after the sheet whose index equals the
                ' number of checked items, which is the last situation sheet.
                HojaExcel = LibroExcel.Worksheets.Add(, LibroExcel.Worksheets(lvSituacion.CheckedItems.Count), , )
            End If

            '-------------------------------------------------
            'DEFINO EL NOMBRE DE LA HOJA
            HojaExcel.Name = "TOTAL GENERAL"
            '------------------------------------------------------------------

            '-------------------------------------------------
            HojaExcel.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            '-------------------------------------------------
            HojaExcel.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            '-------------------------------------------------
            HojaExcel.Cells(3, 1) = "CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            '-------------------------------------------------
            HojaExcel.Cells(5, 1) = "TOTALES GENERALES"
            HojaExcel.Range(HojaExcel.Cells(5, 1), HojaExcel.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            '-------------------------------------------------
            HojaExcel.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            ' The header goes on row 8 because the total sheet has no situation line, so data
            ' starts on row 9.
            fila = 8

            '-------------------------
            'RECORRO COLOCANDO LAS CABEZAS
            For AUXILIAR_1 As Integer = 0 To Data.TOTALES_GENERALES.Columns.Count - 1
                HojaExcel.Cells(fila, AUXILIAR_1 + 1) = Data.TOTALES_GENERALES.Columns(AUXILIAR_1).ColumnName
            Next
            '-------------------------
            With HojaExcel.Range(HojaExcel.Cells(fila, 1), HojaExcel.Cells(fila, Data.TOTALES_GENERALES.Columns.Count))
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
            '-------------------------

            SQL_COMPLEMENTO_CONCEPTO = ""
            ' A situation filter is built only when some items are left unchecked. When every item
            ' is checked, the query has no situation condition at all.
            If Not lvSituacion.CheckedItems.Count = lvSituacion.Items.Count Then
                SQL_COMPLEMENTO_CONCEPTO = "("
                For Each KKK As ListViewItem In lvSituacion.CheckedItems
                    ' Each checked code adds one equality joined with " OR ".
                    SQL_COMPLEMENTO_CONCEPTO = SQL_COMPLEMENTO_CONCEPTO & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = " & CShort(KKK.SubItems.Item(1).Text) & " OR "
                Next
                ' Removes the trailing " OR " (four characters) and closes the parenthesis. Codes
                ' 1 and 3 give "(SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = 1 OR
                ' SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = 3)".
                SQL_COMPLEMENTO_CONCEPTO = Strings.Left(SQL_COMPLEMENTO_CONCEPTO, SQL_COMPLEMENTO_CONCEPTO.Length - 4) & ")"
            End If

            'DEFINO EL CRITERIO DE BUSQUEDA DE CONCEPTROS SEGUN LOS FILTROS DE SITUACIONES DE REVISTA
            SQL_CONCEPTOS = ""
            ' A non-empty filter means only some situations are checked. The filter is wrapped in
            ' one more pair of parentheses inside the WHERE clause.
            If Not SQL_COMPLEMENTO_CONCEPTO = "" Then
                ' Same grouped query as the per-situation one, but matching any of the checked
                ' situation codes instead of a single one.
                SQL_CONCEPTOS = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND (" & SQL_COMPLEMENTO_CONCEPTO & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                ' When every item is checked, the sums cover all receipts of the period for this
                ' CUIT, whatever their situation.
                SQL_CONCEPTOS = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If

            ' Rows of the last situation are removed so the totals come only from this query.
            tabladdd.Rows.Clear()
            Using conn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                conn.Open()
                Using da As New SqlDataAdapter(SQL_CONCEPTOS, conn)
                    da.Fill(tabladdd)
                End Using
            End Using

            ' The typed table is emptied again before the combined totals are mapped, using the
            ' same rules as the situation sheets.
            Data.TOTALES_GENERALES.Rows.Clear()
            For Each KK_TOTALES_GENERALES As DataRow In tabladdd.Rows
                Dim EGC_TOTALES_GENERALES As DataRow = Data.TOTALES_GENERALES.NewRow
                EGC_TOTALES_GENERALES.Item("CODIGO") = KK_TOTALES_GENERALES.Item("codigo")
                EGC_TOTALES_GENERALES.Item("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(KK_TOTALES_GENERALES.Item("codigo"))
                EGC_TOTALES_GENERALES.Item("CANTIDAD") = KK_TOTALES_GENERALES.Item("suma_cantidad")
                ' Zero defaults as before, so only the column chosen by TIPO holds a non-zero
                ' amount.
                EGC_TOTALES_GENERALES.Item("REMUNERATIVO") = 0
                EGC_TOTALES_GENERALES.Item("SAC") = 0
                EGC_TOTALES_GENERALES.Item("NO_REMUNERATIVO") = 0
                EGC_TOTALES_GENERALES.Item("ASIGNACION_FAMILIAR") = 0
                EGC_TOTALES_GENERALES.Item("RETENCION") = 0
                EGC_TOTALES_GENERALES.Item("CONTRIBUCION") = 0
                EGC_TOTALES_GENERALES.Item("PROVISION_SAC") = 0

                '-------------------------------------------------
                'DEFINO EL ORDEN RECORTANDO EL TIPO COMO PREFIJO DEL CODIGO
                EGC_TOTALES_GENERALES.Item("ORDEN") = 10000000 * CInt(KK_TOTALES_GENERALES.Item("tipo")) + CLng(KK_TOTALES_GENERALES.Item("codigo"))
                '-------------------------------------------------


                Select Case CUShort(KK_TOTALES_GENERALES.Item("tipo"))
                    ' Same TIPO-to-column mapping as the situation sheets, so the total sheet's
                    ' columns mean the same thing.
                    Case 1
                        EGC_TOTALES_GENERALES.Item("REMUNERATIVO") = KK_TOTALES_GENERALES.Item("suma_monto")
                    Case 2
                        ' TIPO 2 is again negated into REMUNERATIVO.
                        EGC_TOTALES_GENERALES.Item("REMUNERATIVO") = -CDec(KK_TOTALES_GENERALES.Item("suma_monto"))
                    Case 3
                        EGC_TOTALES_GENERALES.Item("SAC") = KK_TOTALES_GENERALES.Item("suma_monto")
                    Case 4
                        EGC_TOTALES_GENERALES.Item("NO_REMUNERATIVO") = KK_TOTALES_GENERALES.Item("suma_monto")
                    Case 5
                        EGC_TOTALES_GENERALES.Item("NO_REMUNERATIVO") = KK_TOTALES_GENERALES.Item("suma_monto")
                    Case 6
                        EGC_TOTALES_GENERALES.Item("ASIGNACION_FAMILIAR") = KK_TOTALES_GENERALES.Item("suma_monto")
                    Case 7
                        EGC_TOTALES_GENERALES.Item("RETENCION") = KK_TOTALES_GENERALES.Item("suma_monto")
                    Case 8
                        EGC_TOTALES_GENERALES.Item("CONTRIBUCION") = KK_TOTALES_GENERALES.Item("suma_monto")
                    Case 9
                        EGC_TOTALES_GENERALES.Item("PROVISION_SAC") = KK_TOTALES_GENERALES.Item("suma_monto")
                End Select

                Data.TOTALES_GENERALES.Rows.Add(EGC_TOTALES_GENERALES)

            Next

            '-------------------------
            'RECORRO COLOCANDO LOS DATOS
            For AUXILIAR_1 As Integer = 0 To Data.TOTALES_GENERALES.Rows.Count - 1
                For AUXILIAR_2 As Integer = 0 To Data.TOTALES_GENERALES.Columns.Count - 1
                    ' The total sheet has header row 8, so the first data row goes to row 9.
                    HojaExcel.Cells(fila + 1 + AUXILIAR_1, AUXILIAR_2 + 1) = Data.TOTALES_GENERALES.Rows(AUXILIAR_1)(Data.TOTALES_GENERALES.Columns(AUXILIAR_2).ColumnName)
                Next
            Next
            '-------------------------
            For AUXILIAR_2 As Integer = 0 To Data.TOTALES_GENERALES.Columns.Count - 1
                If Data.TOTALES_GENERALES.Columns(AUXILIAR_2).DataType = GetType(Decimal) Then
                    ' Number format for Decimal columns, data rows only.
                    With HojaExcel.Range(HojaExcel.Cells(fila + 1, AUXILIAR_2 + 1), HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, AUXILIAR_2 + 1))
                        .NumberFormat = "###,###,##0.00"
                    End With
                End If
            Next
            '-------------------------
            For AUXILIAR_2 As Integer = 0 To Data.TOTALES_GENERALES.Columns.Count - 1
                If Data.TOTALES_GENERALES.Columns(AUXILIAR_2).DataType = GetType(Decimal) Then
                    ' Right alignment starts at the header row, as on the situation sheets.
                    With HojaExcel.Range(HojaExcel.Cells(fila, AUXILIAR_2 + 1), HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, AUXILIAR_2 + 1))
                        .HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    End With
                End If
            Next
            '-------------------------
            With HojaExcel.Range(HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, 1), HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, Data.TOTALES_GENERALES.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                ' Underlines the last data row of the total sheet.
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            '-------------------------
            HojaExcel.Range(HojaExcel.Cells(fila, 1), HojaExcel.Cells(fila + Data.TOTALES_GENERALES.Rows.Count, HojaExcel.Columns.Count)).Columns.AutoFit()
            '-------------------------------------------------

            Catch
                ' Any failure while building sheets restores the cursor, closes the workbook
                ' without saving and quits Excel before rethrowing, so no export file is written.
                Me.Cursor = Cursors.Default
                LibroExcel.Close(False)
                ObjetoExcel.Quit()
                Throw
            End Try

            ' The cursor is reset here because everything after this point is saving and closing.
            Me.Cursor = Cursors.Default

            Try
                ' Saves to the path chosen in the dialog. A failure here is shown to the user
                ' instead of being rethrown.
                LibroExcel.SaveAs(SQL)
                APROBACION_EXPORTACION = True
            Catch ex As Exception
                ' Shows the save error and marks the export as failed, so the file is not opened.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                APROBACION_EXPORTACION = False
            End Try

            ' Runs after both a successful and a failed save, so Excel is shut down in either
            ' case.
            LibroExcel.Close()
            ObjetoExcel.Quit()
            ObjetoExcel = Nothing
            ' The success message and the opening of the file both depend on SaveAs having
            ' succeeded.
            If APROBACION_EXPORTACION = True Then MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If APROBACION_EXPORTACION = True Then
                ' Opens the saved workbook with the program the system associates with .XLSX
                ' files.
                Process.Start(SQL)
            End If
        End If
    End Sub

#End Region

End Class
