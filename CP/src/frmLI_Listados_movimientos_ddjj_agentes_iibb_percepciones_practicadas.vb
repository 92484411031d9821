' Shows the PERCEPCIONES rows for one period in a grid, with a total and a record count, and lets
' the user print them, export them to Excel or export them to a text file. Load uses
' PARAMETRO_PERIODO to fetch a dataset whose PERCEPCIONES table feeds the grid through
' bsPERCEPCIONES and the total box. The Excel, print and text exports reuse that same period and
' loaded dataset. The constructor fills dtEncabezadoXLSX, a column map that drives every column,
' caption, number format, alignment and total of the Excel sheet. PARAMETRO_PERIODO must be set
' before the form loads.
Imports Microsoft.Office.Interop
Public Class frmLI_Listados_movimientos_ddjj_agentes_iibb_percepciones_practicadas

    ''' <summary>
    ''' One row per Excel column, in sheet order. CAMPO names the PERCEPCIONES column to read,
    ''' LEYENDA is the header caption, ALINEADO set to DERECHA right-aligns the column, TOTALIZA
    ''' adds a SUM below the data, and FORMATO is the Excel number format.
    ''' </summary>
    Private dtEncabezadoXLSX As DataTable

    ''' <summary>
    ''' Read in Load and by every export. The Excel file name needs at least seven characters: it
    ''' takes characters 3 to 6, then a dash, then characters 0 and 1.
    ''' </summary>
    Public PARAMETRO_PERIODO As String

    ''' <summary>
    ''' Loaded once in Load and shared by the grid, the Excel export and the text export, so exports
    ''' see the rows as they were loaded.
    ''' </summary>
    Private dsListados_movimientos_agentes_ingresos_brutos As DataSetListados_movimientos_agentes_ingresos_brutos

    Private bsPERCEPCIONES As New BindingSource

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        dtEncabezadoXLSX = New DataTable
        ' The rows below use lowercase names such as "campo"; they still resolve because DataTable
        ' column lookup falls back to a case-insensitive match.
        dtEncabezadoXLSX.Columns.Add("CAMPO", GetType(System.String))
        dtEncabezadoXLSX.Columns.Add("LEYENDA", GetType(System.String))
        dtEncabezadoXLSX.Columns.Add("ALINEADO", GetType(System.String))
        dtEncabezadoXLSX.Columns.Add("TOTALIZA", GetType(System.Boolean))
        dtEncabezadoXLSX.Columns.Add("FORMATO", GetType(System.String))

        'AGREGAR COLUMNAS ACORDE A IMPRESA A EXPORTAR POR EJEMPLO 
        Dim row As System.Data.DataRow
        ' Each CAMPO must exist as a column of PERCEPCIONES, or the export loop throws when it
        ' indexes a row by that name.
        row = dtEncabezadoXLSX.NewRow
        row("campo") = "FECHA"
        row("leyenda") = "FECHA"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        row("formato") = "dd/MM/yyyy"
        dtEncabezadoXLSX.Rows.Add(row)

        'AGREGAR COLUMNAS ACORDE A IMPRESA A EXPORTAR POR EJEMPLO 
        row = dtEncabezadoXLSX.NewRow
        row("campo") = "NUMERO1"
        row("leyenda") = "PUNTO VENTA"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        row("formato") = "00000"
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow
        row("campo") = "NUMERO2"
        row("leyenda") = "NUMERO"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        row("formato") = "00000000"
        dtEncabezadoXLSX.Rows.Add(row)


        ' No FORMATO is set here, so the cell stays DBNull; its ToString is empty, and the
        ' formatting loop leaves this column in Excel's default format.
        row = dtEncabezadoXLSX.NewRow
        row("campo") = "NUMERO_DOCUMENTO"
        row("leyenda") = "Nº DOCUMENTO"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow
        row("campo") = "NOMBRE"
        row("leyenda") = "NOMBRE"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(row)

        ' Only the rows with TOTALIZA set to True get a SUM cell below their data, and that cell
        ' reuses their FORMATO.
        row = dtEncabezadoXLSX.NewRow
        row("campo") = "BASE_IMPONIBLE"
        row("leyenda") = "BASE IMPONIBLE"
        row("alineado") = "DERECHA"
        row("totaliza") = True
        row("formato") = "#,###,##0.00"
        dtEncabezadoXLSX.Rows.Add(row)


        row = dtEncabezadoXLSX.NewRow
        row("campo") = "IMPORTE"
        row("leyenda") = "IMPORTE"
        row("alineado") = "DERECHA"
        row("totaliza") = True
        row("formato") = "#,###,##0.00"
        dtEncabezadoXLSX.Rows.Add(row)

        ' Without this, binding would add a grid column for every table column instead of only the
        ' designer's columns.
        dg.AutoGenerateColumns = False

    End Sub


    Private Sub frmListados_movimientos_ingresos_brutos_percepciones_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim CODIGO_PROVINCIA As Int16

        CODIGO_PROVINCIA = GalteMex.oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(GalteMex.Module1.REGISTRO_CUIT)

        ' The text export button keeps its designer state unless the province code for the current
        ' CUIT equals 914.
        If CODIGO_PROVINCIA = 914 Then
            ExportarLocalesToolStripButton1.Enabled = True
        End If

        txtTotal.Text = Format(0, "###,###,##0.00")

        RegistrosToolStripStatusLabel.Text = "REGISTROS:"


        dsListados_movimientos_agentes_ingresos_brutos = oDDJJIIBB.TABLA_PERCEPCIONES_PRACTICADAS_MISIONES(Me.PARAMETRO_PERIODO)
        bsPERCEPCIONES.DataSource = dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES
        dg.DataSource = bsPERCEPCIONES

        Dim IMPORTE As Decimal = Decimal.Zero

        ' The sum is kept in Decimal so currency amounts are not rounded. With no rows the total
        ' stays zero.
        For Each row As DataSetListados_movimientos_agentes_ingresos_brutos.PERCEPCIONESRow In dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES
            IMPORTE = Decimal.Add(IMPORTE, row.IMPORTE)
        Next

        txtTotal.Text = Format(IMPORTE, "###,###,##0.00")

        ' The count is taken from the grid after binding, not from the table.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString

    End Sub


    Private Sub ImpresoraToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        ' The report is built for the same period as the grid. Dispose after the modal dialog
        ' closes means the next access to the default form instance creates a new one.
        frmReportesViewer.crv.ReportSource = oDDJJIIBB.CREATE_REPORT_PERCEPCIONES_PRACTICADAS(Me.PARAMETRO_PERIODO)
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()

    End Sub

    Private SaveDlg As New SaveFileDialog

    Private Sub ExcelToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ExcelToolStripButton.Click

        Dim sArchivo_XLS As String
        Dim exportarExcel As Boolean = True
        Dim Leyenda = ""

        Leyenda = "PERCEPCIONES_IIBB_MISIONES_PRACTICADAS_" & Me.PARAMETRO_PERIODO.Substring(3, 4) & "-" & Me.PARAMETRO_PERIODO.Substring(0, 2)

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = Leyenda
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any result other than Cancel goes ahead with the export.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            sArchivo_XLS = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim XlsApp As New Excel.Application

            Dim XlsLibro As Excel.Workbook

            XlsLibro = XlsApp.Workbooks.Add
            ' With alerts off, SaveAs overwrites an existing file without Excel asking first.
            XlsApp.DisplayAlerts = False

            Dim xlsHoja1 As Excel.Worksheet
            xlsHoja1 = CType(XlsLibro.Worksheets(1), Excel.Worksheet)


            xlsHoja1.Cells(1, 1) = GalteMex.oTABLA_CUIT.SELECT_NOMBRE(GalteMex.Module1.REGISTRO_CUIT)
            xlsHoja1.Cells(2, 1) = GalteMex.oTABLA_CUIT.SELECT_DIRECCION(GalteMex.Module1.REGISTRO_CUIT)
            ' The leading apostrophe makes Excel store the CUIT as text instead of converting it
            ' to a number.
            xlsHoja1.Cells(3, 1) = "'CUIT: " & GalteMex.oTABLA_CUIT.SELECT_CUIT(GalteMex.Module1.REGISTRO_CUIT)


            xlsHoja1.Cells(5, 1) = "LISTADO DE PERCEPCIONES IIBB PRACTICADAS"
            CType(xlsHoja1.Range(xlsHoja1.Cells(5, 1), xlsHoja1.Cells(5, 1)), Excel.Range).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            xlsHoja1.Cells(6, 1) = "PERIODO: " & Me.PARAMETRO_PERIODO
            CType(xlsHoja1.Range(xlsHoja1.Cells(6, 1), xlsHoja1.Cells(6, 1)), Excel.Range).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            'LEYENDAS DE ENCABEZADO
            Dim nCol As Integer
            ' nCol is the header row (row 9), not a column. Data starts at row 10, and rows 4, 7
            ' and 8 stay blank.
            nCol = 9

            For i As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                xlsHoja1.Cells(nCol, i + 1) = dtEncabezadoXLSX.Rows(i).Item("leyenda")
            Next

            'CABECERA

            With CType(xlsHoja1.Range(xlsHoja1.Cells(nCol, 1), xlsHoja1.Cells(nCol, dtEncabezadoXLSX.Rows.Count)), Excel.Range)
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

            ' Data row j goes to sheet row nCol+1+j, column i+1. Values are written one cell at a
            ' time through COM.
            For j As Integer = 0 To dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Count - 1
                For i As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                    xlsHoja1.Cells(nCol + 1 + j, i + 1) = dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows(j)(dtEncabezadoXLSX.Rows(i).Item("campo").ToString)
                Next
            Next

            For i As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1

                If CBool(dtEncabezadoXLSX.Rows(i).Item("totaliza")) Then
                    ' The total sits one row below the last data row, and R1C1 offsets point back
                    ' over the data. With 3 rows, the data fills rows 10 to 12, the total goes in
                    ' row 13, and the formula is =SUM(R[-3]C:R[-1]C), which covers rows 10 to 12.
                    CType(xlsHoja1.Range(xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count + 1, i + 1), xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count + 1, i + 1)), Excel.Range).FormulaR1C1 _
                    = "=SUM(R[-" & dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count & "]C:R[-1]C)"
                    CType(xlsHoja1.Range(xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count + 1, i + 1), xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Count + 1, i + 1)), Excel.Range).NumberFormat = dtEncabezadoXLSX.Rows(i).Item("formato").ToString
                End If

            Next

            ' Formats apply only to the data rows. The header row keeps General, and the total
            ' cells were formatted above.
            For i As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(i).Item("formato").ToString <> "" Then
                    CType(xlsHoja1.Range(xlsHoja1.Cells(nCol + 1, i + 1), xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count, i + 1)), Excel.Range).NumberFormat = dtEncabezadoXLSX.Rows(i).Item("formato").ToString
                End If
            Next

            ' Right alignment covers the header through the last data row, so captions line up
            ' over their numbers.
            For i As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(i).Item("alineado").ToString = "DERECHA" Then
                    CType(xlsHoja1.Range(xlsHoja1.Cells(nCol, i + 1), xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count, i + 1)), Excel.Range).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' A bottom border under the last data row separates the data from the totals row.
            With CType(xlsHoja1.Range(xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count, 1), xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count, dtEncabezadoXLSX.Rows.Count)), Excel.Range).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' AutoFit spans every worksheet column from the header row down to the totals row, so
            ' captions and totals count toward the width.
            xlsHoja1.Range(xlsHoja1.Cells(nCol, 1), xlsHoja1.Cells(nCol + dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count + 1, xlsHoja1.Columns.Count)).Columns.AutoFit()


            ' The cursor is restored before SaveAs, so an error message box appears with the
            ' normal cursor.
            Me.Cursor = Cursors.Default

            Try
                XlsLibro.SaveAs(sArchivo_XLS)
                exportarExcel = True

            Catch ex As Exception
                exportarExcel = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End Try

            ' The workbook is closed and Excel quit whether or not the save succeeded.
            XlsLibro.Close()

            XlsApp.Quit()
            XlsApp = Nothing

            If exportarExcel = True Then
                ' The file is opened with its associated program only after a successful save.
                System.Diagnostics.Process.Start(sArchivo_XLS)
            End If
            ProcesandoToolStripStatusLabel.Text = "Procesando..."

        End If

    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub


    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Has the same steps as ExportarLocalesToolStripButton1_Click_1. It has no Handles clause, so
    ''' the button click runs that other method.
    ''' </summary>
    Private Sub ExportarLocalesToolStripButton1_Click(sender As System.Object, e As System.EventArgs)

        Dim folderDlg As New System.Windows.Forms.FolderBrowserDialog

        If dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            Try
                folderDlg.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Catch ex As Exception
            End Try

            If folderDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                oDDJJIIBB.EXPORTAR_ARCHIVO_PERCEPCIONES_PRACTICADAS_MISIONES_TXT( _
                    dsListados_movimientos_agentes_ingresos_brutos, _
                    folderDlg.SelectedPath & "\" & oDDJJIIBB.NOMBRE_ARCHIVO_PERCEPCIONES_PRACTICADAS_TXT(Me.PARAMETRO_PERIODO), _
                    GalteMex.Module1.GetPeriodoYYYYMM(Me.PARAMETRO_PERIODO))
                If oDDJJIIBB.ERRORR <> "" Then
                    Fegar_Logger.Module1.MostrarError(oDDJJIIBB.ERRORR, "LISTADOS > MOVIMIENTOS >  DDJJ AGENTES > PERCEPCIONES IIBB MISIONES > Exportar", "", Nothing)
                Else
                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


            End If
        End If


    End Sub

    Private Sub ExportarLocalesToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ExportarLocalesToolStripButton1.Click

        Dim folderDlg As New System.Windows.Forms.FolderBrowserDialog

        ' Stops before any dialog opens when there are no rows to export.
        If dsListados_movimientos_agentes_ingresos_brutos.PERCEPCIONES.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            ' An error while setting the starting folder is ignored, and the dialog then opens at
            ' its own default.
            Try
                folderDlg.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Catch ex As Exception
            End Try

            If folderDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                ' The target path is the chosen folder plus a backslash plus the name built from
                ' the period. The period is also passed converted by GetPeriodoYYYYMM.
                oDDJJIIBB.EXPORTAR_ARCHIVO_PERCEPCIONES_PRACTICADAS_MISIONES_TXT( _
                    dsListados_movimientos_agentes_ingresos_brutos, _
                    folderDlg.SelectedPath & "\" & oDDJJIIBB.NOMBRE_ARCHIVO_PERCEPCIONES_PRACTICADAS_TXT(Me.PARAMETRO_PERIODO), _
                    GalteMex.Module1.GetPeriodoYYYYMM(Me.PARAMETRO_PERIODO))
                ' A non-empty ERRORR after the call is treated as failure and shown through
                ' MostrarError; otherwise a completion message is shown.
                If oDDJJIIBB.ERRORR <> "" Then
                    Fegar_Logger.Module1.MostrarError(oDDJJIIBB.ERRORR, "LISTADOS > MOVIMIENTOS >  DDJJ AGENTES > PERCEPCIONES IIBB MISIONES > Exportar", "", Nothing)
                Else
                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If


            End If
        End If

    End Sub

End Class
