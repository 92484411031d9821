' Builds an Excel workbook of payroll concept totals for the period typed in txtPeriodo, with one
' worksheet per area checked in lvAreas and a final "TOTAL GENERAL" sheet covering the checked
' areas together. For each sheet the code asks SQL Server for quantities and amounts summed per
' concept code and type. It spreads each amount into the column of the typed table
' TOTALES_GENERALES that matches its type, then copies that table cell by cell into the sheet
' under a company and period header. The same DataTable and typed table are cleared and reused for
' every sheet, so each sheet must be fully written before the next query runs. Excel is driven
' through COM interop, and its objects are closed and released in a Finally block whether the
' export succeeds or not.
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports Fenix_Facturacion_Electronica.Fenix_Facturacion_Electronica
Imports GalteMex
Imports GalteMex.oSJ_TABLA_ESTADOS_LIQUIDACIONES_LEGAJOS
Imports GalteMex.oSJ_LIQUIDACIONES
Imports GalteMex.oSJ_TABLA_CONCEPTOS
Imports GalteMex.Module1
Imports GalteMex.oTABLA_CUIT
Imports Melrilia_Encripta_Lib.Melrilia_Encripta_Lib.DES
Imports CP.DataSetSJ_Listados_movimientos_totales_generales

Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole export in a fixed order: check the selection, ask for the target file, build
    ''' the area sheets, build the total sheet, save, release Excel, then report and open the file.
    ''' Nothing is written unless at least one area is checked and the save dialog is not cancelled.
    ''' </summary>
    Private Sub Exportar_excel_area()

        '//////////////////////////////////////
        'carga los datos a listar
        '//////////////////////////////////////
        'ListView
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim i As Integer

        ' The SQL adapter fills this table for every sheet, and its columns take the query aliases
        ' CODIGO, TIPO, SUMA_CANTIDAD and SUMA_MONTO. The loops below read them in lower case,
        ' which works because DataRow lookup by column name falls back to a case-insensitive
        ' match.
        Dim dt_recibos_generales As New DataTable
        ' The typed table TOTALES_GENERALES sets the column names and order written as the grid
        ' header, and its column types decide which columns get number formatting.
        Dim ds As New DataSetSJ_Listados_movimientos_totales_generales
        '//////////////////////////////////////

        Dim ok As Boolean = True

        ' The default file name is built from the period parts: the year is padded to four digits,
        ' the month to two (month 3 becomes "03") and the liquidacion number is appended unpadded.
        ' Whatever the user picks in the dialog replaces it.
        Dim RUTA_ARCHIVO As String = ""

        '//////////////////////////////////////
        'nombre del archivo
        '-----------------------------------------------------------------------------------------------------------
        '| EL USUARIO DEBE PODER GRABAR EL REPORTE EN LA RUTA QUE SELECCIONE EN EL CUADRO DE DIALOGO CORRESPONDIENTE |
        '-----------------------------------------------------------------------------------------------------------
        'cargar un archivo default
        RUTA_ARCHIVO = "TOTALES GENERALES AGRUPADO POR AREA " &
                            Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" &
                            Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" &
                            GetLiquidacionPeriodo(txtPeriodo.Text)
        'configuro los filtros del cuando de dialogo
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        ' DefaultExt makes the dialog append ".XLSX" when the user types a name without an
        ' extension.
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = RUTA_ARCHIVO
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        '-----------------------------------------------------------------------------------------------------------
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            ' Any dialog result other than Cancel counts as acceptance. From here RUTA_ARCHIVO
            ' holds the full chosen path, which both SaveAs and Process.Start use.
            RUTA_ARCHIVO = SaveDlg.FileName

            Cursor = Cursors.WaitCursor

            '//////////////////////////////////////
            'archivo de excel
            '//////////////////////////////////////
            Dim oExcel As New Microsoft.Office.Interop.Excel.Application
            ' The Workbooks collection and the workbook are kept in variables so the Finally block
            ' can close and release them. oExcel is created before the Try, so Quit in Finally
            ' always has an instance to act on.
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks
            Dim oBook As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheets As Microsoft.Office.Interop.Excel.Sheets
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

            ' The outer Try has no Catch. An exception from a query, a lookup or a sheet operation
            ' leaves the method after the Finally cleanup, and neither the success message nor the
            ' opening of the file happens.
            Try
            'ABRIR DOCUMENTO VACIO
            oBooks = oExcel.Workbooks
            ' A new workbook already holds Excel's default number of sheets, and the loops below
            ' reuse those before adding more.
            oBook = oBooks.Add

            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Cursor = Cursors.WaitCursor


            'hoja
            'encabezado
            '//////////////////////////////////////
            Dim o_hoja As Microsoft.Office.Interop.Excel.Worksheet

            Dim fila As Integer

            Dim COLUMNAS_CABECERA_CODIGO As Integer

            ' Sheets follow the checked order: checked item i goes to sheet i + 1. With three
            ' checked areas and a workbook that starts with one sheet, sheet 1 is reused and
            ' sheets 2 and 3 are each added after the one before.
            For i = 0 To lvAreas.CheckedItems.Count - 1

                Dim o_lvi As ListViewItem

                o_lvi = lvAreas.CheckedItems(i)

                'hoja 1
                '//////////////////////////////////////
                If oBook.Worksheets.Count >= i + 1 Then
                    ' Worksheets is 1-based while CheckedItems is 0-based, hence i + 1.
                    o_hoja = oBook.Worksheets(i + 1)
                Else
                    ' Passing the previous sheet as the After argument keeps the new sheet right
                    ' behind it, so sheet order matches checked order.
                    o_hoja = oBook.Worksheets.Add(, oBook.Worksheets(i), , )
                End If
                '//////////////////////////////////////
                'encabezado
                '//////////////////////////////////////
                o_hoja.Name = o_lvi.SubItems(1).Text
                ' Rows 1 to 3 carry the company name, address and CUIT for the current
                ' REGISTRO_CUIT, and row 4 is left blank as a spacer.
                o_hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                o_hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                o_hoja.Cells(3, 1) = "CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                o_hoja.Cells(5, 1) = "TOTALES GENERALES"
                o_hoja.Range(o_hoja.Cells(5, 1), o_hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                o_hoja.Cells(6, 1) = "AGRUPADO POR AREA"
                o_hoja.Range(o_hoja.Cells(6, 1), o_hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' Row 7 joins the raw period text with the liquidacion description and the legajo
                ' group, both looked up with the same year, month and liquidacion taken from
                ' txtPeriodo.
                o_hoja.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text &
                                    " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text),
                                                                                 GetMesPeriodo(txtPeriodo.Text),
                                                                                 GetLiquidacionPeriodo(txtPeriodo.Text)) &
                                    " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text),
                                                                     GetMesPeriodo(txtPeriodo.Text),
                                                                     GetLiquidacionPeriodo(txtPeriodo.Text))
                o_hoja.Range(o_hoja.Cells(7, 1), o_hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' Subitem 1 is the area code, used here, as the sheet name and as @CODIGO_AREA;
                ' subitem 2 is shown beside it. Because the code becomes the sheet name, it has to
                ' satisfy Excel's sheet-name rules, or the Name assignment above throws out of the
                ' outer Try.
                o_hoja.Cells(8, 1) = "AREA: " & o_lvi.SubItems(1).Text & " - " & o_lvi.SubItems(2).Text
                o_hoja.Range(o_hoja.Cells(8, 1), o_hoja.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle


                '//////////////////////////////////////
                'panel de datos
                '//////////////////////////////////////
                fila = 9
                'encabezado de la grilla
                For IndiceFila = 0 To ds.TOTALES_GENERALES.Columns.Count - 1
                    ' The header labels are the table's column names, written before the table is
                    ' filled. This works because the typed schema is fixed and only its rows
                    ' change from area to area.
                    o_hoja.Cells(fila, IndiceFila + 1) = ds.TOTALES_GENERALES.Columns(IndiceFila).ColumnName
                Next
                'pie de cabecera de grilla
                With o_hoja.Range(o_hoja.Cells(fila, 1), o_hoja.Cells(fila, ds.TOTALES_GENERALES.Columns.Count))
                    ' The top and bottom borders frame only the grid header row; the data body
                    ' gets a single bottom border later.
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                    ' Color of the Border is black
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    ' Color of the Border is black
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With


                ' Fill appends to rows already present, so without this clear the second area's
                ' sheet would also contain the first area's totals.
                dt_recibos_generales.Rows.Clear()

                ' Each area opens its own connection, and Using closes it even if Fill throws.
                Using conexion As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    conexion.Open()
                    ' Concept lines are joined to their receipt on cuit, year, month, liquidacion
                    ' and legajo so the receipt's CODIGO_AREA can filter them. Only TIPO values up
                    ' to 9 are kept. Quantities and amounts are summed per code and type pair, so
                    ' a code that appears with two types gives two rows.
                    Using adapter = New SqlClient.SqlDataAdapter("" & _
                                                "SELECT " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                                "WHERE " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND " & _
                                                "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                                                "GROUP BY " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO", conexion)
                        ' Values go in as parameters, not concatenated text. Year, month and
                        ' liquidacion pass through CInt, so a period text whose parts aren't
                        ' numeric throws here.
                        adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        adapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        adapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        adapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                        adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", o_lvi.SubItems(1).Text)
                        ' When no receipt matches, the table stays empty and the sheet ends up
                        ' with only the header block and the grid header.
                        adapter.Fill(dt_recibos_generales)
                    End Using
                End Using

                ' Clearing first keeps the typed table to this area's rows only. Its content is
                ' copied to the sheet below before the next pass clears it again.
                ds.TOTALES_GENERALES.Rows.Clear()
                For Each dr_recibo_general As DataRow In dt_recibos_generales.Rows
                    Dim drDestino As DataRow = ds.TOTALES_GENERALES.NewRow
                    drDestino("CODIGO") = dr_recibo_general("codigo")
                    drDestino("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(dr_recibo_general("codigo"))
                    drDestino("CANTIDAD") = dr_recibo_general("suma_cantidad")

                    ' All seven amount columns start at zero so that only the column matching the
                    ' type receives the amount. A type not listed in the Select Case leaves every
                    ' amount column at zero, while CODIGO, DESCRIPCION and CANTIDAD are still
                    ' filled.
                    drDestino("REMUNERATIVO") = 0
                    drDestino("SAC") = 0
                    drDestino("NO_REMUNERATIVO") = 0
                    drDestino("ASIGNACION_FAMILIAR") = 0
                    drDestino("RETENCION") = 0
                    drDestino("CONTRIBUCION") = 0
                    drDestino("PROVISION_SAC") = 0

                    ' The type sits in the high digits: tipo 2 with codigo 150 gives 20,000,000 +
                    ' 150 = 20,000,150. Ordering by ORDEN therefore groups rows by type and then
                    ' by code, as long as codes stay below 10,000,000. Since TIPO is at most 9,
                    ' the Integer product tops out at 90,000,000 and fits, and CLng makes the sum
                    ' a Long.
                    drDestino("ORDEN") = 10000000 * CInt(dr_recibo_general("tipo")) + CLng(dr_recibo_general("codigo"))

                    ' The raw TIPO value is cast to the concept-type enum, and each case routes
                    ' the summed amount into one column.
                    Select Case CType(dr_recibo_general("tipo"), mSJ_TIPOS.SJ_TiposConceptoENUM)
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                            drDestino("REMUNERATIVO") = dr_recibo_general("suma_monto")
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                            ' Discounts are stored negated in REMUNERATIVO: a summed discount of
                            ' 500 becomes -500, so adding that column nets discounts against
                            ' remunerative pay.
                            drDestino("REMUNERATIVO") = -CDec(dr_recibo_general("suma_monto"))
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                            drDestino("SAC") = dr_recibo_general("suma_monto")
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                            drDestino("NO_REMUNERATIVO") = dr_recibo_general("suma_monto")
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
                            ' Rounding shares the NO_REMUNERATIVO column with non-remunerative
                            ' concepts. Their rows still stay apart because TIPO is part of the
                            ' grouping.
                            drDestino("NO_REMUNERATIVO") = dr_recibo_general("suma_monto")
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
                            drDestino("ASIGNACION_FAMILIAR") = dr_recibo_general("suma_monto")
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.Retencion
                            drDestino("RETENCION") = dr_recibo_general("suma_monto")
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion
                            drDestino("CONTRIBUCION") = dr_recibo_general("suma_monto")
                        Case mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
                            drDestino("PROVISION_SAC") = dr_recibo_general("suma_monto")
                    End Select
                    ds.TOTALES_GENERALES.Rows.Add(drDestino)
                Next

                ' Data starts one row below the grid header: table row j lands on sheet row fila +
                ' 1 + j, so row 0 sits on row 10 of an area sheet. Columns map by position,
                ' matching the header order.
                For j = 0 To ds.TOTALES_GENERALES.Rows.Count - 1
                    For IndiceFila = 0 To ds.TOTALES_GENERALES.Columns.Count - 1
                        o_hoja.Cells(fila + 1 + j, IndiceFila + 1) = ds.TOTALES_GENERALES.Rows(j).Item(ds.TOTALES_GENERALES.Columns(IndiceFila).ColumnName)
                    Next
                Next

                'formatos
                For IndiceFila = 0 To ds.TOTALES_GENERALES.Columns.Count - 1
                    ' Only Decimal columns get the number format, over data rows fila + 1 through
                    ' fila + Rows.Count. For example, 1234567.5 is shown as 1,234,567.50.
                    If ds.TOTALES_GENERALES.Columns(IndiceFila).DataType Is GetType(Decimal) Then
                        o_hoja.Range(o_hoja.Cells(fila + 1, IndiceFila + 1), o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, IndiceFila + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next
                For IndiceFila = 0 To ds.TOTALES_GENERALES.Columns.Count - 1
                    If ds.TOTALES_GENERALES.Columns(IndiceFila).DataType Is GetType(Decimal) Then
                        ' Right alignment also covers the header row fila, so decimal headings sit
                        ' over their figures.
                        o_hoja.Range(o_hoja.Cells(fila, IndiceFila + 1), o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, IndiceFila + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                ' Color of the Border is black
                With o_hoja.Range(o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, 1), o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, ds.TOTALES_GENERALES.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    ' The bottom border goes under the last data row, fila + Rows.Count. When
                    ' there are no rows, that is the grid header row itself.
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                'auto ajustar columnas
                o_hoja.Range(o_hoja.Cells(fila, 1), o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, o_hoja.Columns.Count)).Columns.AutoFit()
            Next

            'hoja
            'encabezado
            '//////////////////////////////////////
            If oBook.Worksheets.Count >= lvAreas.CheckedItems.Count + 1 Then
                ' The total sheet goes right after the last area sheet, at position checked count
                ' + 1, and reuses a default sheet if one is still there. With 2 areas and a
                ' workbook that started with 3 sheets, sheet 3 is reused.
                o_hoja = oBook.Worksheets(lvAreas.CheckedItems.Count + 1)
            Else
                o_hoja = oBook.Worksheets.Add(, oBook.Worksheets(lvAreas.CheckedItems.Count), , )
            End If
            '//////////////////////////////////////
            'encabezado
            '//////////////////////////////////////
            o_hoja.Name = "TOTAL GENERAL"
            ' The header matches the area sheets except that rows 6 and 8 (grouping and area) are
            ' not written, so the grid starts one row higher, at row 8.
            o_hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            o_hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            o_hoja.Cells(3, 1) = "CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            o_hoja.Cells(5, 1) = "TOTALES GENERALES"
            o_hoja.Range(o_hoja.Cells(5, 1), o_hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            o_hoja.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text &
                                " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text),
                                                                             GetMesPeriodo(txtPeriodo.Text),
                                                                             GetLiquidacionPeriodo(txtPeriodo.Text)) &
                                " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text),
                                                                 GetMesPeriodo(txtPeriodo.Text),
                                                                 GetLiquidacionPeriodo(txtPeriodo.Text))

            '//////////////////////////////////////
            'panel de datos
            '//////////////////////////////////////
            fila = 8
            'encabezado de la grilla
            For IndiceFila = 0 To ds.TOTALES_GENERALES.Columns.Count - 1
                ' The grid header again comes from the fixed typed schema, the same as on the area
                ' sheets.
                o_hoja.Cells(fila, IndiceFila + 1) = ds.TOTALES_GENERALES.Columns(IndiceFila).ColumnName
            Next
            'pie de cabecera de grilla
            With o_hoja.Range(o_hoja.Cells(fila, 1), o_hoja.Cells(fila, ds.TOTALES_GENERALES.Columns.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                ' Color of the Border is black
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                ' Color of the Border is black
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With


            'si se seleccionaron todos los items, el filtro no hace falta
            Dim STR_AREAS_CUIT As String = ""
            ' AREAS_SELECCIONADAS holds the checked area codes in the same order as the
            ' @CODIGO_AREA0, @CODIGO_AREA1 placeholders built next, and the parameter loop below
            ' relies on that match.
            Dim AREAS_SELECCIONADAS As New List(Of String)
            ' When every item is checked the area filter is skipped. The total sheet then covers
            ' every receipt of the period, whatever its area code.
            If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
                STR_AREAS_CUIT = "("
                For Each ogrupo As ListViewItem In lvAreas.CheckedItems
                    ' The suffix is read from Count before the Add, so the first checked area gets
                    ' @CODIGO_AREA0, the second @CODIGO_AREA1, and so on.
                    STR_AREAS_CUIT = STR_AREAS_CUIT & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA" & AREAS_SELECCIONADAS.Count & " OR "
                    AREAS_SELECCIONADAS.Add(ogrupo.SubItems(1).Text)
                Next
                ' This trims the trailing " OR " (four characters) and closes the parenthesis.
                ' With two areas the result is "(... = @CODIGO_AREA0 OR ... = @CODIGO_AREA1)".
                STR_AREAS_CUIT = Microsoft.VisualBasic.Strings.Left(STR_AREAS_CUIT, STR_AREAS_CUIT.Length - 4) & ")"
            End If

            Dim SQL_WHERE_AREA As String = ""
            ' The two queries differ only in the area condition. Any change to the selected
            ' columns, join or grouping has to be made in both, and in the per-area query above.
            If Not STR_AREAS_CUIT = "" Then
                SQL_WHERE_AREA = "" & _
                            "SELECT " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                            "WHERE " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND " & _
                            "(" & STR_AREAS_CUIT & ") AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                            "GROUP BY " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Else
                ' With no area condition, every receipt of the cuit, period and liquidacion is
                ' summed.
                SQL_WHERE_AREA = "" & _
                            "SELECT " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                            "WHERE " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                            "GROUP BY " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            End If


            ' The table still holds the last area's rows, and Fill would append to them.
            dt_recibos_generales.Rows.Clear()

            Using conexion As New Data.SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                conexion.Open()
                Using adapter = New SqlClient.SqlDataAdapter(SQL_WHERE_AREA, conexion)
                    adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    adapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                    adapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                    adapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                    ' When every area is checked the list is empty and no area parameters are
                    ' added, which matches the query that has no placeholders.
                    For indice_area = 0 To AREAS_SELECCIONADAS.Count - 1
                        adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA" & indice_area, AREAS_SELECCIONADAS(indice_area))
                    Next
                    adapter.Fill(dt_recibos_generales)
                End Using
            End Using

            ' The mapping repeats the per-area block exactly. A change to one block has to be
            ' copied to the other, or the total sheet will stop matching the area sheets.
            ds.TOTALES_GENERALES.Rows.Clear()
            For Each dr_recibo_general As DataRow In dt_recibos_generales.Rows
                Dim drDestino As DataRow = ds.TOTALES_GENERALES.NewRow
                drDestino("CODIGO") = dr_recibo_general("codigo")
                drDestino("DESCRIPCION") = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(dr_recibo_general("codigo"))
                drDestino("CANTIDAD") = dr_recibo_general("suma_cantidad")

                drDestino("REMUNERATIVO") = 0
                drDestino("SAC") = 0
                drDestino("NO_REMUNERATIVO") = 0
                drDestino("ASIGNACION_FAMILIAR") = 0
                drDestino("RETENCION") = 0
                drDestino("CONTRIBUCION") = 0
                drDestino("PROVISION_SAC") = 0

                ' Same ORDEN rule as above: type times 10,000,000 plus code.
                drDestino("ORDEN") = 10000000 * CInt(dr_recibo_general("tipo")) + CLng(dr_recibo_general("codigo"))

                Select Case CType(dr_recibo_general("tipo"), mSJ_TIPOS.SJ_TiposConceptoENUM)
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo
                        drDestino("REMUNERATIVO") = dr_recibo_general("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                        drDestino("REMUNERATIVO") = -CDec(dr_recibo_general("suma_monto"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                        drDestino("SAC") = dr_recibo_general("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                        drDestino("NO_REMUNERATIVO") = dr_recibo_general("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
                        drDestino("NO_REMUNERATIVO") = dr_recibo_general("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
                        drDestino("ASIGNACION_FAMILIAR") = dr_recibo_general("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Retencion
                        drDestino("RETENCION") = dr_recibo_general("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion
                        drDestino("CONTRIBUCION") = dr_recibo_general("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
                        drDestino("PROVISION_SAC") = dr_recibo_general("suma_monto")
                End Select
                ds.TOTALES_GENERALES.Rows.Add(drDestino)
            Next

            For j = 0 To ds.TOTALES_GENERALES.Rows.Count - 1
                For IndiceFila = 0 To ds.TOTALES_GENERALES.Columns.Count - 1
                    ' On the total sheet the data starts at row 9, one below the grid header at
                    ' row 8.
                    o_hoja.Cells(fila + 1 + j, IndiceFila + 1) = ds.TOTALES_GENERALES.Rows(j).Item(ds.TOTALES_GENERALES.Columns(IndiceFila).ColumnName)
                Next
            Next

            'formatos
            For IndiceFila = 0 To ds.TOTALES_GENERALES.Columns.Count - 1
                If ds.TOTALES_GENERALES.Columns(IndiceFila).DataType Is GetType(Decimal) Then
                    o_hoja.Range(o_hoja.Cells(fila + 1, IndiceFila + 1), o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, IndiceFila + 1)).NumberFormat = "###,###,##0.00"
                End If
            Next
            For IndiceFila = 0 To ds.TOTALES_GENERALES.Columns.Count - 1
                If ds.TOTALES_GENERALES.Columns(IndiceFila).DataType Is GetType(Decimal) Then
                    o_hoja.Range(o_hoja.Cells(fila, IndiceFila + 1), o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, IndiceFila + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' Color of the Border is black
            With o_hoja.Range(o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, 1), o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, ds.TOTALES_GENERALES.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With


            'auto ajustar columnas
            o_hoja.Range(o_hoja.Cells(fila, 1), o_hoja.Cells(fila + ds.TOTALES_GENERALES.Rows.Count, o_hoja.Columns.Count)).Columns.AutoFit()


            ' The cursor is restored before SaveAs so that any error dialog from the save shows
            ' the normal cursor.
            Cursor = Cursors.Default

            ' Save failures are caught here and do not propagate. A message is shown, ok is set to
            ' False, and the Finally cleanup still runs; a path already locked by another program
            ' is one such failure.
            Try
                oBook.SaveAs(RUTA_ARCHIVO)
                ok = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ok = False
            End Try

            Finally
                ' This runs after a successful save, after a failed save, and when an exception
                ' escapes from building the sheets.
                Cursor = Cursors.Default
                If oBook IsNot Nothing Then
                    ' Close(False) discards changes without a prompt. The saved file, if any, is
                    ' already on disk.
                    oBook.Close(False)
                    ' Release order is workbook, then the Workbooks collection, then Quit and
                    ' release of the application. That leaves the method holding none of those
                    ' references when Excel is asked to close.
                    If System.Runtime.InteropServices.Marshal.IsComObject(oBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oBook)
                End If
                If oBooks IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(oBooks) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oBooks)
                oExcel.Quit()
                If System.Runtime.InteropServices.Marshal.IsComObject(oExcel) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oExcel)
                oExcel = Nothing
            End Try

            ' This message and the opening of the file follow only a successful save.
            If ok Then MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            '//////////////////////////////////////
            'se abre el archivo
            '//////////////////////////////////////
            If ok Then
                ' Opens the saved workbook with the application associated with its extension.
                System.Diagnostics.Process.Start(RUTA_ARCHIVO)
            End If
        End If

    End Sub

End Class
