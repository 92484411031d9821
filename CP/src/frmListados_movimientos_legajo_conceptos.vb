' A Windows form that gathers a legajo, a concept code and a period range, then produces one
' listing of that legajo's concept movements in one of three ways: a report viewer, an Excel
' workbook, or a modal on-screen form. The text boxes are the only state the actions share.
' LostFocus handlers fill txtNombre and txtDescripcion from lookups and fill empty periods from
' the database, and the actions later read those filled boxes. Each action repeats its own
' permission check and input validation before doing any work, so a change to the rules must be
' made in each handler.
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmListados_movimientos_legajo_conceptos

    ''' <summary>
    ''' Form-level table and binding source; the Excel export declares locals of the same names that
    ''' shadow these.
    ''' </summary>
    Dim dt As New DataTable
    Dim bs As New BindingSource

    ''' <summary>
    ''' Opens maximized and pinned to the top-left corner of the screen.
    ''' </summary>
    Private Sub frmListadosMovimientosLegajoListadoConceptos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Top = 0
        Me.Left = 0
    End Sub

    Private Sub txtDesde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.GotFocus
        txtDesde.SelectAll()
    End Sub

    ''' <summary>
    ''' Keystrokes for both period boxes, the code and the legajo go through KeyPressed in its
    ''' Entero mode.
    ''' </summary>
    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.GotFocus
        txtHasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    ''' <summary>
    ''' F3 opens the concept search; the KeyEventArgs is passed on as plain EventArgs, which the
    ''' click handler ignores.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Clears the description before the lookup so a non-numeric code leaves it empty rather than
    ''' showing a stale name; PantallaToolStripButton_Click treats an empty description as an
    ''' unknown code.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        txtDescripcion.Text = ""
        If IsNumeric(txtCodigo.Text) Then
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
        End If
    End Sub

    ''' <summary>
    ''' SJ_Buscar_concepto returning 0 is taken as no selection, leaving both boxes untouched;
    ''' otherwise code and description are set together and focus returns to the code box.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        Dim CODIGO As Integer = SJ_Buscar_concepto()
        If CODIGO <> 0 Then
            txtCodigo.Text = CODIGO.ToString
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(CODIGO)
            txtCodigo.Focus()
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the listing to the report viewer after the permission check and input validation,
    ''' passing the filters as report parameters.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        ' When IMPRIMIR returns False the handler returns without showing a message of its own.
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - LISTADO POR CONCEPTO") = False Then
            Exit Sub
        End If

        If IsNumeric(txtLegajo.Text) = False Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus() : Exit Sub
        End If

        ' Runs only after the IsNumeric check above, so Long.Parse here receives digits.
        If oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus() : Exit Sub
        End If

        If IsNumeric(txtCodigo.Text) = False Then
            MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus() : Exit Sub
        End If

        If PeriodoOk(txtDesde.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDesde.Focus() : Exit Sub
        End If

        If PeriodoOk(txtHasta.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus() : Exit Sub
        End If

        ' The report's first data source is pointed at the configured server and database before
        ' Refresh and VerifyDatabase, so it reads from that connection rather than the one stored
        ' with the report.
        Dim oReport As New crListados_movimientos_legajos_conceptos

        oReport.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oReport.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        oReport.Refresh()
        oReport.VerifyDatabase()

        ' Company header values are looked up by REGISTRO_CUIT, the same key the export uses for
        ' its first three rows.
        oReport.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oReport.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oReport.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oReport.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' Filters go in as the raw box text; the report receives DESDE and HASTA unconverted,
        ' unlike the Excel query, which passes them through GetPeriodoYYYYMM.
        oReport.SetParameterValue("LEGAJO", txtLegajo.Text)
        oReport.SetParameterValue("CODIGO", txtCodigo.Text)
        oReport.SetParameterValue("DESDE", txtDesde.Text)
        oReport.SetParameterValue("HASTA", txtHasta.Text)
        oReport.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName())

        ' The viewer form shows the report without modality and takes this form's caption as its
        ' title.
        frmReportesViewer.crv.ReportSource = oReport
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' Runs the concept query directly, writes the rows into a new Excel workbook with a heading
    ''' block and formatting, saves it where the user chooses, then opens the saved file.
    ''' </summary>
    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - LISTADO POR CONCEPTO") = False Then
            Exit Sub
        End If
        '
        If IsNumeric(txtLegajo.Text) = False Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus() : Exit Sub
        End If

        If oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus() : Exit Sub
        End If

        If PeriodoOk(txtDesde.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDesde.Focus() : Exit Sub
        End If

        If PeriodoOk(txtHasta.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus() : Exit Sub
        End If

        Dim resultado_grabar As Boolean

        ' The local table starts empty on each export, so rows from an earlier run never carry
        ' over.
        Dim dt As New DataTable
        Dim bs As New BindingSource

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Periods are compared as text built as year, slash, two-digit month: MES 4 gives
            ' RIGHT('004',2) = '04' and MES 11 gives RIGHT('0011',2) = '11'. The padding keeps the
            ' string order in step with month order, so @DESDE and @HASTA must arrive in the same
            ' shape for the range to hold. The ORDER BY returns rows by year, month and
            ' liquidation.
            Using da As New SqlClient.SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) >= @DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) <= @HASTA ORDER BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtDesde.Text))
                da.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtHasta.Text))
                da.Fill(dt)
            End Using
        End Using

        ' An empty result ends the export with no file and no message.
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim strArchivo As String = ""
        ' The suggested file name zero-pads the pieces: a month of 3 from GetMesPeriodo is
        ' formatted as "03", and the year is padded to four digits.
        strArchivo = "LISTADO POR CONCEPTO LEGAJO " & txtLegajo.Text & " CODIGO " & txtCodigo.Text & " - DESDE " & Format(GetAnioPeriodo(txtDesde.Text), "0000") & "-" & Format(GetMesPeriodo(txtDesde.Text), "00") & " - HASTA " & Format(GetAnioPeriodo(txtHasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtHasta.Text), "00")

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = strArchivo
        ' The dialog opens in the user's Documents folder and offers only .XLSX.
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Cancelling leaves no Excel instance behind, because none has been started yet.
        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        strArchivo = SaveDlg.FileName

        ' The wait cursor covers the Excel automation, which writes one cell per call and can be
        ' slow for many rows.
        Me.Cursor = Cursors.WaitCursor

        Dim aplicacion As Excel.Application = Nothing
        Dim libros_trabajo As Excel.Workbook = Nothing
        Dim hoja_trabajo As Excel.Worksheet = Nothing

        ' Every COM object is created inside this Try, so the Finally block can close and release
        ' whichever of them exist.
        Try
        aplicacion = New Excel.Application()
        libros_trabajo = aplicacion.Workbooks.Add
        hoja_trabajo = libros_trabajo.Worksheets.Item(1)

        'añado las cabeceras
        hoja_trabajo.Name = "Hoja1"

        hoja_trabajo.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        hoja_trabajo.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
        ' The leading apostrophe makes Excel keep the CUIT as text instead of converting it to a
        ' number.
        hoja_trabajo.Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

        hoja_trabajo.Cells(5, 1) = "LISTADO POR CONCEPTO"

        hoja_trabajo.Range(hoja_trabajo.Cells(5, 1), hoja_trabajo.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        hoja_trabajo.Cells(7, 1) = "LEGAJO: " & txtLegajo.Text & " - " & txtNombre.Text
        hoja_trabajo.Cells(8, 1) = "CONCEPTO: " & txtCodigo.Text & " - " & txtDescripcion.Text
        hoja_trabajo.Cells(9, 1) = "DESDE: " & txtDesde.Text & " - HASTA: " & txtHasta.Text

        ' Row 10 holds the column headers; fila is later reused as the zero-based data row index,
        ' so later code refers to 10 directly instead of fila.
        Dim fila As Integer = 10
        Dim columna As Integer = 0

        For columna = 0 To dt.Columns.Count - 1
            hoja_trabajo.Cells(fila, columna + 1) = dt.Columns(columna).ColumnName
        Next

        Dim oRange As Excel.Range

        ' The header row spans columns 1 to the table's column count and gets top and bottom
        ' borders.
        oRange = hoja_trabajo.Range(hoja_trabajo.Cells(fila, 1), _
                                        hoja_trabajo.Cells(fila, dt.Columns.Count))

        oRange.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

        Dim borde_arriba As Excel.Border
        Dim borde_abajo As Excel.Border

        borde_arriba = oRange.Borders.Item(Excel.XlBordersIndex.xlEdgeTop)
        borde_arriba.LineStyle = Excel.XlLineStyle.xlContinuous
        borde_arriba.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

        borde_abajo = oRange.Borders.Item(Excel.XlBordersIndex.xlEdgeBottom)
        borde_abajo.LineStyle = Excel.XlLineStyle.xlContinuous
        borde_abajo.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

        For fila = 0 To dt.Rows.Count - 1
            For columna = 0 To dt.Columns.Count - 1
                ' Data starts one row below the headers: fila 0 goes to row 11, and with 3 rows
                ' the last lands on row 13, which is 10 + dt.Rows.Count.
                hoja_trabajo.Cells(10 + fila + 1, columna + 1) = dt.Rows(fila).Item(dt.Columns(columna).ColumnName)
            Next
        Next

        'FORMATO NUMERICO
        For columna = 0 To dt.Columns.Count - 1
            ' Only Decimal columns get the thousands-separated, two-decimal format, applied from
            ' row 11 down to the last data row.
            If dt.Columns(columna).DataType Is GetType(Decimal) Then
                oRange = hoja_trabajo.Range(hoja_trabajo.Cells(10 + 1, columna + 1), _
                                            hoja_trabajo.Cells(10 + dt.Rows.Count, columna + 1))
                oRange.NumberFormat = "###,###,##0.00"
            End If
        Next

        For columna = 0 To dt.Columns.Count - 1
            If dt.Columns(columna).DataType Is GetType(Decimal) Then
                ' Right alignment starts at row 10, so the headers of numeric columns line up with
                ' their values.
                oRange = hoja_trabajo.Range(hoja_trabajo.Cells(10, columna + 1), _
                                            hoja_trabajo.Cells(10 + dt.Rows.Count, columna + 1))
                oRange.HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
            End If
        Next

        Dim borde_abajo_total As Excel.Border

        ' A bottom border under the last data row closes the table.
        oRange = hoja_trabajo.Range(hoja_trabajo.Cells(10 + dt.Rows.Count, 1), _
                                    hoja_trabajo.Cells(10 + dt.Rows.Count, dt.Columns.Count))

        borde_abajo_total = oRange.Borders.Item(Excel.XlBordersIndex.xlEdgeBottom)
        borde_abajo_total.LineStyle = Excel.XlLineStyle.xlContinuous
        borde_abajo_total.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

        ' AutoFit runs over every sheet column, from the header row down to the last data row.
        oRange = hoja_trabajo.Range(hoja_trabajo.Cells(10, 1), _
                                    hoja_trabajo.Cells(10 + dt.Rows.Count, hoja_trabajo.Columns.Count))

        oRange.Columns.AutoFit()

        ' The cursor is restored before the save, so the result message appears with the normal
        ' cursor.
        Me.Cursor = Cursors.Default

        ' A failed SaveAs is reported and leaves resultado_grabar False, which stops the file from
        ' being opened afterwards.
        Try
            libros_trabajo.SaveAs(strArchivo)
            resultado_grabar = True
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            resultado_grabar = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try

        Finally
            ' The workbook is closed without saving again and Excel is quit before the COM
            ' references are released, sheet first, then workbook, then application.
            If libros_trabajo IsNot Nothing Then libros_trabajo.Close(False)
            If aplicacion IsNot Nothing Then aplicacion.Quit()
            If hoja_trabajo IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(hoja_trabajo) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(hoja_trabajo)
            If libros_trabajo IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(libros_trabajo) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(libros_trabajo)
            If aplicacion IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(aplicacion) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(aplicacion)
            hoja_trabajo = Nothing
            libros_trabajo = Nothing
            aplicacion = Nothing
            ' Forcing a collection and waiting for finalizers lets the released wrappers go at
            ' once, so the Excel process can exit now rather than at some later collection.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

        ' Opens the saved workbook with whatever program the system associates with the file.
        If resultado_grabar = True Then
            Diagnostics.Process.Start(strArchivo)
        End If

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus
        txtLegajo.SelectAll()
    End Sub

    ''' <summary>
    ''' F3 runs the legajo search, just as it runs the concept search on the code box.
    ''' </summary>
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Clears the name first so a non-numeric legajo leaves no stale name; the Excel export writes
    ''' txtNombre into its legajo line.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        If IsNumeric(txtLegajo.Text) Then
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If
    End Sub

    ''' <summary>
    ''' Opens the on-screen listing, checking for an unknown code through the description filled on
    ''' leaving the code box instead of a numeric check.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LEGAJO - LISTADO POR CONCEPTO") = False Then
            Exit Sub
        End If

        If IsNumeric(txtLegajo.Text) = False Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus() : Exit Sub
        End If

        If oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) = False Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtLegajo.Focus() : Exit Sub
        End If

        If PeriodoOk(txtDesde.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtDesde.Focus() : Exit Sub
        End If

        If PeriodoOk(txtHasta.Text) = False Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtHasta.Focus() : Exit Sub
        End If

        ' This relies on txtCodigo_LostFocus having run: a code typed but never left keeps
        ' whatever description was there before.
        If txtDescripcion.Text = "" Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtCodigo.Focus() : Exit Sub
        End If

        ' The legajo and code are parsed before being handed over; the periods go as typed.
        ' Dispose after the modal ShowDialog lets the next use of the default instance start
        ' fresh.
        With frmListados_movimientos_legajo_conceptos_pantalla
            .PARAMETRO_LEGAJO = Long.Parse(txtLegajo.Text)
            .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)
            .PARAMETRO_DESDE = txtDesde.Text
            .PARAMETRO_HASTA = txtHasta.Text
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' When a numeric legajo is set and the box holds just "  /", fills the start period with the
    ''' earliest period in that legajo's receipts.
    ''' </summary>
    Private Sub txtDesde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesde.LostFocus
        If IsNumeric(txtLegajo.Text) = True Then
            If txtDesde.Text = "  /" Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' MIN works on the year/two-digit-month text; the zero-padded month keeps
                    ' string order matching period order for years of equal width.
                    Using cm As New SqlClient.SqlCommand("SELECT MIN(LTRIM(STR(ANIO))+ '/' + RIGHT('00'+LTRIM(STR(MES)),2)) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                        cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        cm.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                        Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                        If dr.Read Then
                            ' A legajo with no receipts makes MIN return NULL, and the box is then
                            ' left as it was.
                            If IsDBNull(dr.Item(0)) = False Then
                                txtDesde.Text = GetPeriodoMMYYYY(dr.Item(0).ToString)
                            End If
                        End If
                    End Using
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of txtDesde_LostFocus, filling an empty end period with the latest period in that
    ''' legajo's receipts through MAX.
    ''' </summary>
    Private Sub txtHasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHasta.LostFocus
        If IsNumeric(txtLegajo.Text) = True Then
            If txtHasta.Text = "  /" Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using cm As New SqlClient.SqlCommand("SELECT MAX(LTRIM(STR(ANIO)) + '/' + RIGHT('00'+LTRIM(STR(MES)),2)) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cn)
                        cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        cm.Parameters.AddWithValue("@LEGAJO", txtLegajo.Text)
                        Dim dr As SqlClient.SqlDataReader = cm.ExecuteReader
                        If dr.Read Then
                            If IsDBNull(dr.Item(0)) = False Then
                                txtHasta.Text = GetPeriodoMMYYYY(dr.Item(0).ToString)
                            End If
                        End If
                    End Using
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' A search result of 0 is taken as no selection and leaves the box untouched.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim LEGAJO As Long = oSJ_BuscarLegajo.Buscar(True, True)
        If LEGAJO <> 0 Then
            txtLegajo.Text = LEGAJO.ToString
            txtLegajo.Focus()
            ' Focus is set on the legajo box first, so moving focus on from it raises
            ' txtLegajo_LostFocus and fills txtNombre for the chosen legajo.
            SendTab()
        End If
    End Sub

End Class
