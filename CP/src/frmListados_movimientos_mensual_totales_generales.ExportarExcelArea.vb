' Exports payroll concept totals for the period in txtPeriodo to an Excel workbook through Office
' interop. It writes one worksheet per checked area in lvAreas, followed by a final "TOTAL
' GENERAL" sheet. Each sheet goes through the same steps: write company and period headings, write
' captions from dtColumnasXLSX, query SQL Server for summed quantity and amount per concept code
' and type, spread each amount into one type column of dtTotales, then write the rows sorted by
' type and code. dtColumnasXLSX decides which dtTotales fields appear, in what order, and with
' which number format and alignment. The workbook is saved only after every sheet is built, and
' the file is opened afterwards only when the save succeeds.
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports GalteMex
Imports GalteMex.Module1

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when no area is checked or when the save dialog is cancelled; otherwise builds,
    ''' saves and opens the workbook.
    ''' </summary>
    Private Sub Exportar_excel_area()
        If lvAreas.CheckedItems.Count() = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return
        End If

        ' dtMovimientos receives the grouped query result. It starts with no columns, so the first
        ' Fill creates them and later fills reuse them after Rows.Clear.
        Dim dtMovimientos As Data.DataTable
        Dim dtTotales As Data.DataTable
        dtMovimientos = New Data.DataTable

        ' dtTotales holds one output row per concept code and type. Its columns are the fields a
        ' "campo" value in dtColumnasXLSX can name, so a "campo" not declared here fails when the
        ' rows are written.
        dtTotales = New Data.DataTable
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

        ' Set to False only when SaveAs fails, which stops the file from being opened at the end.
        Dim seguir_guardando As Boolean = True
        Dim texto_archivo As String = ""

        ' The suggested file name is the fixed text followed by the year padded to four digits,
        ' the month padded to two and the liquidation number, all taken from txtPeriodo; for
        ' example, month 3 becomes "03".
        texto_archivo = "TOTALES GENERALES AGRUPADO POR AREA " & _
                            Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & _
                            Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & _
                            GetLiquidacionPeriodo(txtPeriodo.Text)

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = texto_archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then

            ' The suggested name is replaced by the full path chosen in the dialog, and that path
            ' is what SaveAs and Process.Start use.
            texto_archivo = SaveDlg.FileName
            Cursor = Cursors.WaitCursor
            ' Excel and the blank workbook are created before the Try, so the Catch below can
            ' close them if building any sheet fails.
            Dim App As New Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Workbook = App.Workbooks.Add
            Try

            Dim hoja As Microsoft.Office.Interop.Excel.Worksheet
            Dim fila As Integer


            Cursor = Cursors.WaitCursor

            For area_indice = 0 To lvAreas.CheckedItems.Count - 1
                Dim area = lvAreas.CheckedItems(area_indice)

                ' Sheets already in the new workbook are reused by 1-based index. A sheet is added
                ' after the previous one only once the index passes the count; the second
                ' positional argument of Add is After. Example: with one sheet present,
                ' area_indice 1 finds Count 1 < 2 and adds a sheet after sheet 1.
                If libro.Worksheets.Count >= area_indice + 1 Then
                    hoja = libro.Worksheets(area_indice + 1)
                Else
                    hoja = libro.Worksheets.Add(, libro.Worksheets(area_indice))
                End If
                ' The sheet takes the text of the item's third column as its name; Excel raises an
                ' error for a duplicate or invalid sheet name, which lands in the Catch.
                hoja.Name = area.SubItems(2).Text

                ' Rows 1 to 3 hold the values oTABLA_CUIT returns for REGISTRO_CUIT, and row 4
                ' stays blank.
                hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                hoja.Cells(5, 1) = "TOTALES GENERALES"
                hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
                hoja.Cells(6, 1) = "AGRUPADO POR AREA"
                hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
                ' The period heading joins the raw period text with the liquidation description
                ' and legajo group returned for the same year, month and liquidation.
                hoja.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & _
                    " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & _
                    " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
                hoja.Cells(8, 1) = "AREA: " & area.SubItems(1).Text & " - " & area.SubItems(2).Text
                hoja.Range(hoja.Cells(8, 1), hoja.Cells(8, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle


                ' On area sheets the caption row is 9 and data starts at row 10.
                fila = 9

                'CABECERAS
                For columna_esta = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Each row of dtColumnasXLSX becomes one Excel column, and its position gives
                    ' the column letter, so row 0 goes to column A with its "leyenda" as caption.
                    hoja.Cells(fila, columna_esta + 1) = dtColumnasXLSX.Rows(columna_esta).Item("leyenda")
                Next

                ' Top and bottom borders frame the caption row across exactly as many columns as
                ' dtColumnasXLSX has rows.
                With hoja.Range(hoja.Cells(fila, 1), hoja.Cells(fila, dtColumnasXLSX.Rows.Count))
                    .VerticalAlignment = XlVAlign.xlVAlignTop

                    With .Borders(XlBordersIndex.xlEdgeTop)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With

                    With .Borders(XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With
                End With

                'CABECERAS

                dtMovimientos.Rows.Clear()
                ' Sums quantity and amount per concept code and type for receipts of this CUIT,
                ' year and month whose receipt area equals the checked area. TIPO <= 9 keeps only
                ' the types the Select Case below maps. The area code goes in as a parameter,
                ' while the other values are concatenated into the text.
                Dim query As String = "SELECT " & _
                                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                                            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " & _
                                                "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
                                                    "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                                                    "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                                                    "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                                                    "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                        "WHERE " & _
                                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " " & _
                                            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " " & _
                                            "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA " & _
                                            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

                ' The adapter opens and closes its own connection during Fill, and the parameter
                ' value is the text of the item's second column.
                Using Adaptador As New SqlClient.SqlDataAdapter(query, CADENA_CONEXION_SQLSERVER)
                    Adaptador.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", area.SubItems(1).Text)
                    Adaptador.Fill(dtMovimientos)
                End Using

                ' Cleared for each sheet so it holds only this area's concepts.
                dtTotales.Rows.Clear()
                For Each reg As Data.DataRow In dtMovimientos.Rows
                    Dim rowTotales As Data.DataRow = dtTotales.NewRow

                    ' Lookup by column name falls back to a case-insensitive match, so lower-case
                    ' names reach the upper-case columns declared above and the SUMA_ aliases of
                    ' the query.
                    rowTotales("codigo") = reg.Item("codigo")
                    ' The description is fetched once per grouped row, using its concept code.
                    rowTotales("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(reg.Item("codigo")))
                    rowTotales("cantidad") = reg.Item("suma_cantidad")
                    ' Every amount column starts at zero, so only the column matching the type
                    ' carries the amount and the others show 0 rather than an empty cell.
                    rowTotales("remunerativo") = 0
                    rowTotales("sac") = 0
                    rowTotales("no_remunerativo") = 0
                    rowTotales("asignacion_familiar") = 0
                    rowTotales("retencion") = 0
                    rowTotales("contribucion") = 0
                    rowTotales("provision_sac") = 0
                    ' The sort key puts type first and code second. For example, type 3 with code
                    ' 120 gives 30,000,120, which sorts after every type 2 row. This order holds
                    ' only while codes stay below 10,000,000.
                    rowTotales("orden") = 10000000 * CInt(reg.Item("tipo")) + CLng(reg.Item("codigo"))
                    ' Each type fills exactly one column, and types 4 and 5 share no_remunerativo.
                    ' A type outside 1 to 9 that passes the query filter, such as 0, still yields
                    ' a row with every amount at zero.
                    Select Case CUShort(reg.Item("tipo"))
                        Case 1 'REMUNERATIVO 
                            rowTotales("remunerativo") = reg.Item("suma_monto")
                        Case 2 'REMUNERATIVO NO ANTIG
                            ' Type 2 amounts are stored with the sign flipped, so a summed 1500 is
                            ' written as -1500 in remunerativo.
                            rowTotales("remunerativo") = -CDec(reg.Item("suma_monto"))
                        Case 3 'SAC
                            rowTotales("sac") = reg.Item("suma_monto")
                        Case 4 'NO REMUNERATIVO
                            rowTotales("no_remunerativo") = reg.Item("suma_monto")
                        Case 5 'NO REMUNERATIVO NO SAC
                            rowTotales("no_remunerativo") = reg.Item("suma_monto")
                        Case 6 'ASIGNACIONES FAMILIARES
                            rowTotales("asignacion_familiar") = reg.Item("suma_monto")
                        Case 7 'RETENCIONES
                            rowTotales("retencion") = reg.Item("suma_monto")
                        Case 8 'CONTRIBUCION
                            rowTotales("contribucion") = reg.Item("suma_monto")
                        Case 9 'PROVISION SAC
                            rowTotales("provision_sac") = reg.Item("suma_monto")
                    End Select

                    dtTotales.Rows.Add(rowTotales)

                Next

                ' Rows are read back through DefaultView, which applies this sort.
                ' dtTotales.Rows.Count serves as the row count because the view has no filter and
                ' holds the same rows.
                dtTotales.DefaultView.Sort = "ORDEN"
                For fila_totales = 0 To dtTotales.Rows.Count - 1
                    For columna_esta = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Each cell takes the dtTotales field named by the "campo" of that
                        ' column's definition, written from the row after the captions downward.
                        hoja.Cells(fila + 1 + fila_totales, columna_esta + 1) = dtTotales.DefaultView(fila_totales).Item(dtColumnasXLSX.Rows(columna_esta).Item("campo").ToString)
                    Next
                Next

                'FORMATO DE COLUMNA
                For columna_esta = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' A blank "formato" leaves Excel's default; otherwise the format applies to
                    ' the data rows only, not to the caption.
                    If dtColumnasXLSX.Rows(columna_esta).Item("formato").ToString <> "" Then
                        hoja.Range(hoja.Cells(fila + 1, columna_esta + 1), hoja.Cells(fila + dtTotales.Rows.Count, columna_esta + 1)).NumberFormat = dtColumnasXLSX.Rows(columna_esta).Item("formato").ToString
                    End If
                Next
                'ALINEACION DE COLUMNA
                For columna_esta = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Only the exact value "DERECHA" gives right alignment, applied from the
                    ' caption row down to the last data row.
                    If dtColumnasXLSX.Rows(columna_esta).Item("alineado").ToString = "DERECHA" Then
                        hoja.Range(hoja.Cells(fila, columna_esta + 1), hoja.Cells(fila + dtTotales.Rows.Count, columna_esta + 1)).HorizontalAlignment = XlHAlign.xlHAlignRight
                    End If
                Next

                'linea de cierre
                With hoja.Range(hoja.Cells(fila + dtTotales.Rows.Count, 1), hoja.Cells(fila + dtTotales.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(XlBordersIndex.xlEdgeBottom)
                    ' The closing border sits under row fila plus the row count, which is the last
                    ' data row; when there are no rows it falls under the caption row.
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                End With
                'linea de cierre

                hoja.Range(hoja.Cells(fila, 1), hoja.Cells(fila + dtTotales.Rows.Count, hoja.Columns.Count)).Columns.Autofit()

            Next

            ' The total sheet goes right after the last area sheet. It reuses a sheet still
            ' present at that index, or else adds one after the last area sheet.
            If libro.Worksheets.Count >= lvAreas.CheckedItems.Count + 1 Then
                hoja = libro.Worksheets(lvAreas.CheckedItems.Count + 1)
            Else
                hoja = libro.Worksheets.Add(, libro.Worksheets(lvAreas.CheckedItems.Count))
            End If
            hoja.Name = "TOTAL GENERAL"

            hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            hoja.Cells(5, 1) = "TOTALES GENERALES"
            hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
            ' The total sheet has no row 6 caption and no area line, so its captions sit on row 8
            ' and data starts at row 9.
            hoja.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & _
                " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & _
                " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            fila = 8

            'CABECERAS
            For columna_esta = 0 To dtColumnasXLSX.Rows.Count - 1
                hoja.Cells(fila, columna_esta + 1) = dtColumnasXLSX.Rows(columna_esta).Item("leyenda")
            Next

            With hoja.Range(hoja.Cells(fila, 1), hoja.Cells(fila, dtColumnasXLSX.Rows.Count))
                .VerticalAlignment = XlVAlign.xlVAlignTop

                With .Borders(XlBordersIndex.xlEdgeTop)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                End With

                With .Borders(XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                End With
            End With

            'CABECERAS
            Dim AREAS_X As String
            ' Holds the values for the area filter, and each value's list index is the suffix of
            ' its parameter name.
            Dim parametros_areas As New List(Of String)
            ' When every listed area is checked, the filter is the always-true " 1 = 1 ", so
            ' receipts of any area code count, not only those shown in the list.
            AREAS_X = " 1 = 1 "

            If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
                AREAS_X = "("
                For Each area As ListViewItem In lvAreas.CheckedItems
                    ' The parameter name uses the count before Add, giving @AREA0, @AREA1 and so
                    ' on, in the same order as the values.
                    AREAS_X = AREAS_X & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @AREA" & parametros_areas.Count & " OR "
                    parametros_areas.Add(area.SubItems(1).Text)
                Next
                ' Drops the trailing " OR " (four characters) and closes the group. With two areas
                ' the result is "(...CODIGO_AREA = @AREA0 OR ...CODIGO_AREA = @AREA1)".
                AREAS_X = Strings.Left(AREAS_X, AREAS_X.Length - 4) & ")"
            End If
            Dim query_totales As String = ""

            ' Same grouping as the per-area query but with the combined area filter, so a code
            ' used in several areas collapses into one row with summed values.
            query_totales = "SELECT " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                                        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " & _
                                            "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
                                                "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                                                "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                                                "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                                                "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                    "WHERE " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " " & _
                                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " " & _
                                        "AND (" & AREAS_X & ") " & _
                                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            dtMovimientos.Rows.Clear()
            Using Adaptador As New SqlClient.SqlDataAdapter(query_totales, CADENA_CONEXION_SQLSERVER)
                ' Parameters are bound in list order; under the " 1 = 1 " filter the list is empty
                ' and none are added.
                For indice_area = 0 To parametros_areas.Count - 1
                    Adaptador.SelectCommand.Parameters.AddWithValue("@AREA" & indice_area, parametros_areas(indice_area))
                Next
                Adaptador.Fill(dtMovimientos)
            End Using

            dtTotales.Rows.Clear()
            For Each reg As Data.DataRow In dtMovimientos.Rows
                Dim rowTotales As Data.DataRow = dtTotales.NewRow

                rowTotales("codigo") = reg.Item("codigo")
                rowTotales("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(reg.Item("codigo")))
                rowTotales("cantidad") = reg.Item("suma_cantidad")
                rowTotales("remunerativo") = 0
                rowTotales("sac") = 0
                rowTotales("no_remunerativo") = 0
                rowTotales("asignacion_familiar") = 0
                rowTotales("retencion") = 0
                rowTotales("contribucion") = 0
                rowTotales("provision_sac") = 0
                rowTotales("orden") = 10000000 * CInt(reg.Item("tipo")) + CLng(reg.Item("codigo"))
                ' The type-to-column mapping repeats the one used for area sheets; both copies
                ' have to change together for area and total figures to agree.
                Select Case CUShort(reg.Item("tipo"))
                    Case 1 'REMUNERATIVO 
                        rowTotales("remunerativo") = reg.Item("suma_monto")
                    Case 2 'REMUNERATIVO NO ANTIG
                        rowTotales("remunerativo") = -CDec(reg.Item("suma_monto"))
                    Case 3 'SAC
                        rowTotales("sac") = reg.Item("suma_monto")
                    Case 4 'NO REMUNERATIVO
                        rowTotales("no_remunerativo") = reg.Item("suma_monto")
                    Case 5 'NO REMUNERATIVO NO SAC
                        rowTotales("no_remunerativo") = reg.Item("suma_monto")
                    Case 6 'ASIGNACIONES FAMILIARES
                        rowTotales("asignacion_familiar") = reg.Item("suma_monto")
                    Case 7 'RETENCIONES
                        rowTotales("retencion") = reg.Item("suma_monto")
                    Case 8 'CONTRIBUCION
                        rowTotales("contribucion") = reg.Item("suma_monto")
                    Case 9 'PROVISION SAC
                        rowTotales("provision_sac") = reg.Item("suma_monto")
                End Select

                dtTotales.Rows.Add(rowTotales)

            Next

            dtTotales.DefaultView.Sort = "ORDEN"
            For fila_totales = 0 To dtTotales.Rows.Count - 1
                For columna_esta = 0 To dtColumnasXLSX.Rows.Count - 1
                    hoja.Cells(fila + 1 + fila_totales, columna_esta + 1) = dtTotales.DefaultView(fila_totales).Item(dtColumnasXLSX.Rows(columna_esta).Item("campo").ToString)
                Next
            Next

            'FORMATO DE COLUMNA
            For columna_esta = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(columna_esta).Item("formato").ToString <> "" Then
                    hoja.Range(hoja.Cells(fila + 1, columna_esta + 1), hoja.Cells(fila + dtTotales.Rows.Count, columna_esta + 1)).NumberFormat = dtColumnasXLSX.Rows(columna_esta).Item("formato").ToString
                End If
            Next
            'ALINEACION DE COLUMNA
            For columna_esta = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(columna_esta).Item("alineado").ToString = "DERECHA" Then
                    hoja.Range(hoja.Cells(fila, columna_esta + 1), hoja.Cells(fila + dtTotales.Rows.Count, columna_esta + 1)).HorizontalAlignment = XlHAlign.xlHAlignRight
                End If
            Next

            'linea de cierre
            With hoja.Range(hoja.Cells(fila + dtTotales.Rows.Count, 1), hoja.Cells(fila + dtTotales.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = XlColorIndex.xlColorIndexAutomatic
            End With
            'linea de cierre

            hoja.Range(hoja.Cells(fila, 1), hoja.Cells(fila + dtTotales.Rows.Count, hoja.Columns.Count)).Columns.Autofit()

            Cursor = Cursors.Default
            Catch
                ' Any failure while building closes the workbook without saving and quits Excel
                ' before the exception goes back to the caller, so nothing is written to disk.
                libro.Close(False)
                App.Quit()
                Throw
            End Try

            Try
                ' Saves to the dialog path. A failure is reported in a message box, and execution
                ' carries on to close Excel.
                libro.SaveAs(texto_archivo)
                seguir_guardando = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                seguir_guardando = False
            End Try

            ' Excel is closed and quit whether or not the save worked.
            libro.Close()
            App.Quit()
            App = Nothing

            ' This message is shown even after a failed save.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If seguir_guardando = True Then
                ' Opens the saved file with the program associated with the .xlsx extension.
                Process.Start(texto_archivo)
            End If


        End If
    End Sub

End Class
