' Builds an Excel workbook of summed payroll concept totals for a period range: one worksheet for
' each area checked in lvAreas, then a final "TOTAL GENERAL" sheet that covers all the checked
' areas together. For each sheet, a grouped SQL query sums quantity and amount per concept code
' and type into the shared Tabla. Each result row is then copied into Tabla_Exportar, with the
' amount placed in the column chosen by the concept type, sorted by a computed ORDEN key and
' written below a header block. Both DataTables are reused for every sheet and cleared before each
' refill. Excel is driven through COM Interop, and the file is saved to the path picked in
' SaveDlg.
Imports System.Data.SqlClient
Imports GalteMex.mSJ_TIPOS
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex

Partial Public Class frmSJ_Listados_movimientos_periodos_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs entirely on the UI thread, so the form stays unresponsive while Excel builds the
    ''' sheets; only the cursor change signals that work is in progress.
    ''' </summary>
    Private Sub Exportar_por_area()

        ' Guard clause: with no checked area there is nothing to export, so it returns before
        ' showing the save dialog or starting Excel.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' Receives the raw grouped query results; the first Fill creates its CODIGO, TIPO,
        ' SUMA_CANTIDAD and SUMA_MONTO columns, and later fills reuse that schema.
        Dim Tabla As New DataTable
        ' The column order here is the column order on every sheet, and the Decimal type is what
        ' later selects the columns that get number formatting and right alignment; ORDEN is both
        ' the sort key and the first exported column.
        Dim Tabla_Exportar As New DataTable
        Tabla_Exportar.Columns.Add("ORDEN", GetType(Integer))
        Tabla_Exportar.Columns.Add("CODIGO", GetType(Integer))
        Tabla_Exportar.Columns.Add("DESCRIPCION", GetType(String))
        Tabla_Exportar.Columns.Add("CANTIDAD", GetType(Decimal))
        Tabla_Exportar.Columns.Add("REMUNERATIVO", GetType(Decimal))
        Tabla_Exportar.Columns.Add("SAC", GetType(Decimal))
        Tabla_Exportar.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        Tabla_Exportar.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        Tabla_Exportar.Columns.Add("RETENCION", GetType(Decimal))
        Tabla_Exportar.Columns.Add("CONTRIBUCION", GetType(Decimal))
        Tabla_Exportar.Columns.Add("PROVISION_SAC", GetType(Decimal))

        ' Stays True unless SaveAs fails, and decides whether the saved file is opened at the end.
        Dim AbrirArchivoExcel As Boolean
        AbrirArchivoExcel = True

        Dim Texto As String
        Dim FileName As String
        Texto = ""
        ' Default file name shown in the dialog, e.g. a from-period with year 2023 and month 3
        ' gives "...DESDE 2023-03", because the "0000" and "00" formats zero-pad the year and
        ' month.
        Texto = Texto & "TOTALES GENERALES AGRUPADO POR AREA "
        Texto = Texto & "DESDE " & _
                Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "-" & _
                Format(GetMesPeriodo(txtPeriodo_desde.Text), "00")

        Texto = Texto & " - " & _
                "HASTA " & _
                    Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "-" & _
                    Format(GetMesPeriodo(txtPeriodo_hasta.Text), "00")


        ' DefaultExt makes the dialog append .XLSX when the user types a name without an
        ' extension.
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = Texto
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any result other than Cancel continues; on Cancel no Excel instance is created and the
        ' method ends silently.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            FileName = SaveDlg.FileName

            Cursor = Cursors.WaitCursor


            Dim ApExcel As Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Workbook
            Dim Hoja As Microsoft.Office.Interop.Excel.Worksheet


            ' A new workbook comes with Excel's default number of sheets, which is why the loop
            ' reuses existing sheets before it adds new ones.
            ApExcel = New Microsoft.Office.Interop.Excel.Application
            libro = ApExcel.Workbooks.Add
            ' This Try covers only sheet building; saving has its own Try further down, so a save
            ' error does not take this cleanup path.
            Try
            Dim CurrentRow As Integer

            Cursor = Cursors.WaitCursor

            ' One worksheet per checked item, in CheckedItems order.
            For CurrItem = 0 To lvAreas.CheckedItems.Count - 1
                Dim Item As ListViewItem
                Item = lvAreas.CheckedItems(CurrItem)

                ' Worksheets is 1-based, so item CurrItem goes on sheet CurrItem+1. For example,
                ' with one default sheet, item 0 reuses sheet 1 and item 1 is added after
                ' Worksheets(1), which is the previous sheet.
                If libro.Worksheets.Count >= CurrItem + 1 Then
                    Hoja = libro.Worksheets(CurrItem + 1)
                Else
                    Hoja = libro.Worksheets.Add(After:=libro.Worksheets(CurrItem))
                End If

                ' SubItems(2) supplies the sheet name and SubItems(1) the area code; Excel rejects
                ' a duplicate or invalid sheet name, which raises an error into the Catch below.
                Hoja.Name = Item.SubItems(2).Text
                ' Rows 1 to 3 hold the header data for the current REGISTRO_CUIT, and row 4 is
                ' left blank.
                Hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                Hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                Hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                Hoja.Cells(5, 1) = "TOTALES GENERALES"
                ' A one-cell Range is built only so the underline can be applied to that title
                ' cell.
                Hoja.Range(Hoja.Cells(5, 1), Hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                Hoja.Cells(6, 1) = "AGRUPADO POR AREA"
                Hoja.Range(Hoja.Cells(6, 1), Hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                Hoja.Cells(7, 1) = "PERIODO DESDE " & GetPeriodoYYYYMM(txtPeriodo_desde.Text) & " - HASTA: " & GetPeriodoYYYYMM(txtPeriodo_hasta.Text)
                Hoja.Range(Hoja.Cells(7, 1), Hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' The area line shows the code as typed in the list together with the description
                ' looked up by that same text.
                Hoja.Cells(8, 1) = "AREA: " & Item.SubItems(1).Text & " - " & oSJ_TABLA_AREAS.SELECT_DESCRIPCION(Item.SubItems(1).Text)
                Hoja.Range(Hoja.Cells(8, 1), Hoja.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle


                'Imprime encabezados de columnas
                CurrentRow = 9
                ' CurrentRow stays at 9 after the headers and is the base for everything below:
                ' detail rows go on CurrentRow+1+index.
                For CurrCol = 0 To Tabla_Exportar.Columns.Count - 1
                    Hoja.Cells(CurrentRow, CurrCol + 1) = Tabla_Exportar.Columns(CurrCol).ColumnName
                Next
                ' Top and bottom borders frame the header row across all the Tabla_Exportar
                ' columns.
                With Hoja.Range(Hoja.Cells(CurrentRow, 1), _
                                 Hoja.Cells(CurrentRow, Tabla_Exportar.Columns.Count))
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


                'carga tabla auxiliar
                Tabla.Rows.Clear()
                ' Joins each concept line to its receipt on five key columns and filters by
                ' REGISTRO_CUIT, period range and this area's code; CShort raises an error if
                ' SubItems(1) is not numeric. The period check is textual: ANIO 2023 and MES 3
                ' become '2023/03' (LTRIM strips STR's padding, RIGHT('00'+...) pads the month),
                ' so @desde and @hasta must use the same fixed-width form for string order to
                ' match date order. Only TIPO values up to 9 are included.
                Using DA As New SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " & _
                    "SJ_LIQUIDACIONES_RECIBOS ON " & _
                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                    "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde " & _
                    "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = " & CShort(Item.SubItems(1).Text) & " " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", CADENA_CONEXION_SQLSERVER)
                    ' If() turns Nothing into an empty string. With @hasta empty, no period text
                    ' such as '2023/03' compares less than or equal to it, so the sheet gets no
                    ' rows.
                    DA.SelectCommand.Parameters.AddWithValue("@desde", If(GetPeriodoYYYYMM(txtPeriodo_desde.Text), ""))
                    DA.SelectCommand.Parameters.AddWithValue("@hasta", If(GetPeriodoYYYYMM(txtPeriodo_hasta.Text), ""))
                    ' Fill appends rows to Tabla, which is why Tabla.Rows.Clear() runs first;
                    ' without it, each area would also show the previous areas' rows.
                    DA.Fill(Tabla)
                End Using

                'Imprime detalle 
                Tabla_Exportar.Rows.Clear()
                ' Each grouped code/type pair becomes one output row; DataRow lookup by column
                ' name ignores case, so "codigo" finds CODIGO.
                For Each Reg As DataRow In Tabla.Rows
                    Dim Reg_Datos As DataRow
                    Reg_Datos = Tabla_Exportar.NewRow
                    Reg_Datos("codigo") = Reg("codigo")
                    ' Looks up the concept description with one call per result row.
                    Reg_Datos("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Reg("codigo"))
                    Reg_Datos("cantidad") = Reg("suma_cantidad")

                    ' Every amount column starts at zero, so exactly one column carries the sum
                    ' and the others show 0.00 rather than blanks.
                    Reg_Datos("remunerativo") = 0
                    Reg_Datos("sac") = 0
                    Reg_Datos("no_remunerativo") = 0
                    Reg_Datos("asignacion_familiar") = 0
                    Reg_Datos("retencion") = 0
                    Reg_Datos("contribucion") = 0
                    Reg_Datos("provision_sac") = 0
                    ' The sort key is type first, then code: tipo 2 with codigo 150 gives
                    ' 20,000,150. The type and code order holds only while codes stay below
                    ' 10,000,000, and with TIPO at most 9 the key fits the Integer column.
                    Reg_Datos("orden") = 10000000 * CInt(Reg("tipo")) + CLng(Reg("codigo"))
                    ' The concept type decides which column receives SUMA_MONTO. Descuento is
                    ' negated into REMUNERATIVO, so that column nets deductions against earnings,
                    ' and Redondeo shares NO_REMUNERATIVO. A type matching no case leaves all
                    ' amounts at zero.
                    Select Case CType(Reg("tipo"), SJ_TiposConceptoENUM)
                        Case SJ_TiposConceptoENUM.Remunerativo
                            Reg_Datos("remunerativo") = Reg("suma_monto")
                        Case SJ_TiposConceptoENUM.Descuento
                            ' CDec converts the boxed value so unary minus applies to a Decimal.
                            Reg_Datos("remunerativo") = -CDec(Reg("suma_monto"))
                        Case SJ_TiposConceptoENUM.SAC
                            Reg_Datos("sac") = Reg("suma_monto")
                        Case SJ_TiposConceptoENUM.NoRemunerativo
                            Reg_Datos("no_remunerativo") = Reg("suma_monto")
                        Case SJ_TiposConceptoENUM.Redondeo
                            Reg_Datos("no_remunerativo") = Reg("suma_monto")
                        Case SJ_TiposConceptoENUM.AsignacionFamiliar
                            Reg_Datos("asignacion_familiar") = Reg("suma_monto")
                        Case SJ_TiposConceptoENUM.Retencion
                            Reg_Datos("retencion") = Reg("suma_monto")
                        Case SJ_TiposConceptoENUM.Contribucion
                            Reg_Datos("contribucion") = Reg("suma_monto")
                        Case SJ_TiposConceptoENUM.ProvisionSAC
                            Reg_Datos("provision_sac") = Reg("suma_monto")
                    End Select
                    Tabla_Exportar.Rows.Add(Reg_Datos)
                Next

                'Exportar
                Dim Filas_Area() As DataRow
                ' Select with an empty filter returns all rows as an array sorted ascending by
                ' ORDEN, without reordering Tabla_Exportar itself.
                Filas_Area = Tabla_Exportar.Select("", "ORDEN")
                ' Writes cell by cell, with sorted row CurrRow on sheet row CurrentRow+1+CurrRow;
                ' on area sheets the first detail row is 10.
                For CurrRow = 0 To Filas_Area.Count - 1
                    For CurrCol = 0 To Tabla_Exportar.Columns.Count - 1
                        Hoja.Cells(CurrentRow + 1 + CurrRow, CurrCol + 1) = Filas_Area(CurrRow)(Tabla_Exportar.Columns(CurrCol).ColumnName)
                    Next
                Next
                'formatear varibles numericas
                For CurrCol = 0 To Tabla_Exportar.Columns.Count - 1
                    ' Only Decimal columns get the number format, so ORDEN, CODIGO and DESCRIPCION
                    ' keep Excel's default. With 3 rows the range is rows 10 to 12.
                    If Tabla_Exportar.Columns(CurrCol).DataType Is GetType(Decimal) Then
                        Hoja.Range(Hoja.Cells(CurrentRow + 1, CurrCol + 1), _
                        Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, CurrCol + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next
                ' The alignment range starts at CurrentRow, so the header cells of numeric columns
                ' also line up right with their values.
                For CurrCol = 0 To Tabla_Exportar.Columns.Count - 1
                    If Tabla_Exportar.Columns(CurrCol).DataType Is GetType(Decimal) Then
                        Hoja.Range(Hoja.Cells(CurrentRow, CurrCol + 1), _
                        Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, CurrCol + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                'Linea del final
                With Hoja.Range(Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, 1), _
                                 Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, Tabla_Exportar.Columns.Count))

                    ' Draws a bottom border under the last detail row to close the table; with no
                    ' rows it falls on the header row, which already has one.
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With

                'Autollenar los anchos de colunas
                Hoja.Range(Hoja.Cells(CurrentRow, 1), _
                                                     Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, Hoja.Columns.Count)).Columns.AutoFit()

            Next


            ' The summary sheet goes right after the area sheets: with 3 checked areas it is sheet
            ' 4, reusing an existing sheet if the workbook already has that many.
            If libro.Worksheets.Count >= lvAreas.CheckedItems.Count + 1 Then
                Hoja = libro.Worksheets(lvAreas.CheckedItems.Count + 1)
            Else
                Hoja = libro.Worksheets.Add(After:=libro.Worksheets(lvAreas.CheckedItems.Count))
            End If


            ' A fixed name; an area whose SubItems(2) is the same text would make this assignment
            ' raise an error.
            Hoja.Name = "TOTAL GENERAL"
            Hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            Hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            Hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            Hoja.Cells(5, 1) = "TOTALES GENERALES"
            Hoja.Range(Hoja.Cells(5, 1), Hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle


            ' This sheet has no area line, so the headers go on row 8 and the details start on row
            ' 9, one row higher than on the area sheets.
            Hoja.Cells(7, 1) = "PERIODO DESDE: " & GetPeriodoYYYYMM(txtPeriodo_desde.Text) & " - HASTA: " & GetPeriodoYYYYMM(txtPeriodo_hasta.Text)

            'Imprime encabezados de columnas
            CurrentRow = 8
            For CurrCol = 0 To Tabla_Exportar.Columns.Count - 1
                Hoja.Cells(CurrentRow, CurrCol + 1) = Tabla_Exportar.Columns(CurrCol).ColumnName
            Next
            With Hoja.Range(Hoja.Cells(CurrentRow, 1), _
                             Hoja.Cells(CurrentRow, Tabla_Exportar.Columns.Count))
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

            'carga tabla auxiliar

            Dim Criterio_Seleccion_areas As String
            ' An empty criterion means the query gets no area condition at all.
            Criterio_Seleccion_areas = ""
            ' With every list item checked, no area filter is built, so the totals cover every
            ' CODIGO_AREA for this REGISTRO_CUIT and period range.
            If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
                Criterio_Seleccion_areas = "("
                For Each X As ListViewItem In lvAreas.CheckedItems
                    ' For areas 1 and 4 this builds "(...CODIGO_AREA = 1 OR ...CODIGO_AREA = 4 OR
                    ' "; the next two lines drop the trailing four-character " OR " and close the
                    ' parenthesis.
                    Criterio_Seleccion_areas = Criterio_Seleccion_areas & ("SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = " & CShort(X.SubItems(1).Text) & " OR ")
                Next
                Criterio_Seleccion_areas = Strings.Left(Criterio_Seleccion_areas, Criterio_Seleccion_areas.Length - 4)
                Criterio_Seleccion_areas = Criterio_Seleccion_areas & ")"
            End If

            Dim Comando As String
            Comando = ""
            ' Both branches run the same query as the per-area one; they differ only in whether
            ' the OR-ed area condition is present.
            If Criterio_Seleccion_areas <> "" Then
                Comando = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " & _
                                "SJ_LIQUIDACIONES_RECIBOS ON " & _
                                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                                "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde " & _
                                "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta " & _
                                "AND (" & Criterio_Seleccion_areas & ") " & _
                                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                Comando = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                   "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                   "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                   "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM " & _
                   "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " & _
                   "SJ_LIQUIDACIONES_RECIBOS ON " & _
                   "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
                   "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                   "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                   "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                   "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                   "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                   "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde " & _
                   "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta " & _
                          "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                          "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " & _
                          "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If
            ' Clears the last area's rows but keeps the schema created by the first Fill.
            Tabla.Rows.Clear()
            Using DA As New SqlDataAdapter(Comando, CADENA_CONEXION_SQLSERVER)
                DA.SelectCommand.Parameters.AddWithValue("@desde", If(GetPeriodoYYYYMM(txtPeriodo_desde.Text), ""))
                DA.SelectCommand.Parameters.AddWithValue("@hasta", If(GetPeriodoYYYYMM(txtPeriodo_hasta.Text), ""))
                DA.Fill(Tabla)
            End Using

            'Imprime detalle 
            Tabla_Exportar.Rows.Clear()
            ' Same type-to-column mapping as in the per-area loop; a change to the mapping must be
            ' made in both loops or the summary sheet will disagree with the area sheets.
            For Each Reg As DataRow In Tabla.Rows
                Dim Reg_Datos As DataRow
                Reg_Datos = Tabla_Exportar.NewRow
                Reg_Datos("codigo") = Reg("codigo")
                Reg_Datos("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Reg("codigo"))
                Reg_Datos("cantidad") = Reg("suma_cantidad")

                Reg_Datos("remunerativo") = 0
                Reg_Datos("sac") = 0
                Reg_Datos("no_remunerativo") = 0
                Reg_Datos("asignacion_familiar") = 0
                Reg_Datos("retencion") = 0
                Reg_Datos("contribucion") = 0
                Reg_Datos("provision_sac") = 0
                Reg_Datos("orden") = 10000000 * CInt(Reg("tipo")) + CLng(Reg("codigo"))
                ' TIPO is converted to an unsigned number, and Select Case compares it with the
                ' enum constants by numeric value.
                Select Case CUShort(Reg("tipo"))
                    Case SJ_TiposConceptoENUM.Remunerativo
                        Reg_Datos("remunerativo") = Reg("suma_monto")
                    Case SJ_TiposConceptoENUM.Descuento
                        Reg_Datos("remunerativo") = -CDec(Reg("suma_monto"))
                    Case SJ_TiposConceptoENUM.SAC
                        Reg_Datos("sac") = Reg("suma_monto")
                    Case SJ_TiposConceptoENUM.NoRemunerativo
                        Reg_Datos("no_remunerativo") = Reg("suma_monto")
                    Case SJ_TiposConceptoENUM.Redondeo
                        Reg_Datos("no_remunerativo") = Reg("suma_monto")
                    Case SJ_TiposConceptoENUM.AsignacionFamiliar
                        Reg_Datos("asignacion_familiar") = Reg("suma_monto")
                    Case SJ_TiposConceptoENUM.Retencion
                        Reg_Datos("retencion") = Reg("suma_monto")
                    Case SJ_TiposConceptoENUM.Contribucion
                        Reg_Datos("contribucion") = Reg("suma_monto")
                    Case SJ_TiposConceptoENUM.ProvisionSAC
                        Reg_Datos("provision_sac") = Reg("suma_monto")
                End Select
                Tabla_Exportar.Rows.Add(Reg_Datos)
            Next

            'Exportar
            Dim Filas() As DataRow
            ' The same ORDEN sort as on the area sheets, so the summary lists concepts in the same
            ' order.
            Filas = Tabla_Exportar.Select("", "ORDEN")
            For CurrRow = 0 To Filas.Count - 1
                For CurrCol = 0 To Tabla_Exportar.Columns.Count - 1
                    ' On this sheet the first detail row is 9, because CurrentRow is 8.
                    Hoja.Cells(CurrentRow + 1 + CurrRow, CurrCol + 1) = Filas(CurrRow)(Tabla_Exportar.Columns(CurrCol).ColumnName)
                Next
            Next
            'formatear varibles numericas
            For CurrCol = 0 To Tabla_Exportar.Columns.Count - 1
                If Tabla_Exportar.Columns(CurrCol).DataType Is GetType(Decimal) Then
                    Hoja.Range(Hoja.Cells(CurrentRow + 1, CurrCol + 1), _
                    Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, CurrCol + 1)).NumberFormat = "###,###,##0.00"
                End If
            Next
            For CurrCol = 0 To Tabla_Exportar.Columns.Count - 1
                If Tabla_Exportar.Columns(CurrCol).DataType Is GetType(Decimal) Then
                    Hoja.Range(Hoja.Cells(CurrentRow, CurrCol + 1), _
                    Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, CurrCol + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            'Linea del final
            With Hoja.Range(Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, 1), _
                             Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, Tabla_Exportar.Columns.Count))

                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With

            'Autollenar los anchos de colunas
            Hoja.Range(Hoja.Cells(CurrentRow, 1), _
                                                 Hoja.Cells(CurrentRow + Tabla_Exportar.Rows.Count, Hoja.Columns.Count)).Columns.AutoFit()


            Catch
                ' On any error while building sheets, it restores the cursor, closes the workbook
                ' without saving, quits Excel and rethrows the original exception, so no file is
                ' written.
                Cursor = Cursors.Default
                libro.Close(False)
                ApExcel.Quit()
                ApExcel = Nothing
                Throw
            End Try

            ' The wait cursor ends before saving, so it is not shown while the save error message
            ' is displayed.
            Cursor = Cursors.Default

            Try
                ' FileName comes from the dialog. If SaveAs fails, its message is shown and
                ' AbrirArchivoExcel becomes False, so the file is not opened afterwards.
                libro.SaveAs(FileName:=FileName)
                AbrirArchivoExcel = True
            Catch es As Exception
                MessageBox.Show(es.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                AbrirArchivoExcel = False
            End Try

            ' Excel is closed and quit whether or not the save succeeded, so no Excel process is
            ' left running from this export.
            libro.Close()
            ApExcel.Quit()
            ApExcel = Nothing

            ' This completion message appears even when saving failed; only the opening of the
            ' file depends on AbrirArchivoExcel.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If AbrirArchivoExcel = True Then
                ' Starting a process with the file path opens the workbook in whatever application
                ' is registered for .xlsx files.
                System.Diagnostics.Process.Start(FileName)
            End If
        End If
    End Sub


End Class
