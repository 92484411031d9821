' Exports payroll concept totals for the form's period range to an Excel workbook, with one
' worksheet for each checked category in lvCategorias and a final "TOTAL GENERAL" sheet that
' covers the checked categories together. For each sheet it runs a grouped SQL query that sums
' quantity and amount per concept code and type. It maps each group to one dtTotales row, with the
' amount placed in the column for its type, then writes the rows in order of a computed ORDEN key
' below a fixed title block. The two DataTables are shared by all sheets and cleared before each
' reuse. Excel is driven through COM interop: an error while building closes the workbook unsaved,
' quits Excel and rethrows, while a save error is only reported and stops the file from being
' opened.
Imports GalteMex.Module1
Imports GalteMex
Imports TellaNo.Module1
Partial Public Class frmSJ_Listados_movimientos_periodos_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs at least one checked category. The period text boxes feed the titles, the file name
    ''' and the query bounds through GetAnioPeriodo, GetMesPeriodo and GetPeriodoYYYYMM, and the
    ''' form's SaveDlg picks the target file.
    ''' </summary>
    Private Sub Exportar_por_categoria()
        ' With nothing checked the user is warned, and no dialog or Excel instance is opened.
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim I As Integer

        ' dtConceptos takes its schema from the first Fill and is refilled for each sheet; only
        ' its rows are cleared between queries.
        Dim dtConceptos As New DataTable
        Dim dtTotales As New DataTable
        ' This column order sets both the Excel column order and the header text, since headers
        ' are written from ColumnName. CANTIDAD and every column after it are Decimal, and that
        ' type later selects them for number format and right alignment.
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

        ' Stays True unless SaveAs fails; it decides whether the saved file is opened at the end.
        Dim DUMP_EXCEL As Boolean = True
        Dim archivo As String = ""
        ' Default file name built from the period bounds; for example, a start of year 2023 and
        ' month 4 gives "DESDE 2023-04". The user may change the name in the dialog.
        archivo = "TOTALES GENERALES AGRUPADO POR CATEGORIA " & "DESDE " & Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_desde.Text), "00") & " - " & "HASTA " & Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "00")

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = archivo

        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Cancelling the dialog ends the method with nothing written.
        If SaveDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            archivo = SaveDlg.FileName

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim appExcel As Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Workbook
            Dim hoja As Microsoft.Office.Interop.Excel.Worksheet

            ' Excel is started before the Try so that the Catch can always quit it.
            appExcel = New Microsoft.Office.Interop.Excel.Application
            Try
            libro = appExcel.Workbooks.Add()
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim j As Integer
            Dim Filas_vertical_excel As Integer

            ' Checked items are visited in list order, so sheet j+1 belongs to the j-th checked
            ' category.
            For j = 0 To lvCategorias.CheckedItems.Count - 1

                Dim lvCategoria As ListViewItem = lvCategorias.CheckedItems.Item(j)
                ' A new workbook already holds some default sheets, and these are reused by index.
                ' Further sheets are added after the previous one (the second argument of Add is
                ' After), which keeps the sheet order equal to the check order.
                If libro.Worksheets.Count >= j + 1 Then
                    hoja = CType(libro.Worksheets(j + 1), Microsoft.Office.Interop.Excel.Worksheet)
                Else
                    hoja = CType(libro.Worksheets.Add(, libro.Worksheets(j)), Microsoft.Office.Interop.Excel.Worksheet)
                End If
                ' The sheet takes its name from the item's third column, while the second column
                ' holds the category code used in titles and queries. Excel rejects invalid or
                ' repeated sheet names, and that error lands in the Catch.
                hoja.Name = lvCategoria.SubItems(2).Text

                ' Rows 1 to 3 hold three values looked up in oTABLA_CUIT for the current
                ' REGISTRO_CUIT; row 4 stays blank.
                hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                hoja.Cells(5, 1) = "TOTALES GENERALES"
                hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                hoja.Cells(6, 1) = "AGRUPADO POR CATEGORIA"
                hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                hoja.Cells(7, 1) = "PERIODO DESDE: " & Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_desde.Text), "00") & " - " & _
                    "HASTA: " & Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "00")
                hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' CShort requires the code text to be numeric and to fit a Short; otherwise the
                ' conversion throws into the Catch.
                hoja.Cells(8, 1) = "CATEGORIA: " & lvCategoria.SubItems(1).Text & " - " & oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(CShort(lvCategoria.SubItems(1).Text))
                hoja.Range(hoja.Cells(8, 1), hoja.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Row 9 is the column header row, so data rows start at row 10.
                Filas_vertical_excel = 9

                For I = 0 To dtTotales.Columns.Count - 1
                    hoja.Cells(Filas_vertical_excel, I + 1) = dtTotales.Columns(I).ColumnName
                Next
                With hoja.Range(hoja.Cells(Filas_vertical_excel, 1), hoja.Cells(Filas_vertical_excel, dtTotales.Columns.Count))
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                    ' Agregar lineas cabecera y pie
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With

                ' Clearing the rows keeps the previous category's results out of this sheet.
                dtConceptos.Rows.Clear()


                ' Sums CANTIDAD and MONTO per concept code and type over the receipts of this CUIT
                ' and category, leaving out types above 9. The period test builds text from the
                ' year, a slash and a two-digit month and compares it as text. For example, ANIO
                ' 2023 and MES 4 give '2023/04', so @DESDE and @HASTA must have that same shape
                ' for the range to hold.
                Using ad As New SqlClient.SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
           "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                     "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                     "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                           "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA AND " & _
           "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", CADENA_CONEXION_SQLSERVER)
                    ad.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ad.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                    ad.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                    ' The category is passed as the item's code text.
                    ad.SelectCommand.Parameters.AddWithValue("@CATEGORIA", lvCategoria.SubItems(1).Text)
                    ad.Fill(dtConceptos)
                End Using

                ' Each query row becomes one output row, so a code that appears under two types
                ' gives two rows.
                dtTotales.Rows.Clear()
                For Each rConcepto As DataRow In dtConceptos.Rows
                    Dim rTotales As DataRow = dtTotales.NewRow
                    ' Columns are named here in lower case; DataTable column lookup falls back to
                    ' case-insensitive matching, so these names reach the upper-case columns.
                    rTotales("codigo") = rConcepto("codigo")
                    rTotales("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(rConcepto("codigo")))
                    rTotales("cantidad") = rConcepto("suma_cantidad")
                    ' Every amount column starts at zero, so each row shows its amount in exactly
                    ' one column, or in none for a type outside 1 to 9.
                    rTotales("remunerativo") = 0
                    rTotales("sac") = 0
                    rTotales("no_remunerativo") = 0
                    rTotales("asignacion_familiar") = 0
                    rTotales("retencion") = 0
                    rTotales("contribucion") = 0
                    rTotales("provision_sac") = 0
                    ' The sort key puts type first and code second. Tipo 2 with codigo 150 gives
                    ' 20000150, which sorts after every tipo 1 row as long as codes stay below
                    ' 10000000. With tipo at most 9 the key stays within Integer range for the
                    ' ORDEN column.
                    rTotales("orden") = 10000000 * CInt(rConcepto("tipo")) + CLng(rConcepto("codigo"))
                    ' Each type feeds one column. Type 2 is stored negated in the remunerative
                    ' column, and types 4 and 5 both go to the non-remunerative column.
                    Select Case CUShort(rConcepto("tipo"))
                        Case Is = 1
                            rTotales("remunerativo") = rConcepto("suma_monto")
                        Case Is = 2
                            rTotales("remunerativo") = -CDec(rConcepto("suma_monto"))
                        Case Is = 3
                            rTotales("sac") = rConcepto("suma_monto")
                        Case Is = 4
                            rTotales("no_remunerativo") = rConcepto("suma_monto")
                        Case Is = 5
                            rTotales("no_remunerativo") = rConcepto("suma_monto")
                        Case Is = 6
                            rTotales("asignacion_familiar") = rConcepto("suma_monto")
                        Case Is = 7
                            rTotales("retencion") = rConcepto("suma_monto")
                        Case Is = 8
                            rTotales("contribucion") = rConcepto("suma_monto")
                        Case Is = 9
                            rTotales("provision_sac") = rConcepto("suma_monto")
                    End Select
                    dtTotales.Rows.Add(rTotales)
                Next
                ' Rows are written in ascending ORDEN order, while dtTotales itself keeps the
                ' query order.
                Dim A() As DataRow = dtTotales.Select("", "ORDEN")
                For I = 0 To A.Count - 1
                    For C = 0 To dtTotales.Columns.Count - 1
                        ' Data starts on the row after the header, and each value is written to
                        ' its own cell through interop.
                        hoja.Cells(Filas_vertical_excel + 1 + I, C + 1) = A(I).Item(dtTotales.Columns(C).ColumnName)
                    Next
                Next
                For col As Integer = 0 To dtTotales.Columns.Count - 1
                    If dtTotales.Columns(col).DataType Is GetType(Decimal) Then
                        ' The number format covers the data rows of each Decimal column, starting
                        ' one row below the header.
                        With hoja.Range(hoja.Cells(Filas_vertical_excel + 1, col + 1), hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, col + 1))
                            .NumberFormat = "###,###,##0.00"
                        End With
                    End If
                Next
                For col As Integer = 0 To dtTotales.Columns.Count - 1
                    If dtTotales.Columns(col).DataType Is GetType(Decimal) Then
                        ' Right alignment also covers the header row, so each header lines up with
                        ' its numbers.
                        With hoja.Range(hoja.Cells(Filas_vertical_excel, col + 1), hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, col + 1))
                            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                        End With
                    End If
                Next
                ' Draws a bottom border under the last data row; with no data rows it falls on the
                ' header row.
                With hoja.Range(hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, 1), hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, dtTotales.Columns.Count))
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With
                ' AutoFit runs from the header row down across every sheet column, so the longer
                ' title rows above do not widen the columns.
                hoja.Range(hoja.Cells(Filas_vertical_excel, 1), hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, hoja.Columns.Count)).Columns.AutoFit()
            Next
            ' The summary sheet goes right after the category sheets, reusing a default sheet if
            ' one is still free.
            If libro.Worksheets.Count >= lvCategorias.CheckedItems.Count + 1 Then
                hoja = CType(libro.Worksheets(lvCategorias.CheckedItems.Count + 1), Microsoft.Office.Interop.Excel.Worksheet)
            Else
                hoja = CType(libro.Worksheets.Add(, libro.Worksheets(lvCategorias.CheckedItems.Count)), Microsoft.Office.Interop.Excel.Worksheet)
            End If
            hoja.Name = "TOTAL GENERAL"

            hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            hoja.Cells(5, 1) = "TOTALES GENERALES"
            hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Here the period is shown as GetPeriodoYYYYMM returns it, not as the formatted
            ' year-month used on category sheets, and rows 6 and 8 stay empty.
            hoja.Cells(7, 1) = "PERIODO DESDE:" & GetPeriodoYYYYMM(txtPeriodo_desde.Text) & " - " & "HASTA: " & GetPeriodoYYYYMM(txtPeriodo_hasta.Text)

            ' The header row is row 8 on this sheet, one row higher than on the category sheets.
            Filas_vertical_excel = 8

            For I = 0 To dtTotales.Columns.Count - 1
                hoja.Cells(Filas_vertical_excel, I + 1) = dtTotales.Columns(I).ColumnName
            Next
            With hoja.Range(hoja.Cells(Filas_vertical_excel, 1), hoja.Cells(Filas_vertical_excel, dtTotales.Columns.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                ' Agregar lineas cabecera y pie
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With

            Dim categorias As String = ""
            Dim nCategoria As Integer = 0
            ' When every item is checked the category filter is left out, so the total covers
            ' every category recorded for the CUIT, not only those in the list.
            If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
                categorias = "("
                For Each lvCategoria As ListViewItem In lvCategorias.CheckedItems
                    ' Builds one numbered parameter per checked item and then cuts the trailing
                    ' four-character " OR ". For example, two checked items give "(... =
                    ' @CATEGORIA0 OR ... = @CATEGORIA1)".
                    categorias = categorias & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA" & nCategoria & " OR "
                    nCategoria = nCategoria + 1
                Next
                categorias = Microsoft.VisualBasic.Left(categorias, categorias.Length - 4) & ")"
            End If

            Dim Cadena As String = ""
            If categorias <> "" Then
                ' Same query as the per-category one, with the single category test replaced by
                ' the OR list.
                Cadena = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
       "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
       "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
       "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
      "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                 "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                 "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                       "(" & categorias & ") AND " & _
      "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
       "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                ' Without a category test, the query sums every category for the CUIT and period.
                Cadena = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
       "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
       "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
       "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
       "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                 "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                 "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
       "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If

            dtConceptos.Rows.Clear()
            Using ad As New SqlClient.SqlDataAdapter(Cadena, CADENA_CONEXION_SQLSERVER)
                ad.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ad.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                ad.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                If categorias <> "" Then
                    ' Values are added in the same CheckedItems order that numbered the
                    ' placeholders, so @CATEGORIAn matches the n-th checked item.
                    For n As Integer = 0 To lvCategorias.CheckedItems.Count - 1
                        ad.SelectCommand.Parameters.AddWithValue("@CATEGORIA" & n, lvCategorias.CheckedItems(n).SubItems(1).Text)
                    Next
                End If
                ad.Fill(dtConceptos)
            End Using

            ' Rows are mapped exactly as on the category sheets, so a concept summed across
            ' categories still gives one row per code and type.
            dtTotales.Rows.Clear()
            For Each rConcepto As DataRow In dtConceptos.Rows
                Dim rTotales As DataRow = dtTotales.NewRow
                rTotales("codigo") = rConcepto("codigo")
                rTotales("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(rConcepto("codigo")))
                rTotales("cantidad") = rConcepto("suma_cantidad")
                rTotales("remunerativo") = 0
                rTotales("sac") = 0
                rTotales("no_remunerativo") = 0
                rTotales("asignacion_familiar") = 0
                rTotales("retencion") = 0
                rTotales("contribucion") = 0
                rTotales("provision_sac") = 0
                rTotales("orden") = 10000000 * CInt(rConcepto("tipo")) + CLng(rConcepto("codigo"))
                Select Case CUShort(rConcepto("tipo"))
                    Case Is = 1
                        rTotales("remunerativo") = rConcepto("suma_monto")
                    Case Is = 2
                        rTotales("remunerativo") = -CDec(rConcepto("suma_monto"))
                    Case Is = 3
                        rTotales("sac") = rConcepto("suma_monto")
                    Case Is = 4
                        rTotales("no_remunerativo") = rConcepto("suma_monto")
                    Case Is = 5
                        rTotales("no_remunerativo") = rConcepto("suma_monto")
                    Case Is = 6
                        rTotales("asignacion_familiar") = rConcepto("suma_monto")
                    Case Is = 7
                        rTotales("retencion") = rConcepto("suma_monto")
                    Case Is = 8
                        rTotales("contribucion") = rConcepto("suma_monto")
                    Case Is = 9
                        rTotales("provision_sac") = rConcepto("suma_monto")
                End Select
                dtTotales.Rows.Add(rTotales)
            Next
            Dim ATotal() As DataRow = dtTotales.Select("", "ORDEN")
            For I = 0 To ATotal.Count - 1
                For C = 0 To dtTotales.Columns.Count - 1
                    hoja.Cells(Filas_vertical_excel + 1 + I, C + 1) = ATotal(I).Item(dtTotales.Columns(C).ColumnName)
                Next
            Next

            ' Formatting, border and column widths follow the same rules as on the category
            ' sheets.
            For col As Integer = 0 To dtTotales.Columns.Count - 1
                If dtTotales.Columns(col).DataType Is GetType(Decimal) Then
                    With hoja.Range(hoja.Cells(Filas_vertical_excel + 1, col + 1), hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, col + 1))
                        .NumberFormat = "###,###,##0.00"
                    End With
                End If
            Next
            For col As Integer = 0 To dtTotales.Columns.Count - 1
                If dtTotales.Columns(col).DataType Is GetType(Decimal) Then
                    With hoja.Range(hoja.Cells(Filas_vertical_excel, col + 1), hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, col + 1))
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End With
                End If
            Next
            With hoja.Range(hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, 1), hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, dtTotales.Columns.Count))
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With
            hoja.Range(hoja.Cells(Filas_vertical_excel, 1), hoja.Cells(Filas_vertical_excel + dtTotales.Rows.Count, hoja.Columns.Count)).Columns.AutoFit()
            Catch
                ' Any error while building restores the cursor, closes the workbook without
                ' saving, quits Excel and rethrows to the caller, so no file is written.
                Me.Cursor = System.Windows.Forms.Cursors.Default
                If libro IsNot Nothing Then libro.Close(False)
                appExcel.Quit()
                appExcel = Nothing
                Throw
            End Try
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Try
                ' The file is written only here, after every sheet is complete; xlNoChange leaves
                ' the workbook's access mode as it is.
                libro.SaveAs(archivo, , , , , , Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
                DUMP_EXCEL = True
            Catch ex As Exception
                ' A save error is reported but not rethrown, so Excel is still closed below.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DUMP_EXCEL = False
            End Try

            ' Excel is closed and released whether or not the save worked.
            libro.Close()
            appExcel.Quit()
            appExcel = Nothing
            ' The completion message appears even when the save failed.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If DUMP_EXCEL Then
                ' Opens the saved file with the program associated with its extension.
                System.Diagnostics.Process.Start(archivo)
            End If
        End If
    End Sub


End Class
