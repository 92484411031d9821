Imports GalteMex
Imports System.Data.SqlClient
Imports Fenix_Mensajes_Pantalla.FenixMensajesPantalla
''' <summary>
''' Lists purchase invoices of the current REGISTRO_CUIT within a date range, grouped either by
''' concept code or by IVA credit-type, depending on which tab of tc is selected. The three toolbar
''' actions share one flow. Each validates both date boxes, then branches on the selected tab to an
''' on-screen dialog, a pair of printed reports (detailed and summary), or an Excel workbook with
''' one sheet per group. Every query parses the date boxes again, so they must still hold valid
''' dates when each query runs.
''' </summary>
Public Class frmLI_Listados_movimientos_compras_facturas_por_concepto
    ''' <summary>
    ''' Column layout shared by both Excel exports. It is filled once in New and passed to Imprimir
    ''' together with each sheet's rows, so sheets from either tab get the same registered columns.
    ''' </summary>
    Dim oExportarExcel As New ClassListadosExcel
    Dim dtEncabezadoXLSX As DataTable

    ''' <summary>
    ''' Registers the export columns when the form is created. Each call's first argument is a
    ''' column name that the detail queries of both exports return, such as FECHA_CONTABLE, NUMERO1,
    ''' NOMBRE and the aliases IMPORTE_NETO, IMPORTE_TOTAL and DESCRIPCION_TIPO_COMPROBANTE.
    ''' Renaming an alias in a query therefore means changing it here too.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        'campos que no se totalizan
        oExportarExcel.AgregarCampo("FECHA_CONTABLE", "FECHA CONTABLE", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO1", "PUNTO DE VENTA", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_COMPROBANTE", "TIPO DE COMPROBANTE", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO2", "Nº DE COMPROBANTE", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NUMERO_DOCUMENTO", "NUMERO DOCUMENTO", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False, "")
        'campos que se totalizan
        oExportarExcel.AgregarCampo("IMPORTE_NETO", "IMPORTE NETO", "DERECHA", True, "###,###,##0.00")
        ' With the format "###,###,##0.00", a value of 1234567.5 reads 1,234,567.50 and 0.5 reads
        ' 0.50. The trailing zero placeholders force a leading 0 and two decimals.
        oExportarExcel.AgregarCampo("IMPORTE_IVA", "IMPORTE IVA", "DERECHA", True, "###,###,##0.00")
        ' TOTAL uses "0.00", which has no group separators. The same 1234567.5 reads 1234567.50 in
        ' this column, while NETO and IVA show separators.
        oExportarExcel.AgregarCampo("IMPORTE_TOTAL", "TOTAL", "DERECHA", True, "0.00")

    End Sub


    ''' <summary>
    ''' Fills the date range from the active purchases period when one exists. LI_PERIODO_ACTIVO is
    ''' called once for the test and twice more per date, so all of these reads must return the same
    ''' period for the two boxes to agree.
    ''' </summary>
    Private Sub frmListados_movimientos_compras_facturas_por_concepto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WindowState = FormWindowState.Maximized
        Me.Width = 1113
        Me.Height = 580
        'LEO EL PERIODO ACTIVO DE COMPRAS
        If LI_PERIODO_ACTIVO() = "" Then
        Else
            ' The range starts on day 1 of the active purchases period. When no period is active,
            ' both boxes stay empty and every action stops at the date check until the user types
            ' a date.
            txtFecha_contable_desde.Text = DateSerial(GalteMex.Module1.GetAnioPeriodo(LI_PERIODO_ACTIVO()), GalteMex.Module1.GetMesPeriodo(LI_PERIODO_ACTIVO()), 1).ToString("dd/MM/yyyy")
            ' Day 0 of the next month rolls back to the last day of the period month. For month
            ' 12, DateSerial(year, 13, 0) gives 31 December of the same year, so no year carry is
            ' needed.
            txtFecha_contable_hasta.Text = DateSerial(GalteMex.Module1.GetAnioPeriodo(LI_PERIODO_ACTIVO()), GalteMex.Module1.GetMesPeriodo(LI_PERIODO_ACTIVO()) + 1, 0).ToString("dd/MM/yyyy")
        End If

    End Sub

    Private Sub dtpHasta_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpHasta.CloseUp
        ' Picker and text box are linked only in this direction. A date typed into the box does
        ' not move the picker.
        txtFecha_contable_hasta.Text = Format(dtpHasta.Value, "dd/MM/yyyy")
    End Sub

    Private Sub dtpDesde_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDesde.CloseUp
        ' The picker value is written as day/month/year text. Every later check and parse reads
        ' that text with the current culture, so picker dates round-trip correctly only where that
        ' culture reads the day first.
        txtFecha_contable_desde.Text = Format(dtpDesde.Value, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Opens the on-screen listing for the selected tab as a modal dialog. Both dates are checked
    ''' first because the Case branches call Date.Parse, which would throw on text that TryParse
    ''' rejected.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PantallaToolStripButton.Click
        Dim FechaSalida As New DateTime
        'VALIDA FECHA
        If DateTime.TryParse(txtFecha_contable_desde.Text, FechaSalida) = False Then
            ' Validation stops at the first bad box and focuses it. With both boxes wrong, the
            ' user sees one message at a time.
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Exit Sub
        End If
        ' Only the format of each date is checked. A "desde" later than "hasta" passes, and the
        ' range conditions in this form's queries then match no rows.
        If DateTime.TryParse(txtFecha_contable_hasta.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Exit Sub
        End If

        ' The choice follows the selected tab's name. A tab added without a matching Case does
        ' nothing on any of the three buttons.
        Select Case tc.SelectedTab.Name
            Case tcCodigo_concepto.Name
                ' The listing form's parameters are properties, so they must be assigned before
                ' ShowDialog. ShowDialog then blocks this handler until the listing is closed.
                With frmLI_Listados_movimientos_compras_facturas_por_conceptos_pantalla
                    .PARAMETRO_FECHA_CONTABLE_DESDE = Date.Parse(txtFecha_contable_desde.Text)
                    .PARAMETRO_FECHA_CONTABLE_HASTA = Date.Parse(txtFecha_contable_hasta.Text)
                    'LLAMO AL REPORTE
                    .ShowDialog()
                    ' Disposing the default form instance makes the next access create a fresh
                    ' one. The next run therefore starts with no leftover parameters or state.
                    .Dispose()
                End With
            Case tcTipo_credito.Name
                With frmLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_pantalla

                    .PARAMETRO_FECHA_CONTABLE_DESDE = Date.Parse(txtFecha_contable_desde.Text)
                    .PARAMETRO_FECHA_CONTABLE_HASTA = Date.Parse(txtFecha_contable_hasta.Text)
                    'LLAMO AL REPORTE
                    .ShowDialog()
                    .Dispose()
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Both date boxes send each keystroke to the shared KeyPressed helper with the same Entero
    ''' mode. Any change to how these boxes handle keys belongs there and affects both.
    ''' </summary>
    Private Sub txtFecha_desde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_contable_desde.KeyPress
        KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    Private Sub txtFecha_hasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha_contable_hasta.KeyPress
        KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Sends the selected tab's listing to the report viewer. The dates are validated here rather
    ''' than in ImprimirItem or ImprimirTipoCreditoFiscalIVA, so those two assume parseable text and
    ''' would throw from Date.Parse if called without this check.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        Dim FechaSalida As New DateTime
        'VALIDA FECHA
        If DateTime.TryParse(txtFecha_contable_desde.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Exit Sub
        End If
        If DateTime.TryParse(txtFecha_contable_hasta.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Exit Sub
        End If

        Select Case tc.SelectedTab.Name
            Case tcCodigo_concepto.Name
                ImprimirItem()
            Case tcTipo_credito.Name
                ImprimirTipoCreditoFiscalIVA()
        End Select

    End Sub

    ''' <summary>
    ''' Builds the detailed and summary reports for the concept tab and hands both to one viewer
    ''' form. The dataset table receives only REGISTRO_CUIT and REGISTRO for each invoice in range.
    ''' SetConnection and SetLogon point each report's own connection at the configured server,
    ''' database and credentials.
    ''' </summary>
    Private Sub ImprimirItem()
        'IMPRIME
        Me.Cursor = Cursors.WaitCursor
        Dim myReportResumido As New crLI_Listados_movimientos_compras_facturas_por_concepto_resumido
        Dim myReportDetallado As New crLI_Listados_movimientos_compras_facturas_por_concepto_detallado
        ' One dataset instance feeds both reports. The credit-type print uses this same dataset
        ' class.
        Dim dtsComprasFacturas As New DataSetLI_Listados_movimientos_compras_facturas_por_concepto_registros
        Dim stSQL As String
        'CARGO LAS COMPRAS CONTABILIZADAS
        stSQL = "SELECT 
         REGISTRO_CUIT, 
         REGISTRO 
         FROM LI_COMPRAS_FACTURAS 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         FECHA_CONTABLE >= @FECHA_DESDE AND 
         FECHA_CONTABLE <= @FECHA_HASTA"
        ' The adapter is given the connection string, so it opens and closes its own connection
        ' around Fill.
        Using oDataAdapter As New SqlDataAdapter(stSQL, CADENA_CONEXION_SQLSERVER)
            ' REGISTRO_CUIT limits the rows to the same key that oTABLA_CUIT uses below for the
            ' header fields, so the data and the header describe the same entry.
            oDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' .Date drops any time part of the bounds. Both ends of the range are inclusive.
            oDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text).Date)
            oDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text).Date)
            ' The dataset is created anew on each call, so the table is empty before this Fill.
            oDataAdapter.Fill(dtsComprasFacturas.REGISTROS_COMPRAS_FACTURAS)
        End Using
        'DETALLADO
        myReportDetallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        myReportDetallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' The detailed and summary reports read the same filled table, so both show exactly the
        ' same invoices.
        myReportDetallado.Database.Tables.Item("REGISTROS_COMPRAS_FACTURAS").SetDataSource(dtsComprasFacturas.REGISTROS_COMPRAS_FACTURAS)
        myReportDetallado.VerifyDatabase()
        myReportDetallado.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ' DIRECCION_EMPRESA joins address, locality and province name with " - ". For example,
        ' address "Calle 1", locality "Centro" and province "Norte" give "Calle 1 - Centro -
        ' Norte". The province name comes from a second lookup keyed by the province code stored
        ' for this CUIT.
        myReportDetallado.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
        myReportDetallado.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' The report receives the same parsed dates the query used, so its header shows the range
        ' actually selected.
        myReportDetallado.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        myReportDetallado.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        ' The report heading is whatever this form's status label shows at print time.
        myReportDetallado.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        myReportDetallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        'RESUMIDO
        myReportResumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        myReportResumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        myReportResumido.Database.Tables.Item("REGISTROS_COMPRAS_FACTURAS").SetDataSource(dtsComprasFacturas.REGISTROS_COMPRAS_FACTURAS)
        myReportResumido.VerifyDatabase()
        myReportResumido.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        myReportResumido.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
        myReportResumido.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        myReportResumido.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        myReportResumido.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        myReportResumido.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        myReportResumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        'LO ENVIO AL REPORTE
        frmReportesViewerConResumen.crv1.ReportSource = myReportDetallado
        frmReportesViewerConResumen.crv2.ReportSource = myReportResumido
        frmReportesViewerConResumen.Text = Me.Text
        frmReportesViewerConResumen.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Follows the same steps as ImprimirItem, using the credit-type report pair. The only
    ''' difference in loading is that the connection is opened explicitly and handed to the adapter.
    ''' The outer Using closes it once the table is filled, before the reports are configured.
    ''' </summary>
    Private Sub ImprimirTipoCreditoFiscalIVA()
        'IMPRIME
        Me.Cursor = Cursors.WaitCursor
        Dim myReportResumido As New crLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_iva_resumido
        Dim myReportDetallado As New crLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_iva_detallado
        Dim dtsComprasFacturas As New DataSetLI_Listados_movimientos_compras_facturas_por_concepto_registros

        Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConexion.Open()
            'CARGO LAS COMPRAS CONTABILIZADAS
            Dim stSQL As String = "SELECT 
         REGISTRO_CUIT, 
         REGISTRO 
         FROM LI_COMPRAS_FACTURAS 
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         FECHA_CONTABLE >= @FECHA_DESDE AND 
         FECHA_CONTABLE <= @FECHA_HASTA"
            ' An adapter given an already open connection leaves it open, so closing is left to
            ' the enclosing Using.
            Using oDataAdapter As New SqlDataAdapter(stSQL, oConexion)
                oDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text).Date)
                oDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text).Date)
                oDataAdapter.Fill(dtsComprasFacturas.REGISTROS_COMPRAS_FACTURAS)
            End Using
        End Using
        'DETALLADO
        myReportDetallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        myReportDetallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        myReportDetallado.Database.Tables.Item("REGISTROS_COMPRAS_FACTURAS").SetDataSource(dtsComprasFacturas.REGISTROS_COMPRAS_FACTURAS)
        myReportDetallado.VerifyDatabase()
        myReportDetallado.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        myReportDetallado.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
        myReportDetallado.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        myReportDetallado.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        myReportDetallado.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        myReportDetallado.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        myReportDetallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        'RESUMIDO
        myReportResumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        myReportResumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        myReportResumido.Database.Tables.Item("REGISTROS_COMPRAS_FACTURAS").SetDataSource(dtsComprasFacturas.REGISTROS_COMPRAS_FACTURAS)
        myReportResumido.VerifyDatabase()
        myReportResumido.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        myReportResumido.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)))
        myReportResumido.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        myReportResumido.SetParameterValue("FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
        myReportResumido.SetParameterValue("FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
        myReportResumido.SetParameterValue("TITULO", TituloToolStripStatusLabel.Text)
        myReportResumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        'LO ENVIO AL REPORTE
        frmReportesViewerConResumen.crv1.ReportSource = myReportDetallado
        frmReportesViewerConResumen.crv2.ReportSource = myReportResumido
        frmReportesViewerConResumen.Text = Me.Text
        frmReportesViewerConResumen.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Validates the dates and dispatches to the Excel export for the selected tab. Each export
    ''' then shows a save dialog, so nothing is written unless the user confirms a file name.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ExcelToolStripButton.Click

        Dim FechaSalida As New DateTime
        'VALIDA FECHA
        If DateTime.TryParse(txtFecha_contable_desde.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Exit Sub
        End If
        If DateTime.TryParse(txtFecha_contable_hasta.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Exit Sub
        End If
        Select Case tc.SelectedTab.Name
            Case tcCodigo_concepto.Name
                ExcelItem()
            Case tcTipo_credito.Name
                ExcelCreditoFiscalIVA()
        End Select

    End Sub

    ''' <summary>
    ''' Writes one worksheet per concept group found in range, then saves the workbook and opens it.
    ''' The steps run in order: save dialog, start Excel, read the group list, run a detail query
    ''' and one Imprimir call per group, then SaveAs, Close and Quit.
    ''' </summary>
    Private Sub ExcelItem()

        ' The dates are checked again so this method keeps its precondition even when called
        ' without going through the toolbar handler.
        Dim FechaSalida As New DateTime
        'VALIDA FECHA
        If DateTime.TryParse(txtFecha_contable_desde.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Exit Sub
        End If
        If DateTime.TryParse(txtFecha_contable_hasta.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Exit Sub
        End If

        ' control stays True unless SaveAs throws, and it decides whether the file is opened
        ' afterwards.
        Dim control As Boolean = True
        Dim str_Archivo As String = ""
        ' Suggested file name. DefaultExt adds .XLSX when the user types a name without an
        ' extension.
        str_Archivo = "COMPRAS POR CONCEPTO"
        ''CREO EL TITULO DEL ARCHIVO
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = str_Archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Cancelling the dialog leaves everything untouched: no Excel instance is started and no
        ' query runs.
        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
        Else
            ''GENERO EL EXCEL
            ''CREO EL DOCUMENTO
            str_Archivo = SaveDlg.FileName
            Me.ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor
            ''CREO LA HOJA DE EXCEL
            Dim objApp_Late As New Microsoft.Office.Interop.Excel.Application
            Dim objBook_Late As Microsoft.Office.Interop.Excel.Workbook
            Dim objHoja_Late As Microsoft.Office.Interop.Excel.Worksheet
            ' A new workbook already contains Excel's default sheets, and the loop below reuses
            ' those before adding more.
            objBook_Late = objApp_Late.Workbooks.Add
            ' With alerts off, SaveAs replaces an existing file of the chosen name without asking.
            ' This suits the save dialog, which has already let the user pick that name.
            objApp_Late.DisplayAlerts = False
            ' dt holds the group list (code and description) that drives the sheet loop. If dt is
            ' empty, no sheet is written and the default blank sheets are saved unchanged.
            Dim dt As New DataTable
            Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConexion.Open()
                ' GROUP BY yields one row per item code used in the range, and each row becomes
                ' one sheet. The LEFT JOIN keeps codes with no matching concept row, whose
                ' DESCRIPCION then comes back null.
                Dim stSQL As String = "
             SELECT 
             LI_COMPRAS_FACTURAS_ITEMS.CODIGO,
             LI_TABLA_CONCEPTOS.DESCRIPCION 
             FROM LI_COMPRAS_FACTURAS_ITEMS 
             INNER Join LI_COMPRAS_FACTURAS ON 
             LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT And
             LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO
             LEFT JOIN LI_TABLA_CONCEPTOS ON 
             LI_TABLA_CONCEPTOS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
             LI_TABLA_CONCEPTOS.CODIGO = LI_COMPRAS_FACTURAS_ITEMS.CODIGO 
             WHERE 
             LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
             LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= @FECHA_DESDE AND
             LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= @FECHA_HASTA  
             GROUP BY 
             LI_COMPRAS_FACTURAS_ITEMS.CODIGO, 
             LI_TABLA_CONCEPTOS.DESCRIPCION 
             ORDER BY CODIGO"
                Using Adaptador As New SqlDataAdapter(stSQL, oConexion)
                    Adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    Adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
                    Adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))

                    Adaptador.Fill(dt)
                End Using
            End Using
            ' i is zero-based while Excel's Worksheets collection is one-based, hence the i + 1
            ' and i indexes below. Rows are grouped by code and description together, so a code
            ' with two differing concept descriptions would produce two sheets with the same
            ' detail rows.
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                'CREO LAS HOJAS DEL DOCUMENTO
                If objBook_Late.Worksheets.Count >= i + 1 Then
                    objHoja_Late = objBook_Late.Worksheets(i + 1)
                Else
                    objHoja_Late = objBook_Late.Worksheets.Add(, objBook_Late.Worksheets(i))
                End If
                ' Sheets are named by position (1, 2, 3...), which keeps the names unique and
                ' within Excel's sheet-name rules. The concept code appears only in the sheet
                ' subtitle.
                objHoja_Late.Name = (i + 1).ToString
                ' dt2 is created per group, so each sheet receives only its own rows.
                Dim dt2 As New DataTable
                ' The connection is never opened explicitly. Fill opens and closes it, and Using
                ' disposes it after each group.
                Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' Net adds gravado, exento and no gravado, and the total adds those three
                    ' and IVA. With gravado 100, exento 10, no gravado 5 and IVA 21, this gives
                    ' net 115 and total 136.
                    Dim stSQL As String = "SELECT 
                                 LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO AS IMPORTE_NETO, 
                                 LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA, 
                                 LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA AS IMPORTE_TOTAL, 
                                 LI_COMPRAS_FACTURAS.FECHA_CONTABLE, 
                                 LI_COMPRAS_FACTURAS.LETRA, 
                                 LI_COMPRAS_FACTURAS.NUMERO1, 
                                 LI_COMPRAS_FACTURAS.NUMERO2, 
                                 LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO,
                                 LI_COMPRAS_FACTURAS.NOMBRE, 
                                 LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE 
                                 FROM LI_COMPRAS_FACTURAS_ITEMS 
                                 INNER JOIN 
                                 LI_COMPRAS_FACTURAS ON 
                                 LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
                                 LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO 
                                 LEFT JOIN 
                                 LI_TIPOS_COMPROBANTE ON 
                                 LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE 
                                 WHERE 
                                 LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                                 LI_COMPRAS_FACTURAS_ITEMS.CODIGO = @CODIGO AND 
                                 LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= @FECHA_DESDE AND 
                                 LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= @FECHA_HASTA"
                    Using Adaptador As New SqlDataAdapter(stSQL, oConexion)
                        Adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The code is sent as a string. The TIPO parameter in the credit-type
                        ' export is passed with its column type instead.
                        Adaptador.SelectCommand.Parameters.AddWithValue("@CODIGO", dt.Rows(i)("CODIGO").ToString)
                        Adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
                        Adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
                        Adaptador.Fill(dt2)
                    End Using
                End Using

                ' A null DESCRIPCION from the LEFT JOIN prints as an empty string, because
                ' DBNull.ToString returns "".
                oExportarExcel.Imprimir(objHoja_Late, "LISTADO DE COMPRAS POR CONCEPTO", "CODIGO: " & dr("CODIGO").ToString & " - " & dr("DESCRIPCION").ToString, "DESDE: " & Me.txtFecha_contable_desde.Text & " - HASTA: " & Me.txtFecha_contable_hasta.Text, dt2)

            Next
            ' The wait cursor is cleared before SaveAs, so any error message appears with the
            ' normal cursor.
            Me.Cursor = Cursors.Default
            ''GENERO EL ARCHIVO
            Try
                ' SaveAs receives the full path chosen in the dialog, and the same str_Archivo is
                ' used afterwards to open the file.
                objBook_Late.SaveAs(str_Archivo)
                control = True
            Catch ex As Exception
                control = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            objBook_Late.Close()
            objApp_Late.Quit()
            objApp_Late = Nothing
            ' The saved workbook is opened with its associated program only when SaveAs succeeded.
            ' Close and Quit run in either case, so Excel is shut down after a failed save too.
            If control Then
                System.Diagnostics.Process.Start(str_Archivo)
            End If
            ''VACIO LA BARRA
            Me.ProcesandoToolStripStatusLabel.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Uses the same workbook flow as ExcelItem, grouped by IVA credit-type instead of concept
    ''' code. Besides the grouping, the detail rows differ in how net is computed and in how items
    ''' with no known credit-type are gathered.
    ''' </summary>
    Private Sub ExcelCreditoFiscalIVA()

        Dim FechaSalida As New DateTime
        'VALIDA FECHA
        If DateTime.TryParse(txtFecha_contable_desde.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_desde.Focus()
            Exit Sub
        End If
        If DateTime.TryParse(txtFecha_contable_hasta.Text, FechaSalida) = False Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtFecha_contable_hasta.Focus()
            Exit Sub
        End If

        Dim control As Boolean = True
        Dim str_Archivo As String = ""
        ' Suggested file name, handled by the same dialog settings as in the concept export.
        str_Archivo = "COMPRAS POR TIPO DE CREDITO FISCAL"
        ''CREO EL TITULO DEL ARCHIVO
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = str_Archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
        Else
            ''GENERO EL EXCEL
            ''CREO EL DOCUMENTO
            str_Archivo = SaveDlg.FileName
            Me.ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor
            ''CREO LA HOJA DE EXCEL
            Dim objApp_Late As New Microsoft.Office.Interop.Excel.Application
            Dim objBook_Late As Microsoft.Office.Interop.Excel.Workbook
            Dim objHoja_Late As Microsoft.Office.Interop.Excel.Worksheet
            objBook_Late = objApp_Late.Workbooks.Add
            objApp_Late.DisplayAlerts = False
            Dim dt As New DataTable
            Using oConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConexion.Open()
                ' One row per credit-type found on items in the range, ordered by TIPO. TIPO and
                ' DESCRIPCION come from the joined table, so they are null for items with no
                ' matching type.
                Dim stSQL As String = "
             SELECT 
             LI_TIPOS_CREDITO_FISCAL_IVA.TIPO, 
             LI_TIPOS_CREDITO_FISCAL_IVA.DESCRIPCION 
             FROM LI_COMPRAS_FACTURAS_ITEMS 
             INNER JOIN LI_COMPRAS_FACTURAS ON 
             LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
             LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO 
             LEFT JOIN 
             LI_TIPOS_CREDITO_FISCAL_IVA ON 
             LI_TIPOS_CREDITO_FISCAL_IVA.TIPO = LI_COMPRAS_FACTURAS_ITEMS.TIPO_CREDITO_FISCAL_IVA 
             WHERE 
             LI_COMPRAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
             LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= @FECHA_DESDE AND 
             LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= @FECHA_HASTA 
             GROUP BY 
             LI_TIPOS_CREDITO_FISCAL_IVA.TIPO, 
             LI_TIPOS_CREDITO_FISCAL_IVA.DESCRIPCION 
             ORDER BY LI_TIPOS_CREDITO_FISCAL_IVA.TIPO"
                Using Adaptador As New SqlDataAdapter(stSQL, oConexion)
                    Adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    Adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
                    Adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))

                    Adaptador.Fill(dt)
                End Using
            End Using

            ' SQL Server sorts NULL first in ascending order. So if any items have no matching
            ' credit-type, their group becomes sheet 1, and the remaining sheets follow TIPO in
            ' ascending order.
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim dr As DataRow = dt.Rows(i)
                'CREO LAS HOJAS DEL DOCUMENTO
                If objBook_Late.Worksheets.Count >= i + 1 Then
                    objHoja_Late = objBook_Late.Worksheets(i + 1)
                Else
                    objHoja_Late = objBook_Late.Worksheets.Add(, objBook_Late.Worksheets(i))
                End If
                objHoja_Late.Name = (i + 1).ToString
                Dim dt2 As New DataTable

                ' Net here adds only gravado and exento, and the total adds IVA to that. For an
                ' item with gravado 100, exento 10, no gravado 5 and IVA 21, this gives net 110
                ' and total 131. The concept export shows 115 and 136 for the same item.
                Dim stSQL As String = "
         SELECT 
         LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO AS IMPORTE_NETO, 
         LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA, 
         LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA AS IMPORTE_TOTAL, 
         LI_COMPRAS_FACTURAS.FECHA_CONTABLE, 
         LI_COMPRAS_FACTURAS.LETRA, 
         LI_COMPRAS_FACTURAS.NUMERO1, 
         LI_COMPRAS_FACTURAS.NUMERO2, 
         LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO,
         LI_COMPRAS_FACTURAS.NOMBRE, 
         LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE 
         FROM LI_COMPRAS_FACTURAS_ITEMS 
         INNER JOIN LI_COMPRAS_FACTURAS ON 
         LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
         LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO 
         LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE 
         WHERE 
         LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
         (LI_COMPRAS_FACTURAS_ITEMS.TIPO_CREDITO_FISCAL_IVA = @TIPO_CREDITO_FISCAL_IVA OR 
         (@TIPO_CREDITO_FISCAL_IVA IS NULL AND NOT EXISTS (SELECT 1 FROM LI_TIPOS_CREDITO_FISCAL_IVA WHERE LI_TIPOS_CREDITO_FISCAL_IVA.TIPO = LI_COMPRAS_FACTURAS_ITEMS.TIPO_CREDITO_FISCAL_IVA))) AND 
         LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= @FECHA_DESDE AND 
         LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= @FECHA_HASTA"
                ' Here the adapter gets the connection string, so each group's query opens and
                ' closes its own connection.
                Using Adaptador As New SqlDataAdapter(stSQL, CADENA_CONEXION_SQLSERVER)
                    Adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' TIPO is passed as the group row's own value, and a null TIPO becomes SQL
                    ' NULL. With a real TIPO, the equality branch selects that type's items. With
                    ' NULL the equality never holds, and the NOT EXISTS branch selects items whose
                    ' TIPO_CREDITO_FISCAL_IVA has no row in LI_TIPOS_CREDITO_FISCAL_IVA, including
                    ' items where it is null. For example, an item with credit-type 9 and no type
                    ' row 9 lands on the NULL sheet, just as the LEFT JOIN put it in that group.
                    Adaptador.SelectCommand.Parameters.AddWithValue("@TIPO_CREDITO_FISCAL_IVA", dt.Rows(i)("TIPO"))
                    Adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Date.Parse(txtFecha_contable_desde.Text))
                    Adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Date.Parse(txtFecha_contable_hasta.Text))
                    Adaptador.Fill(dt2)
                End Using

                ' For the NULL group, TIPO and DESCRIPCION both print as empty strings, so the
                ' subtitle reads "TIPO:  - ". The main heading passed here is the same text as in
                ' the concept export.
                oExportarExcel.Imprimir(objHoja_Late, "LISTADO DE COMPRAS POR CONCEPTO", "TIPO: " & dr("TIPO").ToString & " - " & dr("DESCRIPCION").ToString, "DESDE: " & Me.txtFecha_contable_desde.Text & " - HASTA: " & Me.txtFecha_contable_hasta.Text, dt2)

            Next
            Me.Cursor = Cursors.Default
            ''GENERO EL ARCHIVO
            Try
                objBook_Late.SaveAs(str_Archivo)
                control = True
            Catch ex As Exception
                control = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            objBook_Late.Close()
            objApp_Late.Quit()
            objApp_Late = Nothing
            If control Then
                System.Diagnostics.Process.Start(str_Archivo)
            End If
            ''VACIO LA BARRA
            Me.ProcesandoToolStripStatusLabel.Text = ""
        End If

    End Sub


    ''' <summary>
    ''' cmdSalir is the form's CancelButton, which is what makes ESC close the form. It sits below
    ''' the visible client area.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Routes the toolbar exit through the same Close path as ESC, so any change to closing
        ' applies to both.
        cmdSalir_Click(sender, e)
    End Sub
End Class
