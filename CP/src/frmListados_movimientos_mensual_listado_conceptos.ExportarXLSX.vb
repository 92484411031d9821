' Exports the monthly listing of one payroll concept to an Excel workbook through Office interop.
' Each Exportar_xlsx_* routine builds a default file name from the concept code and period, shows
' SaveDlg, passes the chosen path to its matching export routine, and then opens the saved file.
' Exportar_excel_no_agrupado fills the sheet with a company header, title lines, a column header
' row and one row per receipt that has the concept. The form's dtColumnasXLSX table is shared
' state: each of its rows defines one sheet column through "leyenda", "campo", "formato" and
' "alineado", and its row order sets the column order.
Imports System.Data.SqlClient

Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and saves the ungrouped sheet. The column count always comes from dtColumnasXLSX, and
    ''' each "campo" value must name a column of the query result, or the item lookup throws. For
    ''' example, with 3 column definitions and 5 receipts, the headers fill A9:C9 and the data fills
    ''' rows 10 through 14.
    ''' </summary>
    Private Sub Exportar_excel_no_agrupado(ByVal PathArchivoXLSX As String)
        ' Starts a new Excel instance with a fresh workbook and writes to its first worksheet; the
        ' Finally block below closes and quits this instance.
        Dim oEX As New Microsoft.Office.Interop.Excel.Application
        Dim oLIBROS As Microsoft.Office.Interop.Excel.Workbook = oEX.Workbooks.Add()
        Dim oHOJA As Microsoft.Office.Interop.Excel.Worksheet = oLIBROS.Worksheets.Item(1)
        ' This Try holds all sheet building, the query and the save, so the Finally block closes
        ' the workbook and quits Excel even when any of these steps throws.
        Try
        oHOJA.Name = "Hoja1"
        ' Rows 1 to 3 hold the company name, address and CUIT looked up by the current
        ' REGISTRO_CUIT; row 4 stays blank before the titles.
        oHOJA.Cells(1, 1) = GalteMex.oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT)
        oHOJA.Cells(2, 1) = GalteMex.oTABLA_CUIT.SELECT_DIRECCION(GalteMex.Module1.REGISTRO_CUIT)
        oHOJA.Cells(3, 1) = GalteMex.oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT)
        oHOJA.Cells(5, 1) = "LISTADO POR CONCEPTO"
        ' The range covers a single cell so that only the title text is underlined; the two lines
        ' below repeat this for the code and order lines.
        oHOJA.Range(oHOJA.Cells(5, 1), oHOJA.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        oHOJA.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
        oHOJA.Range(oHOJA.Cells(6, 1), oHOJA.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        oHOJA.Cells(7, 1) = "ALFABETICO"
        oHOJA.Range(oHOJA.Cells(7, 1), oHOJA.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        ' The header row is 9, leaving row 8 blank; data rows start at fila_inicial + 1, which is
        ' row 10.
        Dim fila_inicial As Integer = 9
        For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
            oHOJA.Cells(fila_inicial, i + 1) = dtColumnasXLSX.Rows(i).Item("leyenda")
        Next
        ' The header band spans column 1 to the number of column definitions and gets a top and
        ' bottom border.
        With oHOJA.Range(oHOJA.Cells(fila_inicial, 1), oHOJA.Cells(fila_inicial, dtColumnasXLSX.Rows.Count))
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
        'DETALLE DE RECIBOS
        Dim dtRECIBOS As New DataTable
        ' The query joins each concept line to its receipt on CUIT, year, month, liquidation and
        ' employee file, keeps only the current CUIT, the year and month parsed from txtPeriodo,
        ' and the typed concept code, and orders by employee name, which sets the alphabetical
        ' order of the sheet.
        Using cn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            Dim cmd As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.CUIL, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " & _
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & GalteMex.Module1.REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " & _
                        "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
            Using da As New SqlDataAdapter(cmd, cn)
                ' The concept code goes in as the @CODIGO parameter; year, month and CUIT are
                ' already part of the SQL text.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtRECIBOS)
            End Using
        End Using
        'COLUMNAS
        For fila As Integer = 0 To dtRECIBOS.Rows.Count - 1
            For col As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                ' Receipt number fila goes to sheet row fila_inicial + 1 + fila, so record 0 lands
                ' on row 10. The value comes from the result column named by that definition's
                ' "campo".
                oHOJA.Cells(fila_inicial + 1 + fila, col + 1) = dtRECIBOS.Rows(fila).Item(dtColumnasXLSX.Rows(col).Item("campo").ToString)
            Next
        Next
        'NUMBER FORMAT
        For col As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
            ' An empty "formato" leaves the column in Excel's default format.
            If dtColumnasXLSX.Rows(col).Item("formato").ToString <> "" Then
                ' The number format covers only the data rows, from row 10 to row 9 + receipt
                ' count; the header is not included.
                oHOJA.Range(oHOJA.Cells(fila_inicial + 1, col + 1), oHOJA.Cells(fila_inicial + dtRECIBOS.Rows.Count, col + 1)).NumberFormat = dtColumnasXLSX.Rows(col).Item("formato").ToString
            End If
        Next
        'ALINEADOS_DERECHA
        For col As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
            ' Only the exact text "DERECHA" right-aligns a column; any other value keeps the
            ' default alignment.
            If dtColumnasXLSX.Rows(col).Item("alineado").ToString = "DERECHA" Then
                ' This range starts at fila_inicial, so the header cell is right-aligned together
                ' with its data.
                oHOJA.Range(oHOJA.Cells(fila_inicial, col + 1), oHOJA.Cells(fila_inicial + dtRECIBOS.Rows.Count, col + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next
        'BORDES DE LAS COLUMNAS
        With oHOJA.Range(oHOJA.Cells(fila_inicial + dtRECIBOS.Rows.Count, 1), oHOJA.Cells(fila_inicial + dtRECIBOS.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            ' The bottom border goes under the last data row. With no receipts, that row is the
            ' header row, which already has one.
            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        End With
        'ANCHO AUTOMATICO DE COLUMNAS
        oHOJA.Range(oHOJA.Cells(fila_inicial, 1), oHOJA.Cells(fila_inicial + dtRECIBOS.Rows.Count, oHOJA.Columns.Count)).Columns.AutoFit()
        ' Resets the cursor before saving; the calling wrapper resets it again after the file is
        ' opened.
        Me.Cursor = Cursors.Default
        'GUARDAR EXCEL
        Try
            ' Saves to the path chosen in SaveDlg; the format follows the ".XLSX" extension the
            ' dialog enforces.
            oLIBROS.SaveAs(PathArchivoXLSX)
        Catch ex As Exception
            ' The save error goes back to the calling wrapper, which shows it in a message box,
            ' after the Finally block has closed Excel.
            Throw ex
        End Try
        Finally
        ' Close runs whether or not the export succeeded and discards unsaved changes, and Quit
        ' ends the Excel instance created at the top of the method.
        oLIBROS.Close(False)
        ' Without Quit, the Excel process started for this export would stay running after the
        ' method ends.
        oEX.Quit()
        oEX = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Exports the ungrouped listing. The default file name joins the concept code and the period,
    ''' and the year is padded to four digits by the "0000" format.
    ''' </summary>
    Private Sub Exportar_xlsx_no_agrupado()
        Dim nombreArchivo As String = ""
        nombreArchivo = "LISTADO POR CONCEPTO " & txtCodigo.Text & " NO AGRUPADO PERIODO " & Format(GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Cancelling the dialog skips the export; any other result uses the path typed or picked
        ' by the user.
        If SaveDlg.ShowDialog <> vbCancel Then
            nombreArchivo = SaveDlg.FileName
            Try
                ' The wait cursor stays on while Excel builds and saves the workbook.
                Me.Cursor = Cursors.WaitCursor
                Exportar_excel_no_agrupado(nombreArchivo)
                ' Opens the saved file with the shell's associated program; this runs only if the
                ' export did not throw.
                Process.Start(nombreArchivo)
            Catch ex As Exception
                ' Errors from the query, the workbook build, the save or the opening of the file
                ' all end here as a message box, and the cursor is still reset below.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Follows the same dialog, export and open steps as the ungrouped export, but names the file
    ''' for grouping by liquidation and calls Exportar_excel_periodo.
    ''' </summary>
    Private Sub Exportar_xlsx_liquidacion()
        Dim nombreArchivo As String = ""
        nombreArchivo = "LISTADO POR CONCEPTO " & txtCodigo.Text & " AGRUPADO POR LIQUIDACION PERIODO " & Format(GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> vbCancel Then
            nombreArchivo = SaveDlg.FileName
            Try
                Me.Cursor = Cursors.WaitCursor
                Exportar_excel_periodo(nombreArchivo)
                Process.Start(nombreArchivo)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Same steps, with a file name for grouping by area and Exportar_excel_area as the export
    ''' routine.
    ''' </summary>
    Private Sub Exportar_xlsx_area()
        Dim nombreArchivo As String = ""
        nombreArchivo = "LISTADO POR CONCEPTO " & txtCodigo.Text & " AGRUPADO POR AREA PERIODO " & Format(GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> vbCancel Then
            nombreArchivo = SaveDlg.FileName
            Try
                Me.Cursor = Cursors.WaitCursor
                Exportar_excel_area(nombreArchivo)
                Process.Start(nombreArchivo)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Same steps, with a file name for grouping by category and Exportar_excel_categoria as the
    ''' export routine.
    ''' </summary>
    Private Sub Exportar_xlsx__categoria()
        Dim nombreArchivo As String = ""
        nombreArchivo = "LISTADO POR CONCEPTO " & txtCodigo.Text & " AGRUPADO POR CATEGORIA PERIODO " & Format(GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> vbCancel Then
            nombreArchivo = SaveDlg.FileName
            Try
                Me.Cursor = Cursors.WaitCursor
                Exportar_excel_categoria(nombreArchivo)
                Process.Start(nombreArchivo)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Same steps, but the middle of the file name is the upper-cased caption of the tab selected
    ''' in tc, so the name follows the sheet being viewed.
    ''' </summary>
    Private Sub Exportar_xlsx_planilla()
        Dim nombreArchivo As String = ""
        nombreArchivo = "LISTADO POR CONCEPTO " & txtCodigo.Text & " " & UCase(tc.TabPages.Item(tc.SelectedIndex).Text) & " PERIODO " & Format(GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> vbCancel Then
            nombreArchivo = SaveDlg.FileName
            Try
                Me.Cursor = Cursors.WaitCursor
                Exportar_excel_planilla(nombreArchivo)
                Process.Start(nombreArchivo)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Same steps, with a file name for grouping by employment status and
    ''' Exportar_excel_situacion_revista as the export routine.
    ''' </summary>
    Private Sub Exportar_xlsx_situacion_revista()
        Dim nombreArchivo As String = ""
        nombreArchivo = "LISTADO POR CONCEPTO " & txtCodigo.Text & " AGRUPADO POR SITUACION DE REVISTA PERIODO " & Format(GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> vbCancel Then
            nombreArchivo = SaveDlg.FileName
            Try
                Me.Cursor = Cursors.WaitCursor
                Exportar_excel_situacion_revista(nombreArchivo)
                Process.Start(nombreArchivo)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
