' Two tasks live here: copying concept lines from the payroll receipt table into the per-legajo
' variable concept tables (the ACTIVO and CANTIDAD variants), and exporting one grid with its
' DataTable to an Excel workbook. Each import checks the AGREGAR permission and the period, asks
' which concept types to bring in, and asks for confirmation. It then deletes and re-inserts rows
' type by type inside one transaction and calls FillDataGrids so the grids show the result. The
' ExportarExcel* wrappers check the IMPRIMIR permission and that their table has rows, then pass a
' name prefix, the DataTable and the grid to ExportarExcel. ExportarExcel writes a header block,
' the grid rows and number formats through Excel interop, saves the workbook and releases the COM
' objects.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the ACTIVO concept rows for the selected period with copies of the receipt concept
    ''' lines, one concept type at a time.
    ''' </summary>
    Private Sub ImportarDesdeReciboActivo()
        ' Without the AGREGAR permission the method does nothing and shows no message.
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPeriodo.Focus()
                Exit Sub
            End If

            ' An empty period description also blocks the import, even when PeriodoOk accepted the
            ' period text.
            If txtDescripcion_periodo.Text = "" Then
                MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If

            Dim Tipos_concepto As New List(Of Integer)
            Dim NO_importar As Boolean

            ' The form's default instance is shown modally, and each checked ListView row becomes
            ' a concept type equal to its index plus one, so checking the first and third rows
            ' selects types 1 and 3.
            With frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto
                .ShowDialog()

                If .cancelado = False Then
                    NO_importar = False

                    For Each lvItem As ListViewItem In .ListView1.CheckedItems
                        Tipos_concepto.Add(lvItem.Index + 1)
                    Next lvItem
                Else
                    NO_importar = True
                End If

                ' Disposing the default instance means the next use of this form creates a fresh
                ' one, with no checks carried over from this run.
                .Dispose()
            End With

            ' Cancelling the dialog ends the import before anything is deleted. Confirming with no
            ' rows checked leaves the list empty, so the loop below never runs and the transaction
            ' commits no changes.
            If NO_importar = True Then
                Exit Sub
            End If

            ' Button2 makes "No" the default, so pressing Enter does not start the destructive
            ' replace.
            Dim opc As Integer = MessageBox.Show("Este proceso reemplaza los registros cargados con anterioridad." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            ' vbNo has the same value as DialogResult.No, so this comparison catches the user
            ' declining.
            If opc = vbNo Then
                Exit Sub
            End If

            Dim sql As String

            ' Every delete and insert runs on one connection and one transaction. Nothing is
            ' committed until all selected types have been processed, and if a command throws, the
            ' connection is disposed with the transaction still uncommitted.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Dim trans As SqlTransaction = cn.BeginTransaction()

                ' Deleting before inserting makes a re-import replace rows instead of duplicating
                ' them. The delete finds rows by their concept's TIPO in SJ_TABLA_CONCEPTOS, while
                ' the insert filters on the TIPO column of the receipt table itself.
                For Each codigo_concepto As Integer In Tipos_concepto
                    Using cm As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO " &
                                          "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO " &
                                          "AND MES = @MES AND LIQUIDACION = @LIQUIDACION " &
                                          "AND EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO =  SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.CODIGO AND TIPO = @TIPO)", trans.Connection, trans)
                        cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' Year, month and liquidation number are taken from txtPeriodo through the
                        ' Get*Periodo helpers and converted to Integer for each command.
                        cm.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@TIPO", codigo_concepto)
                        cm.ExecuteNonQuery()
                    End Using

                    ' Copied rows get the fixed comment 'Importado desde recibo', the current
                    ' user, and F_ALTA as an eight-digit year-month-day string built from today's
                    ' date.
                    sql = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) " &
                                   "SELECT REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, 'Importado desde recibo', @F_ALTA, @USUARIO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                   "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES " &
                                   "AND LIQUIDACION = @LIQUIDACION AND TIPO = @TIPO"

                    Using cm As New SqlCommand(sql, trans.Connection, trans)
                        cm.Parameters.AddWithValue("@F_ALTA", Format(Date.Today, "yyyyMMdd"))
                        cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                        cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        cm.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@TIPO", codigo_concepto)
                        cm.ExecuteNonQuery()
                    End Using
                Next

                trans.Commit()
            End Using

            ' Reloads the grids so they show the rows just inserted.
            FillDataGrids()
        End If
    End Sub
    ''' <summary>
    ''' Nombre feeds both the suggested file name and the sheet title. dt supplies the column data
    ''' types and dg supplies the headers, the cell values and the number formats.
    ''' </summary>
    Private Sub ExportarExcel(Nombre As String, dt As DataTable, dg As DataGridView)
        Dim ok As Boolean
        Dim fName As String = ""

        ' The year is padded to four digits and the month to two, and the liquidation is left
        ' unpadded, so month 4 with liquidation 1 yields "...04 - LIQUIDACION 1.XLSX".
        fName = Nombre & " PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & Format(GetMesPeriodo(txtPeriodo.Text), "00") & " - LIQUIDACION " & CStr(GetLiquidacionPeriodo(txtPeriodo.Text)) & ".XLSX"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = fName
        ' Personal resolves to the user's Documents folder.
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any result other than Cancel continues, and the path the user picked replaces the
        ' suggested name.
        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then
            fName = SaveDlg.FileName

            Cursor = Cursors.WaitCursor

            ' Starts an Excel instance through COM interop, so Excel must be installed on the
            ' machine.
            Dim xlApp As New Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet = Nothing

            Try
            xlWorkBook = xlApp.Workbooks.Add

            xlWorkSheet1 = xlWorkBook.Worksheets(1)
            xlWorkSheet1.Name = "Hoja1"

            ' Rows 1 to 3 hold the company name, address and CUIT of the current REGISTRO_CUIT.
            ' The leading apostrophe makes Excel store the CUIT as text instead of converting it
            ' to a number.
            xlWorkSheet1.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            xlWorkSheet1.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            xlWorkSheet1.Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            xlWorkSheet1.Cells(5, 1) = "CONCEPTOS VARIABLES - " & Nombre
            xlWorkSheet1.Range(xlWorkSheet1.Cells(5, 1), xlWorkSheet1.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            ' The month and liquidation number are padded to two digits in the label, then
            ' followed by the description of that liquidation.
            xlWorkSheet1.Cells(8, 1) = "LIQUIDACION: " & GetAnioPeriodo(txtPeriodo.Text) & "/" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & " - " & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00") & "-" & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            ' Headers go on row 9 and data starts on row 10. All the range calculations below are
            ' offsets from this value.
            Dim fila_encabezados As Integer = 9

            ' Excel cells are 1-based while grid columns are 0-based, hence the i - 1.
            For i As Integer = 1 To dg.Columns.Count
                xlWorkSheet1.Cells(fila_encabezados, i) = dg.Columns(i - 1).HeaderText
            Next

            ' The header row gets top and bottom borders and top vertical alignment across every
            ' grid column.
            With xlWorkSheet1.Range(xlWorkSheet1.Cells(fila_encabezados, 1), xlWorkSheet1.Cells(fila_encabezados, dg.Columns.Count))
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

            ' Values are copied from the grid rows, one COM call per cell, in the grid's current
            ' row order.
            For fila As Integer = 0 To dg.Rows.Count - 1
                For columna As Integer = 0 To dg.Columns.Count - 1
                    xlWorkSheet1.Cells(fila_encabezados + 1 + fila, columna + 1) = dg.Rows(fila).Cells(columna).Value
                Next
            Next

            ' Each grid column's type is looked up in dt through its DataPropertyName, so every
            ' grid column must map to a dt column. Decimal, Double and Single columns take the
            ' grid's display format and are right-aligned. Integer columns are only right-aligned,
            ' and other types are left as Excel writes them.
            For col As Integer = 0 To dg.Columns.Count - 1
                If dt.Columns(dg.Columns(col).DataPropertyName).DataType Is GetType(Decimal) Or dt.Columns(dg.Columns(col).DataPropertyName).DataType Is GetType(Double) Or dt.Columns(dg.Columns(col).DataPropertyName).DataType Is GetType(Single) Then
                    xlWorkSheet1.Range(xlWorkSheet1.Cells(fila_encabezados + 1, col + 1), xlWorkSheet1.Cells(fila_encabezados + dt.Rows.Count, col + 1)).NumberFormat = dg.Columns(col).DefaultCellStyle.Format
                    ' The alignment range starts at the header row so the header lines up with the
                    ' numbers. The range ends at row 9 plus dt.Rows.Count, which matches the data
                    ' only when the grid shows the same number of rows as dt.
                    xlWorkSheet1.Range(xlWorkSheet1.Cells(fila_encabezados, col + 1), xlWorkSheet1.Cells(fila_encabezados + dt.Rows.Count, col + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                ElseIf dt.Columns(dg.Columns(col).DataPropertyName).DataType Is GetType(Integer) Then
                    xlWorkSheet1.Range(xlWorkSheet1.Cells(fila_encabezados, col + 1), xlWorkSheet1.Cells(fila_encabezados + dt.Rows.Count, col + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' The last data row is 9 + 1 + rows - 1, so 5 grid rows put the closing bottom border
            ' on row 14.
            With xlWorkSheet1.Range(xlWorkSheet1.Cells(fila_encabezados + 1 + dg.Rows.Count - 1, 1), xlWorkSheet1.Cells(fila_encabezados + 1 + dg.Rows.Count - 1, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' Fits column widths to the content from the header row down, across every worksheet
            ' column.
            xlWorkSheet1.Range(xlWorkSheet1.Cells(fila_encabezados, 1), xlWorkSheet1.Cells(fila_encabezados + dt.Rows.Count, xlWorkSheet1.Columns.Count)).Columns.AutoFit()

            Cursor = Cursors.Default

            ' A failed save shows the exception text and leaves ok False, which later stops the
            ' file from being opened.
            Try
                xlWorkBook.SaveAs(fName)
                ok = True
            Catch ex As Exception
                ok = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Normal cleanup. Setting xlApp to Nothing makes the Finally block skip its second
            ' Quit.
            xlWorkBook.Close()
            xlApp.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
            xlApp = Nothing
            Finally
                Cursor = Cursors.Default
                If xlApp IsNot Nothing Then
                    If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
                    xlApp.Quit()
                End If
                If xlWorkSheet1 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlWorkSheet1) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkSheet1)
                If xlWorkBook IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlWorkBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkBook)
                If xlApp IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
                ' Collecting and waiting for finalizers clears any remaining runtime-callable
                ' wrappers so the Excel process can exit.
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End Try

            ' This message appears whenever the Try block finishes without an unhandled exception,
            ' whether or not the save succeeded. Only the opening of the file depends on ok.
            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If ok = True Then
                ' Process.Start on the file path opens the workbook in the application associated
                ' with .XLSX.
                System.Diagnostics.Process.Start(fName)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The IMPRIMIR permission gates every export. An empty table stops the export with a message
    ''' before Excel is started.
    ''' </summary>
    Private Sub ExportarExcelIncluir()
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If dtIncluir.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The "INCLUIR" prefix goes before the concept code and description in both the file
            ' name and the sheet title.
            ExportarExcel("INCLUIR " & txtCodigo.Text & " - " & txtDescripcion.Text, dtIncluir, dgIncluir)
        End If
    End Sub
    Private Sub ExportarExcelActivo()
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If dtActivo.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The ACTIVO export uses only the code and description, with no prefix.
            ExportarExcel(txtCodigo.Text & " - " & txtDescripcion.Text, dtActivo, dgActivo)
        End If
    End Sub
    Private Sub ExportarExcelCantidad()
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If dtCantidad.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The "CANTIDAD" prefix separates this file from the other exports of the same concept
            ' and period.
            ExportarExcel("CANTIDAD " & txtCodigo.Text & " - " & txtDescripcion.Text, dtCantidad, dgCantidad)
        End If
    End Sub
    Private Sub ExportarExcelImporte()
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If dtImporte.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The "IMPORTE" prefix names this export.
            ExportarExcel("IMPORTE " & txtCodigo.Text & " - " & txtDescripcion.Text, dtImporte, dgImporte)
        End If
    End Sub
    Private Sub ExportarExcelMonto()
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If dtMonto.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The "MONTO" prefix names this export.
            ExportarExcel("MONTO " & txtCodigo.Text & " - " & txtDescripcion.Text, dtMonto, dgMonto)
        End If
    End Sub
    Private Sub ExportarExcelPorcentaje()
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If dtPorcentaje.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The "PORCENTAJE" prefix names this export.
            ExportarExcel("PORCENTAJE " & txtCodigo.Text & " - " & txtDescripcion.Text, dtPorcentaje, dgPorcentaje)
        End If
    End Sub
    Private Sub ExportarExcelPrecio()
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If dtPrecio.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The "PRECIO" prefix names this export.
            ExportarExcel("PRECIO " & txtCodigo.Text & " - " & txtDescripcion.Text, dtPrecio, dgPrecio)
        End If
    End Sub
    Private Sub ExportarExcelValido()
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If dtValido.Rows.Count = 0 Then
                MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The "VALIDO" prefix names this export.
            ExportarExcel("VALIDO " & txtCodigo.Text & " - " & txtDescripcion.Text, dtValido, dgValido)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the ACTIVO import, but it targets the CANTIDAD table, also copies the receipt
    ''' quantity, and first requires a valid concept code.
    ''' </summary>
    Private Sub ImportarDesdeReciboCantidad()
        If oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True Then
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPeriodo.Focus()
                Exit Sub
            End If

            ' TryParse with Nothing as the result only tests whether the text parses. The actual
            ' value is parsed again below for the EXISTE lookup.
            If Integer.TryParse(txtCodigo.Text, Nothing) = False Then
                MessageBox.Show("Código incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            Else
                If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                    MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtCodigo.Focus()
                    Exit Sub
                End If
            End If

            ' The code checks run before the period-description check, so an invalid code is
            ' reported first.
            If txtDescripcion_periodo.Text = "" Then
                MessageBox.Show("No indicó el período.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If

            Dim Tipos_concepto As New List(Of Integer)
            Dim NO_importar As Boolean

            ' The dialog and the index-plus-one type mapping work as in the ACTIVO import.
            With frmSJ_Periodos_liquidacion_legajos_conceptos_tipos_concepto
                .ShowDialog()

                If .cancelado = False Then
                    NO_importar = False

                    For Each lvItem As ListViewItem In .ListView1.CheckedItems
                        Tipos_concepto.Add(lvItem.Index + 1)
                    Next lvItem
                Else
                    NO_importar = True
                End If

                .Dispose()
            End With

            If NO_importar = True Then
                Exit Sub
            End If

            Dim opc As Integer = MessageBox.Show("Este proceso reemplaza todos los registros cargados con anterioridad." & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If opc = vbNo Then
                Exit Sub
            End If

            Dim sql As String

            ' The per-type delete and insert run in one transaction that is committed only after
            ' the loop, as in the ACTIVO import.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()

                Dim trans As SqlTransaction = cn.BeginTransaction()

                For Each codigo_concepto As Integer In Tipos_concepto
                    Using cm As New SqlCommand("DELETE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD " &
                                          "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO " &
                                          "AND MES = @MES AND LIQUIDACION = @LIQUIDACION " &
                                          "AND EXISTS (SELECT * FROM SJ_TABLA_CONCEPTOS WHERE CODIGO =  SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO AND TIPO = @TIPO)", trans.Connection, trans)
                        cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        cm.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@TIPO", codigo_concepto)
                        cm.ExecuteNonQuery()
                    End Using

                    ' Besides the fields copied in the ACTIVO import, the receipt CANTIDAD is
                    ' carried into the new rows.
                    sql = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) " &
                                   "SELECT REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, CANTIDAD, 'Importado desde recibo', @F_ALTA, @USUARIO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                   "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES " &
                                   "AND LIQUIDACION = @LIQUIDACION AND TIPO = @TIPO"

                    Using cm As New SqlCommand(sql, trans.Connection, trans)
                        cm.Parameters.AddWithValue("@F_ALTA", Format(Date.Today, "yyyyMMdd"))
                        cm.Parameters.AddWithValue("@USUARIO", USUARIO)
                        cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        cm.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(txtPeriodo.Text)))
                        cm.Parameters.AddWithValue("@TIPO", codigo_concepto)
                        cm.ExecuteNonQuery()
                    End Using
                Next

                trans.Commit()
            End Using

            ' Refreshes the grids after the commit so the imported quantities show.
            FillDataGrids()
        End If
    End Sub

End Class
