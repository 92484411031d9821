' Exports the payroll concept totals for the period typed in txtPeriodo to an Excel workbook, with
' one sheet per checked category in lvCategorias and a closing "TOTAL GENERAL" sheet that covers
' all checked categories. Each sheet gets the same company header block and column captions, then
' a SQL Server query that sums quantity and amount per concept code and type. Each grouped row is
' spread into one typed amount column of dtf and sorted by a computed ORDEN key before being
' written. The table dtColumnasXLSX drives which dtf fields appear and in what order, along with
' their captions, number formats and alignment. Excel errors close the workbook and quit Excel
' before rethrowing, while save errors only show a message and stop the file from being opened.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports GalteMex

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits Form

#Region "Agrupacion por Categoria"
    ''' <summary>
    ''' Builds the workbook in memory through Excel interop and saves it to the path picked in
    ''' SaveDlg. The per-category loop and the total sheet share dt, dtf, fila and the column layout
    ''' in dtColumnasXLSX.
    ''' </summary>
    Private Sub Exportar_excel_categoria()

        ' Nothing is checked, so it returns before the save dialog appears or Excel starts.
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Holds the raw grouped query result. It is reused for every sheet, and its columns come
        ' from the first Fill.
        Dim dt As New DataTable
        Dim dtf As DataTable 'para el formato

        ' Column names must match the "campo" values in dtColumnasXLSX, because cells are filled
        ' by looking up dtf columns by those names. The lookup ignores case, so "codigo" finds
        ' "CODIGO".
        dtf = New DataTable
        dtf.Columns.Add("ORDEN", GetType(Integer))
        dtf.Columns.Add("CODIGO", GetType(Integer))
        dtf.Columns.Add("DESCRIPCION", GetType(String))
        dtf.Columns.Add("CANTIDAD", GetType(Decimal))
        dtf.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtf.Columns.Add("SAC", GetType(Decimal))
        dtf.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtf.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtf.Columns.Add("RETENCION", GetType(Decimal))
        dtf.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtf.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim fuePosible As Boolean = True
        Dim sNombreArchivo As String = ""

        Dim i As Integer

        ' Default file name built from the parsed period, with the year padded to four digits and
        ' the month to two. For example, a month of 3 becomes "03", followed by the settlement
        ' number.
        sNombreArchivo = "TOTALES GENERALES AGRUPADO POR CATEGORIA " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & CStr(GetLiquidacionPeriodo(txtPeriodo.Text))

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sNombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' On cancel it exits before Excel is started, so there is nothing to release.
        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub '//BUG SOLO EN XP Or AERO
        Else
            sNombreArchivo = SaveDlg.FileName
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Starts an Excel process. Every later path has to reach xApp.Quit, or the process stays
        ' open.
        Dim xApp As New Excel.Application
        Dim xLibro As Excel.Workbook
        Dim xHoja As Excel.Worksheet
        Dim fila As Integer
        Dim columna As Integer
        Dim lviCat As ListViewItem 'Elemento del listview de las categorias elegidas
        Dim sSQL As String
        'variable para la construccion de los filtros
        Dim sFiltroCategoria As String
        Dim sSQL_agrupado_por_categoria As String
        Dim lParametros As New List(Of SqlParameter)

        ' A new workbook comes with a number of default sheets set by Excel's own settings, which
        ' is why the loop reuses existing sheets before adding new ones.
        xLibro = xApp.Workbooks.Add
        Try

        'recorre las hojas
        Me.Cursor = Cursors.WaitCursor

        'TAPA

        'CORPTAL DEL ARCHIVO
        'Recorre las categorías y crea una hoja por cada
        'una de ellas. La hoja se llama como la categoría
        For i = 0 To lvCategorias.CheckedItems.Count - 1

            lviCat = lvCategorias.CheckedItems.Item(i)

            'Si no hay hoja suficiente la crea
            If xLibro.Worksheets.Count >= i + 1 Then
                ' Worksheets are 1-based, so category i goes on sheet i + 1.
                xHoja = xLibro.Worksheets(i + 1)
            Else

                ' Sheet i exists at this point because the earlier iterations reused or created
                ' it, so the new sheet is appended at the end.
                xHoja = xLibro.Worksheets.Add(After:=xLibro.Worksheets(i))
            End If

            ' The sheet is named after the third subitem. Excel needs sheet names to be unique, so
            ' two checked items with the same text raise an error, which goes to the outer Catch.
            xHoja.Name = lviCat.SubItems(2).Text

            'La portada siempre va así
            xHoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            xHoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            xHoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            xHoja.Cells(5, 1) = "TOTALES GENERALES"
            xHoja.Range(xHoja.Cells(5, 1), xHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            xHoja.Cells(6, 1) = "AGRUPADO POR CATEGORIA"
            xHoja.Range(xHoja.Cells(6, 1), xHoja.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' The period line joins the raw period text with the settlement description and
            ' employee group looked up for the same year, month and settlement.
            xHoja.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            xHoja.Range(xHoja.Cells(7, 1), xHoja.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' The second subitem is the category code, which is also the value passed to the query
            ' below.
            xHoja.Cells(8, 1) = "CATEGORIA: " & lviCat.SubItems(1).Text & " - " & lviCat.SubItems(2).Text
            xHoja.Range(xHoja.Cells(8, 1), xHoja.Cells(8, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Captions go on row 9, so data rows start at row 10.
            fila = 9

            ' One caption per row of dtColumnasXLSX, placed left to right in the table's order.
            For columna = 0 To dtColumnasXLSX.Rows.Count - 1
                xHoja.Cells(fila, columna + 1) = dtColumnasXLSX.Rows(columna).Item("leyenda")
            Next

            With xHoja.Range(xHoja.Cells(fila, 1), xHoja.Cells(fila, dtColumnasXLSX.Rows.Count))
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

            ' Clears the previous category's rows, because Fill on a table without a primary key
            ' would otherwise append to them.
            dt.Rows.Clear()

            ' Sums quantity and amount per concept code and type for the company, year, month and
            ' this category. TIPO <= 9 keeps to the types that the Select Case below maps.
            sSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, "
            sSQL += "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, "
            sSQL += "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO "
            sSQL += "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS "
            sSQL += "INNER JOIN SJ_LIQUIDACIONES_RECIBOS "
            sSQL += "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT "
            sSQL += "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO "
            sSQL += "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES "
            sSQL += "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION "
            sSQL += "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO "
            sSQL += "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " "
            sSQL += "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " "
            sSQL += "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " "
            sSQL += "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CODIGO_CATEGORIA "
            sSQL += "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 "
            sSQL += "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            Using da As New SqlDataAdapter(sSQL, CADENA_CONEXION_SQLSERVER)
                ' The category code goes in as text through AddWithValue, so the parameter type is
                ' inferred from a String.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", lviCat.SubItems(1).Text)
                da.Fill(dt)
            End Using

            'Crear datatable final
            dtf.Rows.Clear()
            Dim rowC As DataRow
            Dim rowCF As DataRow

            ' Each grouped code and type pair becomes exactly one row of the final table.
            For Each rowC In dt.Rows
                rowCF = dtf.NewRow
                rowCF.Item("codigo") = rowC.Item("codigo")
                ' The concept description is looked up one call per grouped row.
                rowCF.Item("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(rowC.Item("codigo")))
                rowCF.Item("cantidad") = rowC.Item("suma_cantidad")
                ' All amount columns start at zero, so each row ends up with its amount in at most
                ' one column.
                rowCF.Item("remunerativo") = 0
                rowCF.Item("sac") = 0
                rowCF.Item("no_remunerativo") = 0
                rowCF.Item("asignacion_familiar") = 0
                rowCF.Item("retencion") = 0
                rowCF.Item("contribucion") = 0
                rowCF.Item("provision_sac") = 0
                ' Sort key: type times 10,000,000 plus code. For example, type 3 and code 120 give
                ' 30,000,120, so rows sort by type first and then by code while codes stay below
                ' 10,000,000.
                rowCF.Item("orden") = 10000000 * CInt(rowC.Item("tipo")) + CLng(rowC.Item("codigo"))

                ' The type picks the target column. Type 2 is negated into the remunerative
                ' column, and types 4 and 5 both go to the non-remunerative column. A type of 0
                ' matches no case and leaves every amount at zero.
                Select Case CUShort(rowC.Item("tipo"))
                    Case Is = 1 'Remunerativo
                        rowCF.Item("remunerativo") = rowC.Item("suma_monto")
                    Case Is = 2 'Ajuste
                        rowCF.Item("remunerativo") = -CDec(rowC.Item("suma_monto"))
                    Case Is = 3 'SAC
                        rowCF.Item("sac") = rowC.Item("suma_monto")
                    Case Is = 4 'No Remunerativo
                        rowCF.Item("no_remunerativo") = rowC.Item("suma_monto")
                    Case Is = 5 'Importe Neto No Remunerativo
                        rowCF.Item("no_remunerativo") = rowC.Item("suma_monto")
                    Case Is = 6 'Asignación Familiar
                        rowCF.Item("asignacion_familiar") = rowC.Item("suma_monto")
                    Case Is = 7 'Retención
                        rowCF.Item("retencion") = rowC.Item("suma_monto")
                    Case Is = 8 'Contribución
                        rowCF.Item("contribucion") = rowC.Item("suma_monto")
                    Case Is = 9 'Provisión SAC
                        rowCF.Item("provision_sac") = rowC.Item("suma_monto")
                End Select

                dtf.Rows.Add(rowCF)
            Next

            ' Replaces dtf with a copy sorted by ORDEN. The copy keeps the same columns, so later
            ' Rows.Clear and NewRow calls still work.
            dtf = New DataView(dtf, "", "ORDEN", DataViewRowState.CurrentRows).ToTable()
            For x As Integer = 0 To dtf.Rows.Count - 1
                For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Data row x goes to sheet row fila + 1 + x, for example x = 0 lands on row
                    ' 10. The column values follow the "campo" order in dtColumnasXLSX.
                    xHoja.Cells(fila + 1 + x, y + 1) = dtf.Rows(x).Item(dtColumnasXLSX.Rows(y).Item("campo").ToString())
                Next
            Next

            'Asigna formatos
            For columna = 0 To dtColumnasXLSX.Rows.Count - 1
                ' The format covers only the data rows. With zero rows, the range runs from fila +
                ' 1 back to fila, so it also touches the caption row.
                If dtColumnasXLSX.Rows(columna).Item("formato").ToString <> "" Then
                    xHoja.Range(xHoja.Cells(fila + 1, columna + 1), xHoja.Cells(fila + dtf.Rows.Count, columna + 1)).NumberFormat = dtColumnasXLSX.Rows(columna).Item("formato").ToString
                End If
            Next

            For columna = 0 To dtColumnasXLSX.Rows.Count - 1
                If dtColumnasXLSX.Rows(columna).Item("alineado").ToString = "DERECHA" Then
                    ' Right alignment includes the caption row, so headers line up with their
                    ' numbers.
                    xHoja.Range(xHoja.Cells(fila, columna + 1), xHoja.Cells(fila + dtf.Rows.Count, columna + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' Draws a line under the last data row, or under the captions when the query returned
            ' nothing.
            With xHoja.Range(xHoja.Cells(fila + dtf.Rows.Count, 1), xHoja.Cells(fila + dtf.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' Autofits every column of the sheet across the caption and data rows, including
            ' columns beyond the ones written.
            xHoja.Range(xHoja.Cells(fila, 1), xHoja.Cells(fila + dtf.Rows.Count, xHoja.Columns.Count)).Columns.AutoFit()

        Next

        ' The total sheet follows the category sheets, at position count + 1, and is added when
        ' the workbook has no sheet there.
        If xLibro.Worksheets.Count >= lvCategorias.CheckedItems.Count + 1 Then
            xHoja = xLibro.Worksheets(lvCategorias.CheckedItems.Count + 1)
        Else
            xHoja = xLibro.Worksheets.Add(After:=xLibro.Worksheets(lvCategorias.CheckedItems.Count))
        End If

        xHoja.Name = "TOTAL GENERAL"

        ' Same header as the category sheets but without the grouping and category lines, so the
        ' captions sit on row 8.
        xHoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        xHoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
        xHoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
        xHoja.Cells(5, 1) = "TOTALES GENERALES"
        xHoja.Range(xHoja.Cells(5, 1), xHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        xHoja.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

        fila = 8

        For columna = 0 To dtColumnasXLSX.Rows.Count - 1
            xHoja.Cells(fila, columna + 1) = dtColumnasXLSX.Rows(columna).Item("leyenda")
        Next

        With xHoja.Range(xHoja.Cells(fila, 1), xHoja.Cells(fila, dtColumnasXLSX.Rows.Count))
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

        ' The category filter stays empty when every item is checked, and then the total query has
        ' no category condition at all.
        sFiltroCategoria = ""
        ' Verificar si se seleccionaron todas las categorías
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            sFiltroCategoria = "("

            For Each lviCat In lvCategorias.CheckedItems
                ' Placeholders are numbered from the current list size. Since lParametros starts
                ' empty in each call, three checked items give @CATEGORIA0, @CATEGORIA1 and
                ' @CATEGORIA2.
                sFiltroCategoria += "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CATEGORIA" & lParametros.Count & " OR "
                lParametros.Add(New SqlParameter("@CATEGORIA" & lParametros.Count, lviCat.SubItems(1).Text))
            Next

            ' Drops the trailing " OR ", which is four characters, left after the last item.
            sFiltroCategoria = Microsoft.VisualBasic.Left(sFiltroCategoria, sFiltroCategoria.Length - 4)
            sFiltroCategoria += ")"
        End If

        sSQL_agrupado_por_categoria = ""
        ' Same grouping and type limit as the per-category query, but restricted by the OR list of
        ' all checked categories instead of a single one.
        sSQL_agrupado_por_categoria = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, "
        sSQL_agrupado_por_categoria += "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, "
        sSQL_agrupado_por_categoria += "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO "
        sSQL_agrupado_por_categoria += "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS "
        sSQL_agrupado_por_categoria += "INNER JOIN SJ_LIQUIDACIONES_RECIBOS "
        sSQL_agrupado_por_categoria += "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT "
        sSQL_agrupado_por_categoria += "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO "
        sSQL_agrupado_por_categoria += "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES "
        sSQL_agrupado_por_categoria += "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION "
        sSQL_agrupado_por_categoria += "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO "
        sSQL_agrupado_por_categoria += "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " "
        sSQL_agrupado_por_categoria += "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " "
        sSQL_agrupado_por_categoria += "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " "
        If sFiltroCategoria <> "" Then
            sSQL_agrupado_por_categoria += "AND (" & sFiltroCategoria & ") "
        End If
        sSQL_agrupado_por_categoria += "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 "
        sSQL_agrupado_por_categoria += "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        ' Clears the last category's rows so the total is not mixed with them.
        dt.Rows.Clear()

        Using da As New SqlDataAdapter(sSQL_agrupado_por_categoria, CADENA_CONEXION_SQLSERVER)
            ' Adds one parameter per placeholder. The list is empty, matching the query, when no
            ' filter was built.
            da.SelectCommand.Parameters.AddRange(lParametros.ToArray())
            da.Fill(dt)
        End Using

        'Crear datatable final
        dtf.Rows.Clear()
        Dim row As DataRow
        Dim rowF As DataRow

        ' Same mapping as in the per-category loop. Both blocks need to stay identical so that the
        ' total sheet matches the category sheets.
        For Each row In dt.Rows
            rowF = dtf.NewRow
            rowF.Item("codigo") = row.Item("codigo")
            rowF.Item("descripcion") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CInt(row.Item("codigo")))
            rowF.Item("cantidad") = row.Item("suma_cantidad")
            rowF.Item("remunerativo") = 0
            rowF.Item("sac") = 0
            rowF.Item("no_remunerativo") = 0
            rowF.Item("asignacion_familiar") = 0
            rowF.Item("retencion") = 0
            rowF.Item("contribucion") = 0
            rowF.Item("provision_sac") = 0
            rowF.Item("orden") = 10000000 * CInt(row.Item("tipo")) + CLng(row.Item("codigo"))

            Select Case CUShort(row.Item("tipo"))
                Case Is = 1 'Remunerativo
                    rowF.Item("remunerativo") = row.Item("suma_monto")
                Case Is = 2 'Ajuste
                    rowF.Item("remunerativo") = -CDec(row.Item("suma_monto"))
                Case Is = 3 'SAC
                    rowF.Item("sac") = row.Item("suma_monto")
                Case Is = 4 'No Remunerativo
                    rowF.Item("no_remunerativo") = row.Item("suma_monto")
                Case Is = 5 'Importe Neto No Remunerativo
                    rowF.Item("no_remunerativo") = row.Item("suma_monto")
                Case Is = 6 'Asignación Familiar
                    rowF.Item("asignacion_familiar") = row.Item("suma_monto")
                Case Is = 7 'Retención
                    rowF.Item("retencion") = row.Item("suma_monto")
                Case Is = 8 'Contribución
                    rowF.Item("contribucion") = row.Item("suma_monto")
                Case Is = 9 'Provisión SAC
                    rowF.Item("provision_sac") = row.Item("suma_monto")
            End Select

            dtf.Rows.Add(rowF)
        Next

        ' Sorted the same way by ORDEN, so the total sheet lists concepts in the same order as the
        ' category sheets.
        dtf = New DataView(dtf, "", "ORDEN", DataViewRowState.CurrentRows).ToTable()
        For x As Integer = 0 To dtf.Rows.Count - 1
            For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                xHoja.Cells(fila + 1 + x, y + 1) = dtf.Rows(x).Item(dtColumnasXLSX.Rows(y).Item("campo").ToString())
            Next
        Next

        'Asigna formatos
        For columna = 0 To dtColumnasXLSX.Rows.Count - 1
            If dtColumnasXLSX.Rows(columna).Item("formato").ToString <> "" Then
                xHoja.Range(xHoja.Cells(fila + 1, columna + 1), xHoja.Cells(fila + dtf.Rows.Count, columna + 1)).NumberFormat = dtColumnasXLSX.Rows(columna).Item("formato").ToString
            End If
        Next

        For columna = 0 To dtColumnasXLSX.Rows.Count - 1
            If dtColumnasXLSX.Rows(columna).Item("alineado").ToString = "DERECHA" Then
                xHoja.Range(xHoja.Cells(fila, columna + 1), xHoja.Cells(fila + dtf.Rows.Count, columna + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            End If
        Next

        With xHoja.Range(xHoja.Cells(fila + dtf.Rows.Count, 1), xHoja.Cells(fila + dtf.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        xHoja.Range(xHoja.Cells(fila, 1), xHoja.Cells(fila + dtf.Rows.Count, xHoja.Columns.Count)).Columns.AutoFit()

        Catch
            ' Any failure while building the sheets closes the workbook without saving, quits
            ' Excel and restores the cursor, then passes the same exception on to the caller.
            xLibro.Close(False)
            xApp.Quit()
            Me.Cursor = Cursors.Default
            Throw
        End Try

        ' The cursor is restored before saving, so a save error message does not appear under a
        ' wait cursor.
        Me.Cursor = Cursors.Default

        Try
            ' A failed save is reported here instead of being rethrown, so the cleanup below still
            ' runs.
            xLibro.SaveAs(sNombreArchivo)
            fuePosible = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            fuePosible = False
        End Try

        ' The workbook is closed and Excel quit whether or not the save worked.
        xLibro.Close()

        xApp.Quit()
        xApp = Nothing
        ' This message is shown even after a failed save. The flag below only controls whether the
        ' file is opened.
        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If fuePosible Then
            ' Opens the saved file with the program the shell associates with its extension.
            Process.Start(sNombreArchivo)
        End If

    End Sub

#End Region

End Class
