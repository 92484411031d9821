' Shows the retentions suffered for one year and month, and offers three outputs: a printed
' report, an Excel workbook and a text file. Load fills a grid from oDDJJIIBB and totals the
' IMPORTE column. The Excel export builds its columns from dtEncabezadoXLSX. Both the Excel and
' text exports reuse the dtDATAGRID table that Load filled, so Load must run before either export.
' PARAMETRO_ANIO and PARAMETRO_MES must be set before the form is shown, because every query,
' report and file name is built from them.
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports GalteMex
Public Class frmListados_movimientos_ddjj_iibb_retenciones_sufridas
    ''' <summary>
    ''' Describes the Excel layout with one row per output column, in column order. CAMPO names the
    ''' source column in dtDATAGRID, LEYENDA is the header text, ALINEADO sets alignment, TOTALIZA
    ''' asks for a SUM row, and FORMATO is an Excel number format.
    ''' </summary>
    Dim dtEncabezadoXLSX As DataTable
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    ''' <summary>
    ''' Filled once in Load and shared by the grid, the Excel export and the text export.
    ''' </summary>
    Dim dtDATAGRID As DataTable
    Dim SaveDlg As New SaveFileDialog()
    Dim bsDATAGRID As New BindingSource

    Public Sub New()
        InitializeComponent()
        dtEncabezadoXLSX = New DataTable
        dtEncabezadoXLSX.Columns.Add("CAMPO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("LEYENDA", GetType(String))
        dtEncabezadoXLSX.Columns.Add("ALINEADO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("TOTALIZA", GetType(Boolean))
        dtEncabezadoXLSX.Columns.Add("FORMATO", GetType(String))
        Dim row As DataRow
        ' Rows that never set FORMATO hold DBNull, which ToString turns into an empty string, so
        ' the export leaves those columns unformatted.
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "COMPROBANTE_FECHA" : row.Item("leyenda") = "FECHA" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : row.Item("formato") = "dd/MM/yyyy" : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "COMPROBANTE_TIPO" : row.Item("leyenda") = "TIPO COMPROBANTE" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "COMPROBANTE_LETRA" : row.Item("leyenda") = "LETRA" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "COMPROBANTE_NUMERO1" : row.Item("leyenda") = "PUNTO VENTA" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : row.Item("formato") = "00000" : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "COMPROBANTE_NUMERO2" : row.Item("leyenda") = "NUMERO" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : row.Item("formato") = "00000000" : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "DESCRIPCION_TIPO_DOCUMENTO" : row.Item("leyenda") = "TIPO DE DOCUMENTO" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "NUMERO_DOCUMENTO" : row.Item("leyenda") = "Nº DOCUMENTO" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "NOMBRE" : row.Item("leyenda") = "NOMBRE" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "NUMERO_SUCURSAL" : row.Item("leyenda") = "SUCURSAL" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : row.Item("formato") = "00000" : dtEncabezadoXLSX.Rows.Add(row)
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "NUMERO_CONSTANCIA" : row.Item("leyenda") = "Nº DE CONSTANCIA" : row.Item("alineado") = "IZQUIERDA" : row.Item("totaliza") = False : dtEncabezadoXLSX.Rows.Add(row)
        ' IMPORTE is the only row with TOTALIZA True, so the Excel totals row gets a formula in
        ' this column alone.
        row = dtEncabezadoXLSX.NewRow() : row.Item("campo") = "IMPORTE" : row.Item("leyenda") = "IMPORTE" : row.Item("alineado") = "DERECHA" : row.Item("totaliza") = True : row.Item("formato") = "#,###,##0.00" : dtEncabezadoXLSX.Rows.Add(row)
        ' The grid shows only the columns defined in the designer, not every column of the data
        ' table.
        Me.dg.AutoGenerateColumns = False
    End Sub

    Private Sub frmListados_movimientos_ingresos_brutos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The table comes from oDDJJIIBB for the period in the public parameters, so those must be
        ' assigned before the form loads.
        dtDATAGRID = oDDJJIIBB.DATATABLE_RETENCIONES_SUFRIDAS(PARAMETRO_ANIO, PARAMETRO_MES)
        bsDATAGRID.DataSource = dtDATAGRID
        Me.dg.DataSource = bsDATAGRID
        ' Zeroes the total and the record label first, so if the summing loop below throws, they
        ' do not show stale values.
        Me.txtTotal.Text = Format(0, "###,###,##0.00")
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS:"
        Dim ldTOTAL As Decimal : ldTOTAL = 0
        For Each r As DataRow In dtDATAGRID.Rows
            ' CDec needs every importe to be numeric; a DBNull value would throw here.
            ldTOTAL += CDec(r.Item("importe"))
        Next
        Me.txtTotal.Text = Format(ldTOTAL, "###,###,##0.00")
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        ' The report is built from the same year and month, so the printout matches the grid.
        Dim oDOC As ReportDocument = oDDJJIIBB.CREATE_REPORT_RETENCIONES_SUFRIDAS(PARAMETRO_ANIO, PARAMETRO_MES)
        frmReportesViewer.crv.ReportSource = oDOC
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.ShowDialog()
        ' Disposing frees the viewer once its modal dialog closes; the next use gets a fresh
        ' default instance.
        frmReportesViewer.Dispose()
    End Sub

    Private Sub ExcelToolStripButton_Click(sender As System.Object, e As System.EventArgs)
        ' Starts True and turns False only if SaveAs throws; it decides whether the saved file is
        ' opened afterwards.
        Dim lb As Boolean = True  '-- SI O NO SE CONCRETO EL PROCESO DE EXPORTACION
        Dim NOMBRE_ARCHIVO As String = ""
        ' For example, year 2023 and month 4 give the suggested name
        ' RETENCIONES_IIBB_MISIONES_2023-04.
        NOMBRE_ARCHIVO = "RETENCIONES_IIBB_MISIONES_" & PARAMETRO_ANIO.ToString.Trim & "-" & PARAMETRO_MES.ToString("00")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = NOMBRE_ARCHIVO
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Any result other than Cancel goes ahead with the export.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then  ' Evaluo si cancelo o no
            NOMBRE_ARCHIVO = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            Dim oExcel As New Microsoft.Office.Interop.Excel.Application
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks
            Dim oBook As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
            Try
            oBooks = oExcel.Workbooks
            oBook = oBooks.Add
            ' Turning off alerts lets SaveAs overwrite an existing file and lets Close discard the
            ' workbook without a prompt.
            oExcel.DisplayAlerts = False
            oSheet = oBook.Worksheets(1)
            ' The company header comes from oTABLA_CUIT, using the record chosen by REGISTRO_CUIT.
            oSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            oSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))
            ' The leading apostrophe makes Excel store the CUIT as text instead of reading it as a
            ' number.
            oSheet.Cells(3, 1) = "'CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            oSheet.Cells(5, 1) = "LISTADO DE RETENCIONES"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(6, 1) = "PERIODO: " & Format(PARAMETRO_MES, "00") & "/" & PARAMETRO_ANIO.ToString("0000")
            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' The header goes on row 9 and data starts on row 10. With 3 records the data fills
            ' rows 10 to 12 and the totals go on row 13.
            Dim dr As Integer : dr = 9
            'ENCABEZADO
            For c As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                oSheet.Cells(dr, c + 1) = dtEncabezadoXLSX.Rows(c).Item("leyenda")
            Next
            With oSheet.Range(oSheet.Cells(dr, 1), oSheet.Cells(dr, dtEncabezadoXLSX.Rows.Count))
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
            'DATOS
            For r As Integer = 0 To dtDATAGRID.Rows.Count - 1
                For c As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                    ' Each value is looked up by the CAMPO name, so dtDATAGRID must contain every
                    ' column listed in dtEncabezadoXLSX.
                    oSheet.Cells(dr + 1 + r, c + 1) = dtDATAGRID.Rows(r).Item(dtEncabezadoXLSX.Rows(c).Item("campo").ToString)
                Next
            Next
            'TOTALES
            For c As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(c).Item("totaliza") Then
                    ' The relative R1C1 formula sums the n rows directly above the total cell.
                    ' With 3 records, the cell on row 13 gets =SUM(R[-3]C:R[-1]C), which covers
                    ' rows 10 to 12.
                    oSheet.Range(oSheet.Cells(dr + dtDATAGRID.Rows.Count + 1, c + 1), oSheet.Cells(dr + dtDATAGRID.Rows.Count + 1, c + 1)).FormulaR1C1 = "=SUM(R[-" & dtDATAGRID.Rows.Count & "]C:R[-1]C)"
                    oSheet.Range(oSheet.Cells(dr + dtDATAGRID.Rows.Count + 1, c + 1), oSheet.Cells(dr + dtDATAGRID.Rows.Count + 1, c + 1)).NumberFormat = dtEncabezadoXLSX.Rows(c).Item("formato").ToString
                End If
            Next
            'FORMATO DE CELDAS
            For c As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                ' Applies number formats only to the data rows. The totals row gets its format
                ' separately above.
                If dtEncabezadoXLSX.Rows(c).Item("formato").ToString <> "" Then
                    oSheet.Range(oSheet.Cells(dr + 1, c + 1), oSheet.Cells(dr + dtDATAGRID.Rows.Count, c + 1)).NumberFormat = dtEncabezadoXLSX.Rows(c).Item("formato").ToString
                End If
            Next
            'ALINEACION DE CELDAS
            For c As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(c).Item("alineado").ToString = "DERECHA" Then
                    ' Right alignment spans the header row through the last data row, so the
                    ' header sits over its figures.
                    oSheet.Range(oSheet.Cells(dr, c + 1), oSheet.Cells(dr + dtDATAGRID.Rows.Count, c + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next
            ' Draws a bottom border under the last data row, across every layout column, to
            ' separate it from the totals.
            With oSheet.Range(oSheet.Cells(dr + dtDATAGRID.Rows.Count, 1), oSheet.Cells(dr + dtDATAGRID.Rows.Count, dtEncabezadoXLSX.Rows.Count))
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With
            ' Auto-fits all columns from the header row through the totals row. The title rows
            ' above are not included.
            oSheet.Range(oSheet.Cells(dr, 1), oSheet.Cells(dr + dtDATAGRID.Rows.Count + 1, oSheet.Columns.Count)).Columns.AutoFit()
            Me.Cursor = Cursors.Default
            Try
                ' A failed save is reported but does not stop the cleanup in Finally, and it keeps
                ' the file from being opened.
                oBook.SaveAs(NOMBRE_ARCHIVO)
                lb = True
            Catch ex As Exception
                lb = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Finally
                Me.Cursor = Cursors.Default
                ' The workbook is closed and Excel is quit on every path, including failures
                ' before SaveAs, so no Excel process is left running.
                If oBook IsNot Nothing Then oBook.Close()
                oExcel.Quit()
                oExcel = Nothing
            End Try
            If lb Then
                ' Opens the saved workbook with the program Windows associates with .XLSX.
                Process.Start(NOMBRE_ARCHIVO)
            End If
            Me.ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub MisionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MisionesToolStripMenuItem.Click
        Dim FolderBrowserDialog As New Windows.Forms.FolderBrowserDialog
        ' An empty period produces no file; the user is told and nothing else happens.
        If dtDATAGRID.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            ' If the Documents folder cannot be resolved, the exception is swallowed and the
            ' dialog keeps its default starting folder.
            FolderBrowserDialog.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Catch ex As Exception

        End Try
        If FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            ' Only the folder comes from the user; the file name for the period comes from
            ' oDDJJIIBB.
            Dim RUTA_ARCHIVO As String : RUTA_ARCHIVO = FolderBrowserDialog.SelectedPath & "\" & oDDJJIIBB.NOMBRE_ARCHIVO_RETENCIONES_SUFRIDAS_TXT(PARAMETRO_ANIO, PARAMETRO_MES)
            ' Writes the rows already loaded in the grid table, not a fresh query.
            Call oDDJJIIBB.EXPORTAR_ARCHIVO_RETENCIONES_SUFRIDAS_TXT(dtDATAGRID, RUTA_ARCHIVO)
            MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & "Se ha generado el archivo " & RUTA_ARCHIVO & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
