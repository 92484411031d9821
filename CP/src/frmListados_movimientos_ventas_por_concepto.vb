' Lets the user pick a date range and produce sales listings grouped either by item concept code
' or by VAT debit type, depending on which tab of tc is selected. Every action reads the range
' from the two text boxes and validates it before use; the date pickers and the load handler fill
' those boxes. The screen and printer buttons pass the range to other forms and report builders.
' The Excel button runs a two-stage query here: one query lists the groups, then one query per
' group fills a worksheet through the shared column layout set up in the constructor. Excel is
' driven through interop, and the saved file is opened only when the save succeeds.
Imports CP.Module1
Imports GalteMex.LI_Module1
Imports GalteMex.Module1

Public Class frmListados_movimientos_ventas_por_concepto

    ''' <summary>
    ''' Column layout shared by both Excel exports. Each field name registered in New must match a
    ''' column alias returned by both per-group queries.
    ''' </summary>
    Dim oExportarExcel As New ClassListadosExcel


    Public Sub New()
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Registers columns in display order. Each call gives the source column, the header text,
        ' the alignment, a flag set only for the three amounts, and a format string. Read as .NET
        ' numeric formats, 00000 turns point of sale 3 into 00003, and ###,###,##0.00 shows 1234.5
        ' as 1,234.50 with the current culture's separators.
        oExportarExcel.AgregarCampo("FECHA", "FECHA", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO1", "PUNTO DE VENTA", "IZQUIERDA", False, "00000")
        oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_COMPROBANTE", "TIPO COMPROBANTE", "IZQUIERDA", False, "")
        ' NUMERO2 has an empty header, so the invoice number, padded to eight digits, sits in an
        ' unlabeled column right after the voucher type.
        oExportarExcel.AgregarCampo("NUMERO2", "", "IZQUIERDA", False, "00000000")
        oExportarExcel.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO_DOCUMENTO", "NUMERO DOCUMENTO", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("IMPORTE_NETO", "IMPORTE NETO", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_IVA", "IMPORTE IVA", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("IMPORTE_TOTAL", "IMPORTE TOTAL", "DERECHA", True, "###,###,##0.00")

    End Sub

    Private Sub frmListados_movimientos_ventas_por_item_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Width = 1113
        Me.Height = 580

        ' When an active period exists, the range defaults to that whole month. The start is day
        ' 1, and the end is day 0 of the following month, which DateSerial resolves to the last
        ' day of the period's month. For month 12, DateSerial(y, 13, 0) rolls to month 1 of the
        ' next year and then steps back to the 31st of month 12. With no active period, the boxes
        ' keep their designer values.
        If LI_PERIODO_ACTIVO() <> "" Then
            txtFecha_desde.Text = DateSerial(GetAnioPeriodo(LI_PERIODO_ACTIVO()), GetMesPeriodo(LI_PERIODO_ACTIVO()), 1).ToString("dd/MM/yyyy")
            txtFecha_hasta.Text = DateSerial(GetAnioPeriodo(LI_PERIODO_ACTIVO()), GetMesPeriodo(LI_PERIODO_ACTIVO()) + 1, 0).ToString("dd/MM/yyyy")
        End If

    End Sub

    ''' <summary>
    ''' The pickers only copy their choice into the text boxes. Every action reads the text, so
    ''' typed and picked dates go through the same validation.
    ''' </summary>
    Private Sub dtpHasta_CloseUp(sender As System.Object, e As System.EventArgs) Handles dtpHasta.CloseUp
        txtFecha_hasta.Text = Format(dtpHasta.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpDesde_CloseUp(sender As System.Object, e As System.EventArgs) Handles dtpDesde.CloseUp
        txtFecha_desde.Text = Format(dtpDesde.Value, "dd/MM/yyyy")
    End Sub

    Private Sub PantallaToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PantallaToolStripButton.Click

        Dim oDate As Date

        ' Both bounds are checked before anything opens. The parsed value is discarded and the
        ' same text is parsed again below, which succeeds because the text and the current culture
        ' are unchanged. Text written as dd/MM/yyyy reads correctly only where the current culture
        ' puts the day before the month.
        If Date.TryParse(txtFecha_desde.Text, oDate) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        If Date.TryParse(txtFecha_hasta.Text, oDate) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        ' The selected tab picks the listing. A tab whose name matches neither branch does
        ' nothing.
        Dim estado_tab = tc.SelectedTab.Name

        If estado_tab = tcCodigo_concepto.Name Then

            ' Uses the form's default instance. The parameters must be set before ShowDialog, and
            ' Dispose afterwards makes the next click get a fresh instance instead of one holding
            ' the previous state.
            With frmListados_movimientos_ventas_por_concepto_pantalla
                .PARAMETRO_FECHA_DESDE = Date.Parse(txtFecha_desde.Text)
                .PARAMETRO_FECHA_HASTA = Date.Parse(txtFecha_hasta.Text)
                .ShowDialog()
                .Dispose()
            End With

        ElseIf estado_tab = tcTipo_debito.Name Then

            With frmLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_pantalla
                .PARAMETRO_FECHA_DESDE = Date.Parse(txtFecha_desde.Text)
                .PARAMETRO_FECHA_HASTA = Date.Parse(txtFecha_hasta.Text)
                .ShowDialog()
                .Dispose()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Both date boxes route key presses through the same KeyPressed filter in Entero mode.
    ''' Whatever it lets through is still re-validated with TryParse by each action.
    ''' </summary>
    Private Sub txtFecha_desde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFecha_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        Dim oDesde As Date

        If Date.TryParse(txtFecha_desde.Text, oDesde) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        Dim oHasta As Date

        If Date.TryParse(txtFecha_hasta.Text, oHasta) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The data set is loaded once for the range, whichever tab is active. The same rows feed
        ' both the detailed and the summary report, so the two listings are built from identical
        ' data.
        Dim oDt As DataSetLI_Listados_movimientos_ventas_conceptos = oListados_movimientos_ventas_por_concepto.GetRegistros(oDesde, oHasta)

        Dim estado_tab = tc.SelectedTab.Name

        If estado_tab = tcCodigo_concepto.Name Then

            Dim cr_detallado As crLI_Listados_movimientos_ventas_por_concepto_detallado
            Dim cr_resumido As crLI_Listados_movimientos_ventas_por_concepto_resumido

            cr_detallado = oListados_movimientos_ventas_por_concepto.GetLI_Listados_movimientos_ventas_por_concepto_detallado(oDt, oDesde, oHasta)
            cr_resumido = oListados_movimientos_ventas_por_concepto.GetLI_Listados_movimientos_ventas_por_concepto_resumido(oDt, oDesde, oHasta)

            ' The viewer shows the detailed report in crv1 and the summary in crv2. After the
            ' modal dialog returns, the viewer's default instance is disposed first, and only then
            ' are the two reports closed and disposed, so they are not released while still on
            ' screen.
            frmReportesViewerConResumen.crv1.ReportSource = cr_detallado
            frmReportesViewerConResumen.crv2.ReportSource = cr_resumido

            frmReportesViewerConResumen.Text = Me.Text
            frmReportesViewerConResumen.ShowDialog()
            frmReportesViewerConResumen.Dispose()
            cr_detallado.Close()
            cr_detallado.Dispose()
            cr_resumido.Close()
            cr_resumido.Dispose()
        ElseIf estado_tab = tcTipo_debito.Name Then

            Dim cr_detallado As crLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_detallado
            Dim cr_resumido As crLI_Listados_movimientos_ventas_por_tipo_debito_fiscal_resumido

            ' This branch reuses the same data set from GetRegistros; only the report builders
            ' differ from the concept branch.
            cr_detallado = oListados_movimientos_ventas_por_concepto.GetLI_Listados_movimientos_ventas_por_tipo_debito_detallado(oDt, oDesde, oHasta)
            cr_resumido = oListados_movimientos_ventas_por_concepto.GetLI_Listados_movimientos_ventas_por_tipo_debito_resumido(oDt, oDesde, oHasta)

            frmReportesViewerConResumen.crv1.ReportSource = cr_detallado
            frmReportesViewerConResumen.crv2.ReportSource = cr_resumido

            frmReportesViewerConResumen.Text = Me.Text
            frmReportesViewerConResumen.ShowDialog()
            frmReportesViewerConResumen.Dispose()
            cr_detallado.Close()
            cr_detallado.Dispose()
            cr_resumido.Close()
            cr_resumido.Dispose()

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Validates here so no save dialog appears for a bad range. The debit-type export repeats the
    ''' check inside its own method.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ExcelToolStripButton.Click

        Dim oDate As Date

        If Date.TryParse(txtFecha_desde.Text, oDate) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        If Date.TryParse(txtFecha_hasta.Text, oDate) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        Dim estado_tab = tc.SelectedTab.Name

        If estado_tab = tcCodigo_concepto.Name Then

            ExcelPorConcepto()

        ElseIf estado_tab = tcTipo_debito.Name Then

            ExcelDebitoFiscalIVA()

        End If

    End Sub

    ''' <summary>
    ''' Builds one worksheet per concept code found in the range. A first query lists the distinct
    ''' codes; then, for each code, a second query fetches its item lines and the shared layout
    ''' writes them to that code's sheet. Cancelling the save dialog skips everything.
    ''' </summary>
    Private Sub ExcelPorConcepto()

        ' EXCEL ----------------------------------------------------------------------
        Dim RET As Boolean = True

        Dim NombreArchivoExcel As String = ""
        ' This is only the suggested name; the path chosen in the dialog replaces it.
        NombreArchivoExcel = "VENTAS POR ITEMS DE VENTA"

        ' DefaultExt adds .XLSX when the user types a name without an extension.
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = NombreArchivoExcel
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog <> DialogResult.Cancel Then

            NombreArchivoExcel = SaveDlg.FileName

            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim appExcel As New Microsoft.Office.Interop.Excel.Application
            Dim WB_IN As Microsoft.Office.Interop.Excel.Workbook = appExcel.Workbooks.Add
            ' With alerts off, SaveAs overwrites an existing file and Close discards the workbook
            ' without asking, even after a failed save.
            appExcel.DisplayAlerts = False

            Dim WS_IN As Microsoft.Office.Interop.Excel.Worksheet

            Dim registros As New DataTable

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' Lists each code once. GROUP BY folds the many item lines per code, and the inner
                ' join limits items to non-annulled invoices of the current REGISTRO_CUIT within
                ' the range. The left join keeps codes with no row in LI_TABLA_CONCEPTOS; their
                ' description comes back null and prints as an empty string. Ordering by code
                ' fixes the sheet order.
                Dim SELECT_STR As String = "SELECT 
         LI_VENTAS_FACTURAS_ITEMS.CODIGO, 
         LI_TABLA_CONCEPTOS.DESCRIPCION 
         FROM LI_VENTAS_FACTURAS_ITEMS 
         INNER JOIN LI_VENTAS_FACTURAS ON 
         LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
         LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO 
         LEFT JOIN LI_TABLA_CONCEPTOS ON 
         LI_TABLA_CONCEPTOS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
         LI_TABLA_CONCEPTOS.CODIGO = LI_VENTAS_FACTURAS_ITEMS.CODIGO 
         WHERE 
         LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
         LI_VENTAS_FACTURAS.ANULADO = 0 AND 
         FECHA >= @FECHA_DESDE AND 
         FECHA <= @FECHA_HASTA 
         GROUP BY 
         LI_VENTAS_FACTURAS_ITEMS.CODIGO, 
         LI_TABLA_CONCEPTOS.DESCRIPCION 
         ORDER BY LI_VENTAS_FACTURAS_ITEMS.CODIGO"
                Using da As New SqlClient.SqlDataAdapter(SELECT_STR, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_hasta.Text))
                    da.Fill(registros)
                End Using
            End Using

            ' If no code matches, the loop is skipped and the workbook is saved with only the
            ' sheets Excel created for a new workbook.
            For n As Integer = 0 To registros.Rows.Count - 1 Step 1

                Dim Fila As System.Data.DataRow
                Fila = registros.Rows(n)

                ' Reuses the sheets the new workbook already has and adds the rest after the
                ' previous one. With one starting sheet and three codes: n=0 takes sheet 1; n=1
                ' finds a count of 1, which is less than 2, so it adds a sheet after sheet 1; n=2
                ' adds one after sheet 2. Starting sheets beyond the number of codes are left
                ' untouched.
                If WB_IN.Worksheets.Count >= (n + 1) Then

                    WS_IN = WB_IN.Worksheets(n + 1)

                Else

                    WS_IN = WB_IN.Worksheets.Add(, WB_IN.Worksheets(n))

                End If

                ' Sheets are named by position (1, 2, 3 and so on), not by code. The code and its
                ' description go into the subtitle passed to Imprimir.
                WS_IN.Name = (n + 1).ToString

                Dim Registros_IN As New DataTable

                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' Amounts are derived per item line. Net is taxed plus exempt, and total adds
                    ' IVA, so taxed 100, exempt 20 and IVA 21 give net 120 and total 141. The
                    ' filters repeat those of the code query, limited to one code.
                    Dim SELECT_STR = "SELECT LI_VENTAS_FACTURAS_ITEMS.CODIGO, 
                                 LI_VENTAS_FACTURAS_ITEMS.DESCRIPCION AS DESCRIPCION_ITEM, 
                                 LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO AS IMPORTE_NETO, 
                                 LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA, 
                                 LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA AS IMPORTE_TOTAL, 
                                 LI_VENTAS_FACTURAS.FECHA, 
                                 LI_VENTAS_FACTURAS.LETRA, 
                                 LI_VENTAS_FACTURAS.NUMERO1, 
                                 LI_VENTAS_FACTURAS.NUMERO2, 
                                 LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO,
                                 LI_VENTAS_FACTURAS.NOMBRE, 
                                 LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE,
                                 LI_TIPOS_DEBITO_FISCAL_IVA.DESCRIPCION AS DESCRIPCION_TIPO_DEBITO_FISCAL
                                 FROM LI_VENTAS_FACTURAS_ITEMS 
                                 INNER JOIN LI_VENTAS_FACTURAS ON 
                                 LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
                                 LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO 
                                 LEFT JOIN 
                                 LI_TIPOS_COMPROBANTE ON 
                                 LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE 
                                 LEFT JOIN 
                                 LI_TIPOS_DEBITO_FISCAL_IVA ON 
                                 LI_TIPOS_DEBITO_FISCAL_IVA.TIPO = LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA 
                                 WHERE 
                                 LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                 LI_VENTAS_FACTURAS_ITEMS.CODIGO = @CODIGO AND 
                                 ANULADO = 0 AND 
                                 LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND 
                                 LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA"

                    Using da As New SqlClient.SqlDataAdapter(SELECT_STR, cn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' Fila("codigo") finds the CODIGO column because DataTable column lookup
                        ' falls back to a case-insensitive match. The code is sent as text.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", Fila("codigo").ToString)
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_desde.Text))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_hasta.Text))
                        da.Fill(Registros_IN)
                    End Using
                End Using

                ' Writes the group to its sheet with a fixed title, a subtitle of code and
                ' description, and the range exactly as typed in the boxes.
                oExportarExcel.Imprimir(WS_IN, "LISTADO DE VENTAS POR ITEM DE VENTA", Fila("codigo").ToString & " - " & Fila("descripcion").ToString, "DESDE: " & txtFecha_desde.Text & " - HASTA: " & txtFecha_hasta.Text, Registros_IN)

            Next

            Me.Cursor = Cursors.Default

            ' RET records whether SaveAs succeeded. On failure the exception message is shown and
            ' the file is not opened.
            Try
                WB_IN.SaveAs(NombreArchivoExcel)
                RET = True
            Catch ex As Exception
                RET = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Close, Quit and releasing the reference run after both success and failure, so the
            ' Excel instance started here is shut down either way.
            WB_IN.Close()

            appExcel.Quit()
            appExcel = Nothing

            If RET Then
                ' Opens the saved workbook with the program associated with its extension.
                Process.Start(NombreArchivoExcel)
            End If

            ' The status label was set to Procesando when the work began and is cleared only on
            ' this path.
            ProcesandoToolStripStatusLabel.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Runs the same two-stage export as ExcelPorConcepto, grouped by the item's VAT debit type
    ''' instead of its concept code. It validates the range itself, so it does not depend on the
    ''' toolbar's checks.
    ''' </summary>
    Private Sub ExcelDebitoFiscalIVA()

        Dim oDate As Date

        If Date.TryParse(txtFecha_desde.Text, oDate) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_desde.Focus()
            Exit Sub
        End If

        If Date.TryParse(txtFecha_hasta.Text, oDate) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_hasta.Focus()
            Exit Sub
        End If

        ' EXCEL ----------------------------------------------------------------------
        Dim RET As Boolean = True

        Dim NombreArchivoExcel As String = ""
        NombreArchivoExcel = "VENTAS POR TIPO DE DEBITO FISCAL"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = NombreArchivoExcel
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        If SaveDlg.ShowDialog <> DialogResult.Cancel Then

            NombreArchivoExcel = SaveDlg.FileName

            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim appExcel As New Microsoft.Office.Interop.Excel.Application
            Dim WB_IN As Microsoft.Office.Interop.Excel.Workbook = appExcel.Workbooks.Add
            appExcel.DisplayAlerts = False

            Dim WS_IN As Microsoft.Office.Interop.Excel.Worksheet

            Dim registros As New DataTable

            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' Returns one row per debit type used by non-annulled invoices of the current
                ' REGISTRO_CUIT within the range. The type column is aliased TIPO, which the loop
                ' reads back for the parameter and the subtitle. The left join keeps types missing
                ' from LI_TIPOS_DEBITO_FISCAL_IVA, with a null description.
                Dim SELECT_STR As String = "
             SELECT 
             LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA AS TIPO, 
             LI_TIPOS_DEBITO_FISCAL_IVA.DESCRIPCION 
             FROM LI_VENTAS_FACTURAS_ITEMS 
             INNER JOIN LI_VENTAS_FACTURAS ON 
             LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
             LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO 
             LEFT JOIN LI_TIPOS_DEBITO_FISCAL_IVA ON 
             LI_TIPOS_DEBITO_FISCAL_IVA.TIPO = LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA 
             WHERE 
             LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
             LI_VENTAS_FACTURAS.ANULADO = 0 AND 
             LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND 
             LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA 
             GROUP BY 
             LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA, 
             LI_TIPOS_DEBITO_FISCAL_IVA.DESCRIPCION 
             ORDER BY LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA"
                Using da As New SqlClient.SqlDataAdapter(SELECT_STR, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_hasta.Text))
                    da.Fill(registros)
                End Using
            End Using

            ' Uses the same sheet reuse and positional naming as the concept export, in the order
            ' of debit type.
            For n As Integer = 0 To registros.Rows.Count - 1 Step 1

                Dim Fila As System.Data.DataRow
                Fila = registros.Rows(n)

                If WB_IN.Worksheets.Count >= (n + 1) Then

                    WS_IN = WB_IN.Worksheets(n + 1)

                Else

                    WS_IN = WB_IN.Worksheets.Add(, WB_IN.Worksheets(n))

                End If

                WS_IN.Name = (n + 1).ToString

                Dim Registros_IN As New DataTable

                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' Unlike the concept query, it leaves out the item code and description. It
                    ' still returns every column registered in the constructor, which is what the
                    ' shared layout reads.
                    Dim SELECT_STR = "SELECT 
                                 LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO AS IMPORTE_NETO, 
                                 LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA, 
                                 LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA AS IMPORTE_TOTAL, 
                                 LI_VENTAS_FACTURAS.FECHA, 
                                 LI_VENTAS_FACTURAS.LETRA, 
                                 LI_VENTAS_FACTURAS.NUMERO1, 
                                 LI_VENTAS_FACTURAS.NUMERO2, 
                                 LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO,
                                 LI_VENTAS_FACTURAS.NOMBRE, 
                                 LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE 
                                 FROM LI_VENTAS_FACTURAS_ITEMS 
                                 INNER JOIN LI_VENTAS_FACTURAS ON 
                                 LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
                                 LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO 
                                 LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE 
                                 WHERE 
                                 LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                 LI_VENTAS_FACTURAS_ITEMS.TIPO_DEBITO_FISCAL_IVA = @TIPO_DEBITO_FISCAL_IVA AND 
                                 LI_VENTAS_FACTURAS.ANULADO = 0 AND 
                                 LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND 
                                 LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA"

                    Using da As New SqlClient.SqlDataAdapter(SELECT_STR, cn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The type is passed as the raw cell value. If a group's type is null, the
                        ' = comparison matches nothing under default null handling, and that sheet
                        ' receives an empty table.
                        da.SelectCommand.Parameters.AddWithValue("@TIPO_DEBITO_FISCAL_IVA", registros.Rows(n)("TIPO"))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_desde.Text))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_hasta.Text))
                        da.Fill(Registros_IN)
                    End Using
                End Using

                ' The subtitle combines the TIPO value and its description, so a type missing from
                ' the lookup table shows with an empty description.
                oExportarExcel.Imprimir(WS_IN, "LISTADO DE VENTAS POR TIPO DE DEBITO IVA", "TIPO: " & Fila("TIPO").ToString & " - " & Fila("DESCRIPCION").ToString, "DESDE: " & txtFecha_desde.Text & " - HASTA: " & txtFecha_hasta.Text, Registros_IN)

            Next

            Me.Cursor = Cursors.Default

            Try
                WB_IN.SaveAs(NombreArchivoExcel)
                RET = True
            Catch ex As Exception
                RET = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            WB_IN.Close()

            appExcel.Quit()
            appExcel = Nothing

            If RET Then
                Process.Start(NombreArchivoExcel)
            End If

            ProcesandoToolStripStatusLabel.Text = ""

        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        ' The toolbar exit reuses the button handler, so both close the form through one path.
        cmdSalir_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Closing the form goes through the normal Close, so any closing events of the form still run.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
