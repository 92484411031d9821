' Builds the purchases VAT book for one month and shows it on screen, prints it, or exports it to
' Excel. Each of the three toolbar actions validates the period text, then filters the same SELECT
' from SQL_SELECT_IVA_COMPRAS by the current REGISTRO_CUIT and the month and year cut from
' txtPeriodo. The screen action binds the rows to the grid, sums every amount column into the
' total boxes and records the period in Periodo_mostrado. Leaving the period box with a different
' value unbinds the grid. Printing feeds two report objects into one viewer, and the export writes
' the columns registered in the constructor.
Imports GalteMex

Public Class frmLI_ListadosMovimientosComprasLibroIVA

    ''' <summary>
    ''' Column layout for the Excel export, filled once in the constructor and reused by every
    ''' export click.
    ''' </summary>
    Private oExportarExcel As New ClassListadosExcel
    ''' <summary>
    ''' Kept at form level and reconfigured on each export click.
    ''' </summary>
    Private SaveDlg As New SaveFileDialog

    ''' <summary>
    ''' Period of the rows currently bound to the grid, "" until the first screen listing.
    ''' txtPeriodo_LostFocus compares against it.
    ''' </summary>
    Dim Periodo_mostrado As String = ""

    Public Sub New()

        InitializeComponent()

        ' Each call registers a result column name, its header, alignment, a flag and a format
        ' mask. The names must match the columns returned by SQL_SELECT_IVA_COMPRAS, either its
        ' aliases or fields from LI_COMPRAS_FACTURAS.*.
        Me.oExportarExcel.AgregarCampo("CARACTER_ANULADO", "ANULADO", "IZQUIERDA", False, "")
        Me.oExportarExcel.AgregarCampo("FECHA", "FECHA", "IZQUIERDA", False, "")
        Me.oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_COMPROBANTE", "TIPO COMPROBANTE", "IZQUIERDA", False, "")
        ' The mask zero-pads to five digits, so a point of sale of 12 is written as 00012. The
        ' next line pads to eight digits.
        Me.oExportarExcel.AgregarCampo("NUMERO1", "PUNTO VENTA", "IZQUIERDA", False, "00000")
        Me.oExportarExcel.AgregarCampo("NUMERO2", "Nº COMPROBANTE", "IZQUIERDA", False, "00000000")
        Me.oExportarExcel.AgregarCampo("NOMBRE", "NOMBRE", "IZQUIERDA", False, "")
        Me.oExportarExcel.AgregarCampo("DESCRIPCION_TIPO_CONDICION_IVA", "CONDICION IVA", "IZQUIERDA", False, "")
        ' From here on, every amount uses the same thousands-and-two-decimals mask that the screen
        ' totals use.
        Me.oExportarExcel.AgregarCampo("MONTO_GRAVADO", "GRAVADO", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_EXENTO", "EXENTO", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_NO_GRAVADO", "NO GRAVADO", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_IVA_COMPUTABLE", "IVA COMPUTABLE", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_IVA_NO_COMPUTABLE", "IVA NO COMPUTABLE", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_PERCEPCION_IVA", "PERCEPCION IVA", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_PERCEPCION_IIBB", "PERCEPCION IIBB", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_PERCEPCION_MUNICIPAL", "PERCEPCION MUNI.", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_PERCEPCION_NACIONAL", "PERCEPCION NACIONAL", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_IMPUESTOS_INTERNOS", "IMPUESTOS INTERNOS", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_PAGO_A_CUENTA_IVA", "PAGO A CUENTA IVA", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_MONOTRIBUTO", "MONOTRIBUTISTAS", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_OTROS_TRIBUTOS", "OTROS TRIBUTOS", "DERECHA", False, "###,###,##0.00")
        Me.oExportarExcel.AgregarCampo("MONTO_TOTAL", "TOTAL", "DERECHA", False, "###,###,##0.00")

    End Sub

    Private Sub frmListadosMovimientosComprasLibroIVA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WindowState = FormWindowState.Maximized

        Me.Width = 1113
        Me.Height = 580

        ' Starts the box on the active period returned by LI_PERIODO_ACTIVO.
        Me.txtPeriodo.Text = LI_PERIODO_ACTIVO()

    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        Dim row As DataRow

        ' Same guard as the print and export actions. The Substring calls below depend on the
        ' period passing it.
        If (PeriodoOk(Me.txtPeriodo.Text) = False) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        Dim dt As New DataTable

        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()
            ' The WHERE and ORDER BY are appended to the shared SELECT, which ends at its last
            ' JOIN. Both the screen and the export build this same filter.
            Dim sSQL As String = SQL_SELECT_IVA_COMPRAS() & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA_CONTABLE) = @ANIO And Month(FECHA_CONTABLE) = @MES ORDER BY FECHA_CONTABLE, REGISTRO"
            Using da As New SqlClient.SqlDataAdapter(sSQL, con)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' Characters four to seven of the period are the year and the first two are the
                ' month. The separator at index 2 is skipped.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", Me.txtPeriodo.Text.Substring(3, 4))
                da.SelectCommand.Parameters.AddWithValue("@MES", Me.txtPeriodo.Text.Substring(0, 2))
                da.Fill(dt)
            End Using
        End Using

        ' With auto-generation off, only the designer-defined grid columns are shown, even though
        ' the query returns every invoice field.
        Me.dg.AutoGenerateColumns = False
        Me.dg.DataSource = dt
        Me.Cursor = Cursors.WaitCursor

        Dim Monto_gravado As Decimal = 0
        Dim Monto_exento As Decimal = 0
        Dim Monto_no_gravado As Decimal = 0
        Dim Monto_iva_computable As Decimal = 0
        Dim Monto_iva_no_computable As Decimal = 0
        Dim Monto_percepcion_iva As Decimal = 0
        Dim Monto_percepcion_iibb As Decimal = 0
        Dim Monto_percepcion_municipal As Decimal = 0
        Dim Monto_percepcion_nacional As Decimal = 0
        Dim Monto_impuestos_internos As Decimal = 0
        Dim Monto_pago_a_cuenta_iva As Decimal = 0
        Dim Monto_monotributo As Decimal = 0
        Dim Monto_otros_tributos As Decimal = 0
        Dim Monto_total As Decimal = 0

        ' Annulled invoices add nothing here, because the query already turns their amount columns
        ' into 0 with CASE on ANULADO.
        For Each row In dt.Rows
            Monto_gravado = Monto_gravado + CType(row.Item("monto_gravado"), Decimal)
            Monto_exento = Monto_exento + CType(row.Item("monto_exento"), Decimal)
            Monto_no_gravado = Monto_no_gravado + CType(row.Item("monto_no_gravado"), Decimal)
            Monto_iva_computable = Monto_iva_computable + CType(row.Item("monto_iva_computable"), Decimal)
            Monto_iva_no_computable = Monto_iva_no_computable + CType(row.Item("monto_iva_no_computable"), Decimal)
            Monto_percepcion_iva = Monto_percepcion_iva + CType(row.Item("monto_percepcion_iva"), Decimal)
            Monto_percepcion_iibb = Monto_percepcion_iibb + CType(row.Item("monto_percepcion_iibb"), Decimal)
            Monto_percepcion_municipal = Monto_percepcion_municipal + CType(row.Item("monto_percepcion_municipal"), Decimal)
            Monto_percepcion_nacional = Monto_percepcion_nacional + CType(row.Item("monto_percepcion_nacional"), Decimal)
            Monto_impuestos_internos = Monto_impuestos_internos + CType(row.Item("monto_impuestos_internos"), Decimal)
            Monto_pago_a_cuenta_iva = Monto_pago_a_cuenta_iva + CType(row.Item("monto_pago_a_cuenta_iva"), Decimal)
            Monto_monotributo = Monto_monotributo + CType(row.Item("monto_monotributo"), Decimal)
            Monto_otros_tributos = Monto_otros_tributos + CType(row.Item("monto_otros_tributos"), Decimal)
            ' Total is summed on its own rather than rebuilt from the other columns.
            Monto_total = Monto_total + CType(row.Item("monto_total"), Decimal)
        Next

        ' Uses the same mask as the Excel export, so 1234567.5 is displayed as 1,234,567.50.
        Me.txtMonto_gravado.Text = Format(Monto_gravado, "###,###,##0.00")
        Me.txtMonto_exento.Text = Format(Monto_exento, "###,###,##0.00")
        Me.txtMonto_no_gravado.Text = Format(Monto_no_gravado, "###,###,##0.00")
        Me.txtMonto_iva_computable.Text = Format(Monto_iva_computable, "###,###,##0.00")
        Me.txtMonto_iva_no_computable.Text = Format(Monto_iva_no_computable, "###,###,##0.00")
        Me.txtMonto_percepcion_iva.Text = Format(Monto_percepcion_iva, "###,###,##0.00")
        Me.txtMonto_percepcion_iibb.Text = Format(Monto_percepcion_iibb, "###,###,##0.00")
        Me.txtMonto_percepcion_municipal.Text = Format(Monto_percepcion_municipal, "###,###,##0.00")
        Me.txtMonto_percepcion_nacional.Text = Format(Monto_percepcion_nacional, "###,###,##0.00")
        Me.txtMonto_impuestos_internos.Text = Format(Monto_impuestos_internos, "###,###,##0.00")
        Me.txtMonto_pago_a_cuenta_iva.Text = Format(Monto_pago_a_cuenta_iva, "###,###,##0.00")
        Me.txtMonto_monotributo.Text = Format(Monto_monotributo, "###,###,##0.00")
        Me.txtMonto_otros_tributos.Text = Format(Monto_otros_tributos, "###,###,##0.00")
        Me.txtMonto_total.Text = Format(Monto_total, "###,###,##0.00")

        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & Me.dg.Rows.Count
        Me.Cursor = Cursors.Default

        ' Recorded only after a successful load, so LostFocus can tell whether the grid still
        ' matches the typed period.
        Periodo_mostrado = Me.txtPeriodo.Text

    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus

        ' Selecting the whole text lets a newly typed period replace the old one instead of being
        ' appended to it.
        Me.txtPeriodo.SelectAll()

    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress

        ' Key filtering is handed to the shared KeyPressed routine in its integer mode.
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus

        ' If the typed period no longer matches the listed one, the grid is unbound so it never
        ' shows rows for another month. Retyping the same period keeps the grid.
        If (Me.txtPeriodo.Text <> Periodo_mostrado) Then

            Me.dg.AutoGenerateColumns = False
            Me.dg.DataSource = Nothing

        End If

    End Sub

    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If (PeriodoOk(Me.txtPeriodo.Text) = False) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Options dialog for the printout, shown modally. Its values are read before it is
        ' disposed.
        Dim frmLI_ListadosMovimientosComprasLibroIVA_imprimir_It As New frmLI_ListadosMovimientosComprasLibroIVA_imprimir

        frmLI_ListadosMovimientosComprasLibroIVA_imprimir_It.ShowDialog()

        Dim Imprimir_membrete As Boolean
        Dim Imprimir_pagina As Long

        ' If the dialog is cancelled, Imprimir_membrete stays False and Imprimir_pagina stays 0,
        ' and the reports are still built and shown.
        If (frmLI_ListadosMovimientosComprasLibroIVA_imprimir_It.cancelado = False) Then
            If (frmLI_ListadosMovimientosComprasLibroIVA_imprimir_It.chkMembrete.Checked) Then
                Imprimir_membrete = True
                ' The starting page number is read only when the letterhead option is checked.
                Imprimir_pagina = Integer.Parse(frmLI_ListadosMovimientosComprasLibroIVA_imprimir_It.txtNumero_pagina.Text)
            Else
                Imprimir_membrete = False
            End If
        End If

        frmLI_ListadosMovimientosComprasLibroIVA_imprimir_It.Dispose()
        frmLI_ListadosMovimientosComprasLibroIVA_imprimir_It = Nothing

        ' Detail report. It connects to the database itself, using the globals for server,
        ' database, security mode and login, and receives its filter as parameters.
        Dim cr As New crLI_Listados_movimientos_compras_libro_iva

        ' PARAMETROS DE CONEXION.
        cr.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        cr.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        cr.VerifyDatabase()

        ' PARAMETROS QUE INGRESAN AL REPORTE.
        cr.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)   ' ENVIA REGISTRO DEL TITULAR.
        ' The holder's data is looked up again for each parameter by REGISTRO_CUIT. The address
        ' parameter joins street, locality and province name as they are returned.
        cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))   ' ENVIA NOMBRE DEL TITULAR.
        cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))   ' ENVIA CUIT DEL TITULAR.
        cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))) ' ENVIA DIRECCION DEL TITULAR.
        cr.SetParameterValue("ACTIVIDAD_EMPRESA", oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))   ' ENVIA ACTIVIDAD DEL TITULAR.
        cr.SetParameterValue("NUMERO_INSCRIPCION_RPC_EMPRESA", oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT))   ' ENVIA RPC DEL TITULAR.
        ' A natural person gets the title LIBRO IVA COMPRAS and any other person type gets
        ' SUBDIARIO IVA COMPRAS. Both titles add the month name in upper case and the year padded
        ' to four digits.
        If (oTABLA_CUIT.SELECT_TIPO_PERSONA(REGISTRO_CUIT) = mLI_TIPOS.LI_TiposPersonaEnum.Fisica) Then
            cr.SetParameterValue("TITULO1", "LIBRO IVA COMPRAS MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text)).ToUpper & " DE " & Format(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), "0000"))  ' ENVIA EL TITULO DEL LIBRO IVA.
        Else
            cr.SetParameterValue("TITULO1", "SUBDIARIO IVA COMPRAS MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text)).ToUpper & " DE " & Format(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), "0000"))  ' ENVIA EL TITULO DEL LIBRO IVA.
        End If
        cr.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
        cr.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
        cr.SetParameterValue("IMPRIMIR_MEMBRETE", Imprimir_membrete)
        ' Only the detail report receives the starting page. The summary report below gets no
        ' PAGINA.
        cr.SetParameterValue("PAGINA", Imprimir_pagina)

        ' Summary report with the same connection setup and the same parameters as the detail
        ' report, except for the page.
        Dim crTotales As New crLI_Listados_movimientos_compras_libro_iva_resumen

        ' PARAMETROS DE CONEXION.
        crTotales.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        crTotales.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        crTotales.VerifyDatabase()

        ' PARAMETROS QUE INGRESAN AL REPORTE.
        crTotales.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)   ' ENVIA REGISTRO DEL TITULAR.
        crTotales.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))   ' ENVIA NOMBRE DEL TITULAR.
        crTotales.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))   ' ENVIA CUIT DEL TITULAR.
        crTotales.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & oTIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))) ' ENVIA DIRECCION DEL TITULAR.
        crTotales.SetParameterValue("ACTIVIDAD_EMPRESA", oTABLA_CUIT.SELECT_ACTIVIDAD(REGISTRO_CUIT))   ' ENVIA ACTIVIDAD DEL TITULAR.
        crTotales.SetParameterValue("NUMERO_INSCRIPCION_RPC_EMPRESA", oTABLA_CUIT.SELECT_NUMERO_INSCRIPCION_RPC(REGISTRO_CUIT))   ' ENVIA RPC DEL TITULAR.
        If (oTABLA_CUIT.SELECT_TIPO_PERSONA(REGISTRO_CUIT) = mLI_TIPOS.LI_TiposPersonaEnum.Fisica) Then
            crTotales.SetParameterValue("TITULO1", "LIBRO IVA COMPRAS MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text)).ToUpper & " DE " & Format(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), "0000"))  ' ENVIA EL TITULO DEL LIBRO IVA.
        Else
            crTotales.SetParameterValue("TITULO1", "SUBDIARIO IVA COMPRAS MES DE: " & oTIPOS_MES.SELECT_DESCRIPCION(GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text)).ToUpper & " DE " & Format(GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text), "0000"))  ' ENVIA EL TITULO DEL LIBRO IVA.
        End If
        crTotales.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
        crTotales.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
        crTotales.SetParameterValue("IMPRIMIR_MEMBRETE", Imprimir_membrete)

        ' Both reports are shown in one viewer, detail in crv1 and summary in crv2. The window is
        ' opened non-modally, so this handler returns at once.
        Dim VENTANA As New frmReportesViewerConResumen
        VENTANA.crv1.ReportSource = cr
        VENTANA.crv2.ReportSource = crTotales
        VENTANA.Text = Me.Text
        VENTANA.Show()


    End Sub

    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click

        Dim Continuar As Boolean = True
        Dim Archivo As String = ""

        If (PeriodoOk(Me.txtPeriodo.Text) = False) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' The default file name puts the year before the month, so exported files sort by period,
        ' for example LIBRO IVA COMPRAS PERIODO followed by year-month.
        Archivo = "LIBRO IVA COMPRAS PERIODO " & Me.txtPeriodo.Text.Substring(3, 4) & "-" & Me.txtPeriodo.Text.Substring(0, 2)

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = Archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' Anything other than Cancel counts as confirmation, and the chosen path replaces the
        ' default name.
        If (SaveDlg.ShowDialog <> DialogResult.Cancel) Then

            Archivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            ' CREAR OBJETO EXCEL.
            Dim ExcelApp As New Microsoft.Office.Interop.Excel.Application

            ' CREAR LIBRO.
            Dim libros_trabajo As Microsoft.Office.Interop.Excel.Workbook

            ' AGREGAR LIBRO DE TRABAJO.
            libros_trabajo = ExcelApp.Workbooks.Add

            ' OCULTAR MENSAJES DE EXCEL QUE INTERFIEREN CON LAS RUTINAS.
            ExcelApp.DisplayAlerts = False

            Dim HOJA_1 As Microsoft.Office.Interop.Excel.Worksheet
            ' Only the first sheet of the new workbook receives data.
            HOJA_1 = CType(libros_trabajo.Sheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            ' ESCRIBE LOS DATOS EN LAS HOJAS.
            Dim dt As New DataTable

            ' Runs the same query as the screen listing instead of reusing the grid's DataTable,
            ' so the export works even when the grid is empty or unbound.
            Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                con.Open()
                Dim sSQL As String = SQL_SELECT_IVA_COMPRAS() & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND YEAR(FECHA_CONTABLE) = @ANIO AND MONTH(FECHA_CONTABLE) = @MES ORDER BY FECHA_CONTABLE, REGISTRO"
                Using da As New SqlClient.SqlDataAdapter(sSQL, con)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", Me.txtPeriodo.Text.Substring(3, 4))
                    da.SelectCommand.Parameters.AddWithValue("@MES", Me.txtPeriodo.Text.Substring(0, 2))
                    da.Fill(dt)
                End Using
            End Using

            ' Writes the columns registered in the constructor, with a LIBRO IVA title and the
            ' period text, into the sheet.
            Me.oExportarExcel.Imprimir(HOJA_1, "LIBRO IVA", Me.txtPeriodo.Text, "", dt)

            ' The cursor is restored before saving, so a failed save shows its message with a
            ' normal cursor.
            Me.Cursor = Cursors.Default

            Try

                ' A save failure is caught and shown to the user. Continuar then keeps the file
                ' from being opened afterwards.
                libros_trabajo.SaveAs(Archivo)
                Continuar = True

            Catch ex As Exception

                Continuar = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

            ' Close and Quit run after both success and failure, so no Excel instance is left
            ' running from this handler.
            libros_trabajo.Close()

            ExcelApp.Quit()
            ExcelApp = Nothing

            If (Continuar) Then

                ' Opens the saved file with whatever application the shell associates with .XLSX.
                Process.Start(Archivo)

            End If

        End If

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click

        Me.Close()

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns the shared SELECT without any WHERE clause, so callers append the CUIT and period
    ''' filter. Both branches return the same columns, and in both an annulled invoice gets X in
    ''' CARACTER_ANULADO, ANULADO as NOMBRE_ANULADO and zero in every amount column.
    ''' </summary>
    Private Function SQL_SELECT_IVA_COMPRAS() As String

        ' The branch depends on the VAT condition stored for the globally activated year and month
        ' (LI_ANIO_ACTIVADO, LI_MES_ACTIVADO), not on the period typed in the box.
        If (oLI_PERIODOS.SELECT_TIPO_CONDICION_IVA(LI_ANIO_ACTIVADO, LI_MES_ACTIVADO) = mLI_TIPOS.LI_TiposCondicionIVAENUM.ResponsableInscripto) Then
            ' For Responsable Inscripto, invoices with letter B or condition code 2 have their
            ' taxed, exempt and non-taxed amounts moved into MONTO_MONOTRIBUTO, and those three
            ' columns become 0. For example, 100 taxed plus 20 exempt plus 5 non-taxed gives 0, 0,
            ' 0 and 125. MONTO_IVA_NO_COMPUTABLE is IVA minus computable IVA, so 21 and 15 give 6.
            SQL_SELECT_IVA_COMPRAS = "SELECT LI_COMPRAS_FACTURAS.*, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN '' ELSE 'X' END AS CARACTER_ANULADO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN NOMBRE ELSE 'ANULADO' END AS NOMBRE_ANULADO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 AND LI_COMPRAS_FACTURAS.LETRA <> 'B' AND LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA <> " & 2 & " THEN IMPORTE_GRAVADO ELSE 0 END AS MONTO_GRAVADO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 AND LI_COMPRAS_FACTURAS.LETRA <> 'B' AND LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA <> " & 2 & " THEN IMPORTE_EXENTO ELSE 0 END AS MONTO_EXENTO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 AND LI_COMPRAS_FACTURAS.LETRA <> 'B' AND LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA <> " & 2 & " THEN IMPORTE_NO_GRAVADO ELSE 0 END AS MONTO_NO_GRAVADO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IVA_COMPUTABLE ELSE 0 END AS MONTO_IVA_COMPUTABLE, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IVA - IMPORTE_IVA_COMPUTABLE ELSE 0 END AS MONTO_IVA_NO_COMPUTABLE, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END AS MONTO_PERCEPCION_IVA, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END AS MONTO_PERCEPCION_IIBB, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END AS MONTO_PERCEPCION_MUNICIPAL, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END AS MONTO_PERCEPCION_NACIONAL, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END AS MONTO_IMPUESTOS_INTERNOS, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PAGO_A_CUENTA_IVA ELSE 0 END AS MONTO_PAGO_A_CUENTA_IVA, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END AS MONTO_OTROS_TRIBUTOS, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 AND (LI_COMPRAS_FACTURAS.LETRA = 'B' OR LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA = " & 2 & ") THEN IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO ELSE 0 END AS MONTO_MONOTRIBUTO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END AS MONTO_TOTAL, LI_COMPRAS_FACTURAS.LETRA AS LETRA, LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, LI_COMPRAS_FACTURAS.DESCRIPCION AS DESCRIPCION, LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA FROM LI_COMPRAS_FACTURAS LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA"
        Else
            ' For any other condition, the amounts stay in their own columns and MONTO_MONOTRIBUTO
            ' is a constant 0, so the screen total and the export column for it are always zero.
            SQL_SELECT_IVA_COMPRAS = "SELECT LI_COMPRAS_FACTURAS.*, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN '' ELSE 'X' END AS CARACTER_ANULADO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN NOMBRE ELSE 'ANULADO' END AS NOMBRE_ANULADO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END AS MONTO_GRAVADO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END AS MONTO_EXENTO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END AS MONTO_NO_GRAVADO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IVA_COMPUTABLE ELSE 0 END AS MONTO_IVA_COMPUTABLE, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IVA - IMPORTE_IVA_COMPUTABLE ELSE 0 END AS MONTO_IVA_NO_COMPUTABLE, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END AS MONTO_PERCEPCION_IVA, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END AS MONTO_PERCEPCION_IIBB, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END AS MONTO_PERCEPCION_MUNICIPAL, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END AS MONTO_PERCEPCION_NACIONAL, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END AS MONTO_IMPUESTOS_INTERNOS, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_PAGO_A_CUENTA_IVA ELSE 0 END AS MONTO_PAGO_A_CUENTA_IVA, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END AS MONTO_OTROS_TRIBUTOS, 0 AS MONTO_MONOTRIBUTO, CASE WHEN LI_COMPRAS_FACTURAS.ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END AS MONTO_TOTAL, LI_COMPRAS_FACTURAS.LETRA AS LETRA, LI_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, LI_COMPRAS_FACTURAS.DESCRIPCION AS DESCRIPCION, LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION_IVA FROM LI_COMPRAS_FACTURAS LEFT JOIN LI_TIPOS_DOCUMENTO ON LI_TIPOS_DOCUMENTO.TIPO = LI_COMPRAS_FACTURAS.TIPO_DOCUMENTO LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_COMPRAS_FACTURAS.TIPO_CONDICION_IVA"
        End If

    End Function

End Class
