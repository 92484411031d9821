Imports Microsoft.Office.Interop
Imports GalteMex

Partial Public Class frmLI_Listados_movimientos_ventas_facturas
    Inherits System.Windows.Forms.Form

#Region "Exportar a EXCELL"
    ''' <summary>
    ''' Builds one worksheet for each checked month in lvPorMes, fills it with that month's invoices
    ''' within the date range, then saves the workbook and opens it.
    ''' </summary>
    Private Sub Excel_por_mes()

        ' With nothing checked, the method returns before the save dialog appears or Excel is
        ' started.
        If lvPorMes.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el/los meses.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim blnEsExcel2007 = True
        Dim strExcelFullPath As String = ""
        strExcelFullPath = "FACTURACION POR MES"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        ' This name is only the suggestion shown in the dialog. Because DefaultExt is set, .XLSX
        ' is added when the user types a name without an extension.
        SaveDlg.FileName = strExcelFullPath
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Cancelling ends the method before any Excel instance is created or the status label
        ' changes.
        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then

            strExcelFullPath = SaveDlg.FileName
            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim MyExcel As New Excel.Application         ' crea un nuevo objeto Excel Application
            Dim mywb As Excel.Workbook = MyExcel.Workbooks.Add       ' crea un libro de trabajo Excel
            ' With alerts off, SaveAs overwrites an existing file without asking. Close later
            ' discards an unsaved workbook without a prompt.
            MyExcel.DisplayAlerts = False

            Dim mySheet As Excel.Worksheet

            With lvPorMes
                For riX = 0 To lvPorMes.CheckedItems.Count - 1

                    Dim lviX = lvPorMes.CheckedItems.Item(riX)
                    'crea las hojas
                    If mywb.Worksheets.Count >= riX + 1 Then
                        mySheet = mywb.Worksheets(riX + 1)
                    Else
                        ' The new sheet goes after Worksheets(riX), the sheet used by the previous
                        ' item, so the sheet order follows the checked order.
                        mySheet = mywb.Worksheets.Add(, mywb.Worksheets(riX), , )
                    End If

                    ' Sheets are named by position, so the third checked month lands on sheet "3".
                    ' The month text itself is passed to Imprimir below.
                    mySheet.Name = (riX + 1).ToString

                    'dt
                    Dim oDt As New DataTable
                    ''el comproabnte
                    Using SqlConn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        ' FECHA is turned into MM/yyyy text and compared with @MES. For a March
                        ' 2024 invoice, RIGHT('00' + '3', 2) gives '03', so the text is '03/2024'.
                        ' The month in SubItems(1) must have exactly that form. The date range
                        ' still applies, so a month that lies only partly inside it yields only
                        ' the rows inside.
                        Using SqlDa As New SqlClient.SqlDataAdapter(GalteMex.oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT &
                                                                            " AND RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2) + '/' + LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA))) = @MES" &
                                                                            " AND LI_VENTAS_FACTURAS.FECHA >= '" & Format(Date.Parse(txtFecha_desde.Text), "yyyyMMdd") & "'" &
                                                                            " AND LI_VENTAS_FACTURAS.FECHA <= '" & Format(Date.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "'" &
                                                                            " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO", SqlConn)
                            ' A month with no matching rows leaves oDt empty. The sheet is still
                            ' created and passed on.
                            SqlDa.SelectCommand.Parameters.AddWithValue("@MES", lviX.SubItems(1).Text)
                            'Ejecutamos y llenamos la tabla(DataSet)
                            SqlDa.Fill(oDt)
                        End Using
                    End Using

                    ' Each sheet gets its own DataTable, so no rows carry over between months.
                    oExportarExcel.Imprimir(mySheet, "LISTADOS DE FACTURACION POR CONDICION POR MES", lviX.SubItems(1).Text, "DESDE: " & txtFecha_desde.Text & " - HASTA: " & txtFecha_hasta.Text, oDt)

                Next
            End With


            ' The cursor is reset before SaveAs, so a save error appears with the normal cursor.
            Me.Cursor = Cursors.Default
            Try
                mywb.SaveAs(strExcelFullPath)
                ' This flag only records whether SaveAs succeeded. The file is opened only in that
                ' case.
                blnEsExcel2007 = True
            Catch ex As Exception
                blnEsExcel2007 = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' The workbook is closed and Excel quit whether or not the save worked.
            mywb.Close()                                        ' cierra el libro
            MyExcel.Quit()                                      ' cierra el Excel
            MyExcel = Nothing                                   ' libera la referencia al objeto


            If blnEsExcel2007 Then
                ' Process.Start on the file path opens it with whatever program is registered for
                ' .xlsx files.
                System.Diagnostics.Process.Start(strExcelFullPath)              ' abre el archivo
            End If


            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same flow as Excel_por_mes, but on a single sheet holding every invoice in the date range.
    ''' No item needs to be checked.
    ''' </summary>
    Private Sub Excel_no_agrupado()

        Dim blnEsExcel2007 = True
        Dim strExcelFullPath As String = ""
        strExcelFullPath = "FACTURACION NO AGRUPADO"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = strExcelFullPath
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then

            strExcelFullPath = SaveDlg.FileName
            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim MyExcel As New Excel.Application         ' crea un nuevo objeto Excel Application
            Dim mywb As Excel.Workbook = MyExcel.Workbooks.Add       ' crea un libro de trabajo Excel
            MyExcel.DisplayAlerts = False

            ' Excel collections are 1-based, so Sheets(1) is the first sheet.
            Dim mySheet As Excel.Worksheet = mywb.Sheets(1)          ' toma la primera hoja del libro

            'dt
            Dim oDt As New DataTable
            ''el comproabnte
            Using SqlConn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                ' Unlike CONSULTA_SQL and the print queries, this query does not append SQL_WHERE,
                ' so the parametrized filter does not change this export.
                Using SqlDa As New SqlClient.SqlDataAdapter(GalteMex.oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT &
                                                                    " AND LI_VENTAS_FACTURAS.FECHA >= '" & Format(Date.Parse(txtFecha_desde.Text), "yyyyMMdd") & "'" &
                                                                    " AND LI_VENTAS_FACTURAS.FECHA <= '" & Format(Date.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "'" &
                                                                    " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO", SqlConn)
                    'Ejecutamos y llenamos la tabla(DataSet)
                    SqlDa.Fill(oDt)
                End Using
            End Using

            ' The subtitle is empty because the rows are not grouped.
            oExportarExcel.Imprimir(mySheet, "LISTADO DE COMPROBANTES DE VENTA", "", "DESDE: " & txtFecha_desde.Text & " - HASTA: " & txtFecha_hasta.Text, oDt)


            Me.Cursor = Cursors.Default
            Try
                mywb.SaveAs(strExcelFullPath)
                blnEsExcel2007 = True
            Catch ex As Exception
                blnEsExcel2007 = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            mywb.Close()                                        ' cierra el libro
            MyExcel.Quit()                                      ' cierra el Excel
            MyExcel = Nothing                                   ' libera la referencia al objeto


            If blnEsExcel2007 Then
                System.Diagnostics.Process.Start(strExcelFullPath)              ' abre el archivo
            End If


            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Changing tabs reloads the list views with the current dates and filter.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        LoadListViews()
    End Sub
    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' This handler is attached to BuscarParametrizadoToolStripMenuItem, whatever its own name
    ''' says.
    ''' </summary>
    Private Sub EstablecerFiltroToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuscarParametrizadoToolStripMenuItem.Click
        With frmLI_Buscar_ventas_factura1
            .ShowDialog()

            If Not .cancelado Then
                ' "  /  /" is the text of a blank masked date, so a date left empty in the search
                ' form keeps the current value.
                If .txtFecha_desde.Text <> "  /  /" Then txtFecha_desde.Text = .txtFecha_desde.Text
                If .txtFecha_hasta.Text <> "  /  /" Then txtFecha_hasta.Text = .txtFecha_hasta.Text
                ' SQL_WHERE is appended after AND in CONSULTA_SQL and the print queries, so it
                ' must hold a complete SQL condition.
                SQL_WHERE = .SQL_WHERE
                LoadListViews()

                ' A title is asked for only when a real filter was chosen. Otherwise any earlier
                ' title is cleared.
                If .SQL_WHERE <> mLI_CONS.CONST_WHERE_NULO Then
                    With frmTituloFiltro
                        .ShowDialog()
                        If Not .cancelado Then
                            TituloFiltroToolStripStatusLabel.Text = .txtTituloFiltro.Text
                        Else
                            TituloFiltroToolStripStatusLabel.Text = ""
                        End If
                        ' Disposing a default form instance makes the next access create a fresh
                        ' one, so old input does not carry over.
                        .Dispose()
                    End With
                Else
                    TituloFiltroToolStripStatusLabel.Text = ""
                End If

            End If
            .Dispose()
        End With
    End Sub
    Private Sub txtFecha_hasta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_hasta.TextChanged
        ' Any edit to either date clears lvActualizados.
        lvActualizados = False
    End Sub
    Private Sub txtFecha_desde_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFecha_desde.TextChanged
        lvActualizados = False
    End Sub
    Private Sub FiltroHoyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FiltroHoyToolStripMenuItem.Click
        ' The dd/MM/yyyy text matches the pattern the date boxes hold, which is parsed back with
        ' Date.Parse.
        txtFecha_desde.Text = Format(Date.Today, "dd/MM/yyyy")
        txtFecha_hasta.Text = Format(Date.Today, "dd/MM/yyyy")
        LoadListViews()
    End Sub
    Private Sub FiltroEstaSemanaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FiltroEstaSemanaToolStripMenuItem.Click
        ' DayOfWeek is 0 for Sunday, so the week runs from Sunday to Saturday. DateSerial rolls
        ' over month ends. On a Wednesday the 2nd, day 2 − 3 = −1 gives the Sunday two days before
        ' the 1st, in the previous month.
        txtFecha_desde.Text = Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek), "dd/MM/yyyy")
        txtFecha_hasta.Text = Format(DateSerial(Date.Today.Year, Date.Today.Month, Date.Today.Day - Date.Today.DayOfWeek + 6), "dd/MM/yyyy")
        LoadListViews()
    End Sub
    Private Sub FiltroEsteMesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FiltroEsteMesToolStripMenuItem.Click
        txtFecha_desde.Text = Format(DateSerial(Date.Today.Year, Date.Today.Month, 1), "dd/MM/yyyy")
        ' Day 0 of the next month is the last day of this month. In December, month 13 rolls to
        ' January of the next year, and day 0 of that January is December 31.
        txtFecha_hasta.Text = Format(DateSerial(Date.Today.Year, Date.Today.Month + 1, 0), "dd/MM/yyyy")
        LoadListViews()
    End Sub
    Private Sub FiltroEsteAñoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FiltroEsteAñoToolStripMenuItem.Click
        txtFecha_desde.Text = Format(DateSerial(Date.Today.Year, 1, 1), "dd/MM/yyyy")
        txtFecha_hasta.Text = Format(DateSerial(Date.Today.Year, 12, 31), "dd/MM/yyyy")
        LoadListViews()
    End Sub
    Private Sub frmLI_Listados_movimientos_ventas_facturas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Returns the base invoice query limited to the company, the inclusive date range and
    ''' SQL_WHERE. The text ends in AND, so SQL_WHERE must supply the final condition.
    ''' </summary>
    Private Function CONSULTA_SQL() As String
        Return GalteMex.oLI_VENTAS_FACTURAS.SQL & " 
                        WHERE 
                        LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                        LI_VENTAS_FACTURAS.FECHA >= '" & Format(Date.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND 
                        LI_VENTAS_FACTURAS.FECHA <= '" & Format(Date.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & SQL_WHERE
    End Function
End Class
