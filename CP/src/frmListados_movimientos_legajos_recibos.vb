' Lists the payroll receipts of one legajo between two periods and delivers them in one of three
' ways: as an Excel workbook built cell by cell through Office interop, as a Crystal report in the
' shared viewer form, or on a separate screen form. Each output action first runs the same checks
' in order: numeric legajo, legajo present in oSJ_TABLA_LEGAJOS, then both period boxes accepted
' by PeriodoOk. Blank period boxes fill themselves from SJ_LIQUIDACIONES_RECIBOS. Leaving the
' legajo box fills txtNombre, which the Excel file name and header reuse. Every query is filtered
' by the shared REGISTRO_CUIT value.
Imports GalteMex
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports WelviLor
Imports CrystalDecisions.Shared
Imports Melrilia_Encripta_lib
Imports Microsoft.Office.Interop

Public Class frmListados_movimientos_legajos_recibos
    ''' <summary>
    ''' Opens maximized and pinned to the top-left corner of the screen.
    ''' </summary>
    Private Sub frmListadosMovimientosLegajosLibroSueldos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Top = 0
        Left = 0

    End Sub
    Private Sub txtPeriodo_desde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_desde.GotFocus
        ' Selecting the whole period on entry lets typing replace it instead of inserting into the
        ' masked text.
        txtPeriodo_desde.SelectAll()

    End Sub
    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_desde.KeyPress

        ' Each keystroke goes through the shared KeyPressed helper in its Entero mode, as in the
        ' other period and legajo boxes.
        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
    Private Sub txtPeriodo_hasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_hasta.GotFocus
        txtPeriodo_hasta.SelectAll()

    End Sub
    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_hasta.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
    Private Sub txtLegajo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.GotFocus

        txtLegajo.SelectAll()

    End Sub
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtLegajo.KeyDown
        ' F3 gives a keyboard shortcut to the same legajo search as the button. The KeyEventArgs
        ' is passed on as plain EventArgs.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub
    Private Sub txtLegajo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress

        KeyPressed(e, KeyPressedEnum.Entero)

    End Sub
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        ' Clearing first means a non-numeric entry leaves the name empty rather than showing the
        ' name of the previous legajo.
        txtNombre.Text = ""

        If IsNumeric(txtLegajo.Text) Then
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Long.Parse(txtLegajo.Text))
        End If

    End Sub

    Private Sub txtDesde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_desde.LostFocus

        ' Fills the start period only when a numeric legajo is present and the box still holds
        ' just its "  /" separator, so a period the user typed is never overwritten.
        If IsNumeric(txtLegajo.Text) Then
            If txtPeriodo_desde.Text = "  /" Then
                Using oConn As New SqlClient.SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                    oConn.Open()

                    ' Builds each receipt period as "YYYY/MM" with the month zero-padded. Because
                    ' of that padding, text order matches time order, so MIN returns the earliest
                    ' period. For example, "2022/12" sorts before "2023/01".
                    Using oCmd As New SqlClient.SqlCommand("SELECT MIN(LTRIM(STR(ANIO)) + '/' + RIGHT('00'+LTRIM(STR(MES)),2)) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConn)
                        oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oCmd.Parameters.AddWithValue("@LEGAJO", CDbl(txtLegajo.Text))
                        Dim oDr As SqlClient.SqlDataReader = oCmd.ExecuteReader
                        If oDr.Read Then
                            ' MIN over no rows returns one row holding NULL. The DBNull check
                            ' leaves the box blank when the legajo has no receipts.
                            If Not IsDBNull(oDr.Item(0)) Then
                                ' The "YYYY/MM" text from SQL is handed to GetPeriodoMMYYYY before
                                ' it is shown, so the box gets the form's own period layout rather
                                ' than the query's.
                                txtPeriodo_desde.Text = GetPeriodoMMYYYY(oDr.Item(0).ToString)
                            End If
                        End If
                    End Using
                End Using
            End If
        End If
    End Sub
    Private Sub txtHasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_hasta.LostFocus

        If IsNumeric(txtLegajo.Text) Then
            ' Mirror of the start-period handler. MAX over the same zero-padded "YYYY/MM" text
            ' gives the latest period with receipts for this legajo.
            If txtPeriodo_hasta.Text = "  /" Then
                Using oConn As New SqlClient.SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
                    oConn.Open()

                    Using oCmd As New SqlClient.SqlCommand("SELECT MAX(LTRIM(STR(ANIO)) + '/' + RIGHT('00'+LTRIM(STR(MES)),2)) FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConn)
                        oCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        oCmd.Parameters.AddWithValue("@LEGAJO", CDbl(txtLegajo.Text))
                        Dim oDr As SqlClient.SqlDataReader = oCmd.ExecuteReader
                        If oDr.Read Then
                            If Not IsDBNull(oDr.Item(0)) Then
                                txtPeriodo_hasta.Text = GetPeriodoMMYYYY(oDr.Item(0).ToString)
                            End If
                        End If
                    End Using
                End Using
            End If
        End If
    End Sub
    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click

        ' The order of the guards matters: EXISTE receives Long.Parse of the text, so the numeric
        ' check must come first. The same four checks open the print and screen actions.
        If Not IsNumeric(txtLegajo.Text) Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        ' Only the format of each period is checked. A start later than the end passes here, and
        ' the query below then finds nothing, so the user sees "No hay registros.".
        If Not PeriodoOk(txtPeriodo_desde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If
        If Not PeriodoOk(txtPeriodo_hasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If

        Dim Resultado As Boolean
        Dim oRecordset As New DataTable
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' One row per receipt of this legajo, joined to SJ_LIQUIDACIONES for the liquidation
            ' description. A receipt with no matching SJ_LIQUIDACIONES row is left out by the
            ' INNER JOIN. Each total column is a correlated subquery over
            ' SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS keyed on CUIT, year, month, liquidation and
            ' legajo. REMUNERATIVO adds TIPO 1 and subtracts TIPO 2: concepts of 1000 (TIPO 1) and
            ' 150 (TIPO 2) give 850. The other columns sum single TIPO codes, and NO_REMUNERATIVO
            ' sums 4 and 5. A receipt with no concept rows gets NULL. The range is compared as
            ' "YYYY/MM" text, built on the client with Format "0000" and "00" so it matches the
            ' SQL expression.
            Using oDa As New SqlClient.SqlDataAdapter("SELECT RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) + '/' + LTRIM(SJ_LIQUIDACIONES_RECIBOS.ANIO) AS PERIODO, SJ_LIQUIDACIONES.LIQUIDACION, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.FECHA_INGRESO, SJ_LIQUIDACIONES_RECIBOS.FECHA_EGRESO, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, SJ_LIQUIDACIONES_RECIBOS.NETO, SJ_LIQUIDACIONES_RECIBOS.COMPROMISO, (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS SAC, (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS NO_REMUNERATIVO, (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS ASIGNACION_FAMILIAR, (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS RETENCION, (SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS CONTRIBUCION, (SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS PROVISION_SAC FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) >= '" & Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "/" & Format(GetMesPeriodo(txtPeriodo_desde.Text), "00") & "' AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) <= '" & Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "/" & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "00") & "' ORDER BY SJ_LIQUIDACIONES_RECIBOS.ANIO, SJ_LIQUIDACIONES_RECIBOS.MES, SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION", oConn)
                oDa.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                oDa.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(txtLegajo.Text))
                ' The adapter opens and closes the connection itself during Fill, which is why no
                ' Open call precedes it.
                oDa.Fill(oRecordset)
            End Using
        End Using

        ' An empty result stops here, before any Excel process is started.
        If oRecordset.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim Nombre_Archivo As String = ""
        ' The default file name uses whatever txtNombre holds, which is filled only by the legajo
        ' box's LostFocus handler.
        Nombre_Archivo = "SJ_LIQUIDACIONES - LEGAJO " & txtLegajo.Text & " - " & txtNombre.Text

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = Nombre_Archivo
        ' Starts the dialog in the user's Documents folder.
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Any dialog result other than Cancel goes on to build and save the workbook.
        If Not SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Nombre_Archivo = SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor

            ' Crear una instancia de Excel
            Dim oExcel As New Excel.Application
            Dim oBook As Excel.Workbook = Nothing
            ' The outer Try/Finally makes sure the Excel process is closed even if building the
            ' sheet throws. oBook starts as Nothing so the Finally block can tell whether
            ' Workbooks.Add ever succeeded.
            Try
            ' Crear un documento en Excel con extensión xlsx
            oBook = oExcel.Workbooks.Add
            ' Crear una hoja en el documento anterior
            oExcel.DisplayAlerts = False
            Dim oSheet As Excel.Worksheet = oBook.Worksheets.Item(1)
            oSheet.Name = "Hoja1"
            With oSheet
                ' Rows 1 to 3 carry the company name, address and CUIT looked up for the current
                ' REGISTRO_CUIT. Row 5 holds the title, and rows 7 and 8 hold the legajo and the
                ' period range.
                .Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                .Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                .Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                .Cells(5, 1) = "SJ_LIQUIDACIONES POR LEGAJO"
                .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                .Cells(7, 1) = txtLegajo.Text & " - " & txtNombre.Text
                .Cells(8, 1) = "DESDE: " & txtPeriodo_desde.Text & " - HASTA: " & txtPeriodo_hasta.Text

                ' Headers go on row 9 and data starts on row 10. With 3 result rows, data fills
                ' rows 10 to 12. Every range below is derived from this value, so moving the
                ' header means changing only this number.
                Dim Fila_Encabezado As Integer = 9
                For Col As Integer = 0 To oRecordset.Columns.Count - 1
                    ' Header text comes straight from the DataTable column names, which are the
                    ' SQL aliases such as PERIODO or REMUNERATIVO.
                    .Cells(Fila_Encabezado, Col + 1) = oRecordset.Columns(Col).ColumnName
                Next

                ' Shades the header row and draws lines above and below it, spanning exactly as
                ' many columns as the result has.
                With .Range(.Cells(Fila_Encabezado, 1), .Cells(Fila_Encabezado, oRecordset.Columns.Count))
                    .VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Interior
                        .Pattern = Excel.Constants.xlBoth
                        .PatternColorIndex = Excel.Constants.xlAutomatic
                        .ThemeColor = Excel.XlThemeColor.xlThemeColorDark1
                        .TintAndShade = -0.0499893185216834
                        .PatternTintAndShade = 0
                    End With

                End With

                For Fila As Integer = 0 To oRecordset.Rows.Count - 1
                    For Col As Integer = 0 To oRecordset.Columns.Count - 1
                        ' Writes cell by cell. Result row Fila lands on sheet row Fila_Encabezado
                        ' + 1 + Fila, so the first result row goes to row 10.
                        .Cells(Fila_Encabezado + 1 + Fila, Col + 1) = oRecordset.Rows(Fila).Item(oRecordset.Columns(Col).ColumnName)

                    Next
                Next

                For Col As Integer = 0 To oRecordset.Columns.Count - 1
                    ' Only decimal columns get the thousands-and-two-decimals number format.
                    ' Dates, text and integer codes keep Excel's default display.
                    If oRecordset.Columns(Col).DataType Is System.Type.GetType("System.Decimal") Then
                        .Range(.Cells(Fila_Encabezado + 1, Col + 1), .Cells(Fila_Encabezado + oRecordset.Rows.Count, Col + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next

                For Col As Integer = 0 To oRecordset.Columns.Count - 1
                    If oRecordset.Columns(Col).DataType Is System.Type.GetType("System.Decimal") Then
                        ' This range starts at the header row, so the header of each decimal
                        ' column is right-aligned together with its figures.
                        .Range(.Cells(Fila_Encabezado, Col + 1), .Cells(Fila_Encabezado + oRecordset.Rows.Count, Col + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                ' Fila_Encabezado + Rows.Count is the last data row (row 12 for 3 rows). The
                ' bottom border closes the table there.
                With .Range(.Cells(Fila_Encabezado + oRecordset.Rows.Count, 1), .Cells(Fila_Encabezado + oRecordset.Rows.Count, oRecordset.Columns.Count))

                    With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With

                ' Autofit runs after all values and formats are in, so the widths take account of
                ' the formatted numbers.
                .Range(.Cells(Fila_Encabezado, 1), .Cells(Fila_Encabezado + oRecordset.Rows.Count, .Columns.Count)).Columns.AutoFit()

            End With

            ' The cursor is restored before the save so that the message boxes below appear with a
            ' normal pointer.
            Me.Cursor = Cursors.Default

            ' A failed save is reported and leaves Resultado False. The outer Finally still closes
            ' the book and quits Excel.
            Try
                oBook.SaveAs(Nombre_Archivo)
                Resultado = True
                MessageBox.Show("Archivo guardado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                Resultado = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Finally
            Me.Cursor = Cursors.Default
            ' Cerrar el libro y la aplicación Excel (proceso en memoria)
            If oBook IsNot Nothing Then oBook.Close()
            oExcel.Quit()
            ' Terminar y salir
            oExcel = Nothing
            End Try

            If Resultado Then
                ' The file is opened with its associated application only after a successful save.
                ' This happens after Excel has quit, so the file is no longer held by the hidden
                ' instance.
                System.Diagnostics.Process.Start(Nombre_Archivo)
            End If
        End If
    End Sub
    Private Sub ImprimirMesToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirMesToolStripButton.Click
        If Not IsNumeric(txtLegajo.Text) Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If

        If Not PeriodoOk(txtPeriodo_desde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If
        If Not PeriodoOk(txtPeriodo_hasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If

        Dim oRpt As New crListados_movimientos_legajos_recibos

        ' The report's first data source connection is pointed at the configured server and
        ' database. The credentials are applied before Refresh and VerifyDatabase so that both run
        ' against that database.
        oRpt.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oRpt.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        oRpt.Refresh()
        oRpt.VerifyDatabase()

        ' Parameters are set after Refresh. The company data comes from oTABLA_CUIT, and the
        ' periods are passed as the raw box text.
        oRpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        oRpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        oRpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        oRpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        oRpt.SetParameterValue("LEGAJO", Long.Parse(txtLegajo.Text))
        oRpt.SetParameterValue("DESDE", txtPeriodo_desde.Text)
        oRpt.SetParameterValue("HASTA", txtPeriodo_hasta.Text)


        ' The checkbox state is passed to the report as a Boolean in IMPRIMIR_DETALLES.
        If chkImprimirDetalles.Checked = True Then
            oRpt.SetParameterValue("IMPRIMIR_DETALLES", True)
        Else
            oRpt.SetParameterValue("IMPRIMIR_DETALLES", False)
        End If

        ' The shared viewer form is shown modelessly and takes this form's caption.
        frmReportesViewer.crv.ReportSource = oRpt
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

    End Sub
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click

        ' In this code a return of 0 from Buscar means no legajo was chosen, so the box is left
        ' untouched.
        Dim Legajo As Long = oSJ_BuscarLegajo.Buscar(True, True)
        If Legajo <> 0 Then
            txtLegajo.Text = Legajo.ToString
            ' Focusing the box before SendTab means focus then leaves it, which raises
            ' txtLegajo_LostFocus and fills txtNombre for the chosen legajo.
            txtLegajo.Focus()
            SendTab()
        End If

    End Sub
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()

    End Sub
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        If Not IsNumeric(txtLegajo.Text) Then
            MessageBox.Show("Legajo incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If
        If Not oSJ_TABLA_LEGAJOS.EXISTE(Long.Parse(txtLegajo.Text)) Then
            MessageBox.Show("Legajo inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtLegajo.Focus()
            Exit Sub
        End If


        If Not PeriodoOk(txtPeriodo_desde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If
        If Not PeriodoOk(txtPeriodo_hasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If

        ' Uses the screen form's default instance. Legajo and period text are set before
        ' ShowDialog, which waits until that form closes.
        With frmListados_movimientos_legajos_recibos_pantalla
            .LEGAJO = Long.Parse(txtLegajo.Text)
            .desde = txtPeriodo_desde.Text
            .hasta = txtPeriodo_hasta.Text

            .ShowDialog()
            ' Disposing after the modal call means the next use of the default instance gets a
            ' fresh form rather than leftover state.
            .Dispose()
        End With

    End Sub
    Private Sub txtPeriodo_desde_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtPeriodo_desde.MaskInputRejected

    End Sub
End Class
