' Builds an Excel workbook through Office interop with one worksheet per checked list item. Each
' sheet gets a company header, a title block, a heading row and the receipt-concept rows read from
' SQL Server for the concept in txtCodigo and the period in txtPeriodo. Both methods follow the
' same path and differ only in which list view they read, the grouping label and the column that
' filters the query. The table dtColumnasXLSX drives the layout: each of its rows becomes one
' output column, giving the heading ("leyenda"), the source field ("campo"), an optional number
' format ("formato") and an alignment flag ("alineado"). Each method saves to the given path, then
' closes the workbook and quits Excel in its Finally block.
Imports GalteMex
Imports GalteMex.Module1
Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

#Region "ATRIBUTOS PRIVADOS DE LA CLASE"
#End Region

#Region "MÉTODOS DE EXPORTACIÓN DEL COMPROBANTE EN FORMATO XLSX"
    ''' <summary>
    ''' Writes one sheet per checked item of lvSituacion, each listing the receipts whose situation
    ''' code equals the item's first subitem, then saves the workbook to PathArchivoXLSX. Any
    ''' failure while building or saving reaches the caller after Excel has been closed.
    ''' </summary>
    Private Sub Exportar_excel_situacion_revista(ByVal PathArchivoXLSX As String)
        'CREACION DEL DOCUMENTO XLSX
        Dim objAplicacionXLSX As New Microsoft.Office.Interop.Excel.Application
        Dim objDocumentoXLSX As Microsoft.Office.Interop.Excel.Workbook
        Dim objHojaXLSX As Microsoft.Office.Interop.Excel.Worksheet
        Dim objRangoXLSX As Microsoft.Office.Interop.Excel.Range
        Dim objBordeXLSX As Microsoft.Office.Interop.Excel.Border

        ' A new workbook starts with the number of sheets set in the Excel options. The loop below
        ' reuses those before adding more, and any default sheets beyond the number of checked
        ' items stay blank.
        objDocumentoXLSX = objAplicacionXLSX.Workbooks.Add
        ' Everything after Workbooks.Add sits inside this Try, so a failure while building any
        ' sheet still reaches Close and Quit in the Finally block.
        Try
        ' Row of the column headings; it is set to 9 for every sheet, and data rows start right
        ' below it at Y + 1.
        Dim Y As Integer
        For X As Integer = 0 To lvSituacion.CheckedItems.Count - 1
            With lvSituacion.CheckedItems.Item(X)
                ' Worksheets is 1-based, so item X maps to sheet X + 1. Example with one default
                ' sheet and three checked items: X = 0 reuses sheet 1, X = 1 adds a sheet after
                ' sheet 1 and X = 2 adds one after sheet 2, keeping the sheets in list order.
                If objDocumentoXLSX.Worksheets.Count >= X + 1 Then
                    objHojaXLSX = objDocumentoXLSX.Worksheets.Item(X + 1)
                Else
                    ' Only the After argument is passed, so the new sheet goes right after the one
                    ' filled for the previous item.
                    objHojaXLSX = objDocumentoXLSX.Worksheets.Add(, objDocumentoXLSX.Worksheets.Item(X))
                End If
                ' Excel requires sheet names to be unique within a workbook and limits their
                ' length and characters. Two checked items with the same description, or a
                ' description Excel rejects, raise an exception that ends the export without
                ' saving.
                objHojaXLSX.Name = .SubItems(2).Text
                ' CABECERA'
                objHojaXLSX.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                ' Rows 1 to 3 hold the name, address and CUIT returned for REGISTRO_CUIT; row 4 is
                ' left empty as a spacer before the title.
                objHojaXLSX.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                objHojaXLSX.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                'TÍTULO
                objHojaXLSX.Cells(5, 1) = "LISTADO POR CONCEPTO"
                ' A range from a cell to itself is that single cell, so only the title text is
                ' underlined.
                objHojaXLSX.Range(objHojaXLSX.Cells(5, 1), objHojaXLSX.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                objHojaXLSX.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
                objHojaXLSX.Range(objHojaXLSX.Cells(6, 1), objHojaXLSX.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                objHojaXLSX.Cells(7, 1) = "AGRUPADO POR SITUACION DE REVISTA"
                objHojaXLSX.Range(objHojaXLSX.Cells(7, 1), objHojaXLSX.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' Row 8 shows the situation code and its description; the code in subitem 1 is the
                ' same value that filters the query below.
                objHojaXLSX.Cells(8, 1) = "SITUACION DE REVISTA: " & .SubItems(1).Text & " - " & .SubItems(2).Text
                'COLUMNAS
                Y = 9
                ' Output columns follow the row order of dtColumnasXLSX, using CX + 1 because
                ' Excel columns are 1-based.
                For CX As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    objHojaXLSX.Cells(Y, CX + 1) = dtColumnasXLSX.Rows(CX)("leyenda")
                Next
                ' The heading range runs from column 1 to the column count and gets a top and
                ' bottom border that frame the heading row.
                objRangoXLSX = objHojaXLSX.Range(objHojaXLSX.Cells(Y, 1), objHojaXLSX.Cells(Y, dtColumnasXLSX.Rows.Count))
                objRangoXLSX.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                objBordeXLSX = objRangoXLSX.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                objBordeXLSX.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                objBordeXLSX.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                objBordeXLSX = objRangoXLSX.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                objBordeXLSX.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                objBordeXLSX.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                'CONSULTO LOS DATOS DEL PERIODO
                Dim dtPeriodoMensual As New DataTable
                ' A new connection is created for each sheet and disposed at the end of that item;
                ' SqlDataAdapter.Fill opens and closes it itself.
                Using oConexionSQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' The join matches receipts to their concept lines on CUIT register, year,
                    ' month, liquidation and legajo, so each result row is one concept line of one
                    ' employee receipt. CUIT, year and month are written into the text, while the
                    ' concept code and the situation go in as parameters. Rows come back sorted by
                    ' NOMBRE, which is the order in which they are written to the sheet.
                    Dim strSQL As String = _
                        "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CUIL, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " & _
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION " & _
                        "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
                    Using oData As New SqlClient.SqlDataAdapter(strSQL, oConexionSQL)
                        oData.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                        ' Both parameters are passed as the text shown in the form: the concept
                        ' code from txtCodigo and the situation code from the checked item.
                        oData.SelectCommand.Parameters.AddWithValue("@SITUACION", .SubItems(1).Text)
                        oData.Fill(dtPeriodoMensual)
                    End Using
                End Using

                'RECORRO LAS FILAS DE LOS DATOS
                For X1 As Integer = 0 To dtPeriodoMensual.Rows.Count - 1
                    For X2 As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Data starts at row Y + 1 = 10. Each cell takes the query column named in
                        ' "campo", so that name must be one of the selected columns or the DataRow
                        ' lookup throws. Example: X1 = 0 and X2 = 2 write row 10, column 3.
                        objHojaXLSX.Cells(Y + 1 + X1, X2 + 1) = dtPeriodoMensual.Rows(X1)(dtColumnasXLSX.Rows(X2)("campo").ToString)
                    Next
                Next
                'FORMATOS
                For X1 As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' An empty format leaves Excel's default. The range covers rows Y + 1 to Y +
                    ' row count: with 25 rows that is rows 10 to 34, and with no rows the end cell
                    ' is row 9, so the range covers rows 9 and 10.
                    If dtColumnasXLSX.Rows(X1)("formato").ToString <> "" Then
                        objHojaXLSX.Range(objHojaXLSX.Cells(Y + 1, X1 + 1), objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, X1 + 1)).NumberFormat = dtColumnasXLSX.Rows(X1)("formato").ToString
                    End If
                Next
                For X1 As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Only the exact value "DERECHA" right-aligns a column. The range starts at Y
                    ' so that the heading lines up with its numbers.
                    If dtColumnasXLSX.Rows(X1)("alineado").ToString = "DERECHA" Then
                        objHojaXLSX.Range(objHojaXLSX.Cells(Y, X1 + 1), objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, X1 + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next
                'BORDES
                objBordeXLSX = objHojaXLSX.Range(objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, 1), objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                ' The bottom border sits under the last data row, row Y + row count (row 34 for 25
                ' rows); with no rows it falls on the heading row, which already has one.
                objBordeXLSX.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                objBordeXLSX.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                'AJUSTO EL TAMAÑO DE LAS COLUMNAS 
                objHojaXLSX.Range(objHojaXLSX.Cells(Y, 1), objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, objHojaXLSX.Columns.Count)).Columns.AutoFit()
            End With
        Next

        ' Reached only when every sheet was built; an exception inside the loop jumps straight to
        ' Finally.
        Me.Cursor = Cursors.Default
        'GUARDAR DOCUMENTO XLSX
        Try
            ' A failed save propagates to the caller, and the Close and Quit below run whether
            ' or not the export succeeded.
            objDocumentoXLSX.SaveAs(PathArchivoXLSX)
        Catch ex As Exception
            Throw ex
        End Try
        Finally
        ' The workbook is closed without saving again; a successful export was saved above.
        objDocumentoXLSX.Close(False)
        objAplicacionXLSX.Quit()
        End Try
        ' Dropping the reference after Quit lets the runtime release the wrapper around the Excel
        ' application object.
        objAplicacionXLSX = Nothing
    End Sub

    ''' <summary>
    ''' Same export as the situation version, but over the checked items of lvLiquidacion. It writes
    ''' one sheet per liquidation, each listing that liquidation's receipts for the chosen concept
    ''' and period.
    ''' </summary>
    Private Sub Exportar_excel_periodo(ByVal PathArchivoXLSX As String)
        'CREACION DEL DOCUMENTO XLSX
        Dim objAplicacionXLSX As New Microsoft.Office.Interop.Excel.Application
        Dim objDocumentoXLSX As Microsoft.Office.Interop.Excel.Workbook
        Dim objHojaXLSX As Microsoft.Office.Interop.Excel.Worksheet
        Dim objRangoXLSX As Microsoft.Office.Interop.Excel.Range
        Dim objBordeXLSX As Microsoft.Office.Interop.Excel.Border

        objDocumentoXLSX = objAplicacionXLSX.Workbooks.Add
        Try
        Dim Y As Integer
        For X As Integer = 0 To lvLiquidacion.CheckedItems.Count - 1
            With lvLiquidacion.CheckedItems.Item(X)
                ' Same sheet reuse as above: existing sheets are filled first, then new ones are
                ' appended after the previous item's sheet.
                If objDocumentoXLSX.Worksheets.Count >= X + 1 Then
                    objHojaXLSX = objDocumentoXLSX.Worksheets.Item(X + 1)
                Else
                    objHojaXLSX = objDocumentoXLSX.Worksheets.Add(, objDocumentoXLSX.Worksheets.Item(X))
                End If
                ' Subitem 1 is the liquidation number. It names the sheet and is parsed as Short
                ' below, so text that is not a number throws FormatException and a number outside
                ' the Short range throws OverflowException.
                objHojaXLSX.Name = .SubItems(1).Text
                ' CABECERA'
                objHojaXLSX.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                objHojaXLSX.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                objHojaXLSX.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                'TÍTULO
                objHojaXLSX.Cells(5, 1) = "LISTADO POR CONCEPTO"
                objHojaXLSX.Range(objHojaXLSX.Cells(5, 1), objHojaXLSX.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                objHojaXLSX.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
                objHojaXLSX.Range(objHojaXLSX.Cells(6, 1), objHojaXLSX.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                objHojaXLSX.Cells(7, 1) = "AGRUPADO POR LIQUIDACION"
                objHojaXLSX.Range(objHojaXLSX.Cells(7, 1), objHojaXLSX.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                ' Row 8 shows the number, then the description and the legajo group returned by
                ' oSJ_LIQUIDACIONES. Both lookups use the year and month taken from txtPeriodo and
                ' the parsed number, and each call parses the period text again.
                objHojaXLSX.Cells(8, 1) = "LIQUIDACION: " & .SubItems(1).Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Short.Parse(.SubItems(1).Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), Short.Parse(.SubItems(1).Text))
                'COLUMNAS
                Y = 9
                For CX As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    objHojaXLSX.Cells(Y, CX + 1) = dtColumnasXLSX.Rows(CX)("leyenda")
                Next
                objRangoXLSX = objHojaXLSX.Range(objHojaXLSX.Cells(Y, 1), objHojaXLSX.Cells(Y, dtColumnasXLSX.Rows.Count))
                objRangoXLSX.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                objBordeXLSX = objRangoXLSX.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                objBordeXLSX.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                objBordeXLSX.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                objBordeXLSX = objRangoXLSX.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                objBordeXLSX.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                objBordeXLSX.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                'CONSULTO LOS DATOS DEL PERIODO
                Dim dtPeriodoMensual As New DataTable
                Using oConexionSQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    Dim strSQL As String = _
                        "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CUIL, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " & _
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
                        "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
                    Using oData As New SqlClient.SqlDataAdapter(strSQL, oConexionSQL)
                        oData.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                        ' The same subitem text that names the sheet filters the liquidation, so
                        ' each sheet holds only the rows of its own liquidation.
                        oData.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", .SubItems(1).Text)
                        oData.Fill(dtPeriodoMensual)
                    End Using
                End Using

                'RECORRO LAS FILAS DE LOS DATOS
                For X1 As Integer = 0 To dtPeriodoMensual.Rows.Count - 1
                    For X2 As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Same placement as the situation export: from row 10 onward, one cell per
                        ' column definition, looked up by its "campo" name.
                        objHojaXLSX.Cells(Y + 1 + X1, X2 + 1) = dtPeriodoMensual.Rows(X1)(dtColumnasXLSX.Rows(X2)("campo").ToString)
                    Next
                Next
                'FORMATOS
                For X1 As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    If dtColumnasXLSX.Rows(X1)("formato").ToString <> "" Then
                        objHojaXLSX.Range(objHojaXLSX.Cells(Y + 1, X1 + 1), objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, X1 + 1)).NumberFormat = dtColumnasXLSX.Rows(X1)("formato").ToString
                    End If
                Next
                For X1 As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    If dtColumnasXLSX.Rows(X1)("alineado").ToString = "DERECHA" Then
                        ' Right alignment again includes the heading row Y, so a right-aligned
                        ' heading sits over its right-aligned figures.
                        objHojaXLSX.Range(objHojaXLSX.Cells(Y, X1 + 1), objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, X1 + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next
                'BORDES
                objBordeXLSX = objHojaXLSX.Range(objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, 1), objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                objBordeXLSX.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                objBordeXLSX.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                'AJUSTO EL TAMAÑO DE LAS COLUMNAS 
                objHojaXLSX.Range(objHojaXLSX.Cells(Y, 1), objHojaXLSX.Cells(Y + dtPeriodoMensual.Rows.Count, objHojaXLSX.Columns.Count)).Columns.AutoFit()
            End With
        Next

        Me.Cursor = Cursors.Default
        'GUARDAR DOCUMENTO XLSX
        Try
            ' A failed save is rethrown to the caller; the Finally block still runs before the
            ' exception leaves the method.
            objDocumentoXLSX.SaveAs(PathArchivoXLSX)
        Catch ex As Exception
            Throw ex
        End Try
        Finally
        ' Passing False discards pending changes, so Excel shows no save prompt whether or not
        ' SaveAs ran.
        objDocumentoXLSX.Close(False)
        ' Quit sits in Finally, so the Excel process is asked to exit even when building a sheet
        ' or saving fails.
        objAplicacionXLSX.Quit()
        End Try
        objAplicacionXLSX = Nothing
    End Sub

#End Region

End Class
