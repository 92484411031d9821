' Lists the IIBB withholdings practiced in Misiones for one period: Load fetches a table from
' oDDJJIIBB for the public periodo, binds it to the grid and totals the withheld amounts. The same
' table and grid then feed three exports: a report viewer, an Excel workbook built through Office
' interop, and a text file written by oDDJJIIBB into a chosen folder. The caller must set periodo
' before the form loads, and every export reads it again.
Imports Sylania_Mensajes_Pantalla.Envios
Imports GalteMex
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Public Class frmLI_Listados_movimientos_ddjj_iibb_retenciones_practicadas_misiones
    Inherits System.Windows.Forms.Form
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        dg.AutoGenerateColumns = False
    End Sub
    Private SaveDlg As SaveFileDialog = New SaveFileDialog()
    ''' <summary>
    ''' The Excel file name reads characters 3–6 and 0–1 of this value, so it must hold at least 7
    ''' characters, e.g. "MM?YYYY" gives "YYYY-MM".
    ''' </summary>
    Public periodo As String
    ''' <summary>
    ''' Shared by Load, the Excel export and the text export, so all of them work on the rows
    ''' fetched at load time.
    ''' </summary>
    Private dtDATAGRID As System.Data.DataTable = New System.Data.DataTable
    Private bsDATAGRID As BindingSource = New BindingSource


    ''' <summary>
    ''' The sum is taken from the DataTable rather than the grid, so each IMPORTE_RETENCION value
    ''' must convert to Decimal.
    ''' </summary>
    Private Sub frmListados_movimientos_ingresos_brutos_percepciones_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Shows a zero total and an empty count before the query runs, so the labels have text
        ' even if loading fails.
        txtTotal.Text = Format(0, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS:"
        dtDATAGRID = oDDJJIIBB.TABLA_RETENCIONES_PRACTICADAS_MISIONES(periodo)
        bsDATAGRID.DataSource = dtDATAGRID
        dg.DataSource = bsDATAGRID

        Dim dec As Decimal
        dec = 0

        For Each row As DataRow In dtDATAGRID.Rows
            dec = dec + CDec(row("IMPORTE_RETENCION"))
        Next
        txtTotal.Text = Format(dec, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " + dg.Rows.Count.ToString
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        ' Builds the report for the same periodo and shows it modally; Dispose runs only after the
        ' viewer closes.
        frmReportesViewer.crv.ReportSource = oDDJJIIBB.CREATE_REPORT_RETENCIONES_PRACTICADAS(periodo)
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
    End Sub

    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click
        Dim bExito As Boolean = True
        Dim sNombreArchivo As String = ""

        ' A periodo shaped like "MM?YYYY" gives a default name ending in "YYYY-MM".
        sNombreArchivo = "RETENCIONES_IIBB_MISIONES_PRACTICADAS_" + periodo.Substring(3, 4) + "-" + periodo.Substring(0, 2)
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sNombreArchivo
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)


        If (SaveDlg.ShowDialog <> System.Windows.Forms.DialogResult.Cancel) Then
            sNombreArchivo = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor

            Dim excel As New Excel.Application
            Dim libro As Excel.Workbook = excel.Workbooks.Add
            ' Turning alerts off lets SaveAs overwrite an existing file without Excel asking for
            ' confirmation.
            excel.DisplayAlerts = False
            Try

            Dim hoja_trabajo As Excel.Worksheet = CType(libro.Worksheets(1), Excel.Worksheet)

            hoja_trabajo.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            hoja_trabajo.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            ' The leading apostrophe makes Excel store the CUIT as text instead of turning it into
            ' a number.
            hoja_trabajo.Cells(3, 1) = "'CUIT: " + oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            hoja_trabajo.Cells(5, 1) = "LISTADO DE RETENCIONES IIBB PRACTICADAS"
            hoja_trabajo.Range(hoja_trabajo.Cells(5, 1), hoja_trabajo.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja_trabajo.Cells(6, 1) = "PERIODO: " + periodo
            hoja_trabajo.Range(hoja_trabajo.Cells(6, 1), hoja_trabajo.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Row 7 holds the headers, so data starts at row 8, below the company block in rows
            ' 1–3 and the title rows 5–6.
            Dim fila As Integer = 7
            For col_cabeceras As Integer = 0 To dg.Columns.Count - 1
                hoja_trabajo.Cells(fila, col_cabeceras + 1) = dg.Columns(col_cabeceras).HeaderText
            Next

            With hoja_trabajo.Range(hoja_trabajo.Cells(fila, 1), hoja_trabajo.Cells(fila, dg.Columns.Count))
                .VerticalAlignment = XlVAlign.xlVAlignTop
                With .Borders(XlBordersIndex.xlEdgeTop)
                    .LineStyle = XlLineStyle.xlContinuous
                    .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(XlBordersIndex.xlEdgeBottom)
                    .LineStyle = XlLineStyle.xlContinuous
                    .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                End With
            End With
            For col_renglones As Integer = 0 To dtDATAGRID.Rows.Count - 1
                For fila_renglones As Integer = 0 To dg.Columns.Count - 1
                    ' col_renglones indexes grid rows and fila_renglones indexes columns; grid row
                    ' r lands on sheet row fila+1+r, so the first row goes to row 8.
                    hoja_trabajo.Cells(fila + 1 + col_renglones, fila_renglones + 1) = dg.Rows(col_renglones).Cells(fila_renglones).Value
                Next
            Next

            ' The R1C1 formula sums the n rows just above it; with fila 7 and 3 rows, the total
            ' goes in row 11 and adds rows 8 to 10. Only columns 7 and 9 get totals.
            hoja_trabajo.Range(hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 7), hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 7)).FormulaR1C1 = "=SUM(R[-" & dg.Rows.Count & "]C:R[-1]C)"
            hoja_trabajo.Range(hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 7), hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 7)).NumberFormat = "###,###,##0.00"
            hoja_trabajo.Range(hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 9), hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 9)).FormulaR1C1 = "=SUM(R[-" & dg.Rows.Count & "]C:R[-1]C)"
            hoja_trabajo.Range(hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 9), hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 9)).NumberFormat = "###,###,##0.00"

            For i As Integer = 0 To dg.Columns.Count - 1
                hoja_trabajo.Range(hoja_trabajo.Cells(fila + 1, 7), hoja_trabajo.Cells(fila + dg.Rows.Count, 7)).NumberFormat = "###,###,##0.00"
                hoja_trabajo.Range(hoja_trabajo.Cells(fila + 1, 8), hoja_trabajo.Cells(fila + dg.Rows.Count, 8)).NumberFormat = "###,###,##0.00"
                hoja_trabajo.Range(hoja_trabajo.Cells(fila + 1, 9), hoja_trabajo.Cells(fila + dg.Rows.Count, 9)).NumberFormat = "###,###,##0.00"
            Next

            hoja_trabajo.Range(hoja_trabajo.Cells(fila, 7), hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 7)).HorizontalAlignment = XlHAlign.xlHAlignRight
            hoja_trabajo.Range(hoja_trabajo.Cells(fila, 9), hoja_trabajo.Cells(fila + dg.Rows.Count + 1, 9)).HorizontalAlignment = XlHAlign.xlHAlignRight

            With hoja_trabajo.Range(hoja_trabajo.Cells(fila + dg.Rows.Count, 1), hoja_trabajo.Cells(fila + dg.Rows.Count, dg.Columns.Count)).Borders(XlBordersIndex.xlEdgeBottom)
                .LineStyle = XlLineStyle.xlContinuous
                .ColorIndex = XlColorIndex.xlColorIndexAutomatic
            End With

            hoja_trabajo.Range(hoja_trabajo.Cells(fila, 1), hoja_trabajo.Cells(fila + dg.Columns.Count + 1, hoja_trabajo.Columns.Count)).Columns.AutoFit()

            Me.Cursor = Cursors.Default

            Try
                ' The inner Try keeps a failed save from skipping cleanup and records the failure,
                ' so the file is opened only after a successful save.
                libro.SaveAs(sNombreArchivo)
                bExito = True
            Catch ex As Exception
                bExito = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Finally
                ' Runs whether or not the sheet was built, so the workbook is closed and the Excel
                ' process is told to quit even if an exception escapes.
                Me.Cursor = Cursors.Default
                libro.Close()
                excel.Quit()
                excel = Nothing
            End Try
            If bExito = True Then
                ' Opens the saved workbook with the application the system associates with .xlsx.
                System.Diagnostics.Process.Start(sNombreArchivo)
            End If

            ProcesandoToolStripStatusLabel.Text = "Procesando..."

        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Sends both exit controls through the same handler so they close the form the same way.
        cmdSalir_Click(sender, e)
    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    Private Sub ExportarLocalesToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExportarLocalesToolStripButton1.Click
        Dim fbdExportarLocales As New FolderBrowserDialog

        ' Stops before any dialog opens when the table is empty, so no empty file is written.
        If dtDATAGRID.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Any error while presetting the start folder is ignored, so the folder dialog still
        ' opens.
        Try
            fbdExportarLocales.SelectedPath = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception
        End Try

        If fbdExportarLocales.ShowDialog <> DialogResult.Cancel Then
            Dim nombre_archivo As String
            ' oDDJJIIBB supplies the file name for the periodo, and it is joined to the chosen
            ' folder with a backslash.
            nombre_archivo = fbdExportarLocales.SelectedPath + "\" + oDDJJIIBB.NOMBRE_ARCHIVO_RETENCIONES_PRACTICADAS_TXT(periodo)
            oDDJJIIBB.EXPORTAR_ARCHIVO_RETENCIONES_PRACTICADAS_MISIONES_TXT(dtDATAGRID, nombre_archivo)
            MessageBox.Show("Proceso concluído." + vbNewLine + vbNewLine + "Se ha generado el archivo " + nombre_archivo + ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
