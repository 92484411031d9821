' Lists the rows of SJ_TABLA_CATEGORIAS, either ungrouped or grouped by the agreements in
' SJ_TABLA_CONVENIOS, and sends the list to an Excel workbook, a report viewer or a screen form.
' Load fills the agreement list view with every agreement checked and builds dtColumnasXLSX, the
' column map that both Excel exports read to pick query fields and header captions. Each toolbar
' handler first checks oSeguridad.IMPRIMIR and then routes on the selected tab's caption. The
' grouped variants work only on the checked agreements: one worksheet each in Excel, an in-memory
' code table for the report, or cloned items for the screen form.
Imports Microsoft.Office.Interop
Imports GalteMex
Imports TellaNo

Public Class frmListados_archivos_categorias
    Private bs As New BindingSource
    ''' <summary>
    ''' One row per output column, in sheet order (A to D). CAMPO names a column of the export query
    ''' result and LEYENDA is its header caption. It is filled once in Load and shared by both
    ''' export methods.
    ''' </summary>
    Private dtColumnasXLSX As New DataSetListadosExportarExcel.EXCELDataTable

    Private Sub frmListadosArchivosAreas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
        ' Column 0 of each item is left blank to carry the check box. Every other method reads the
        ' agreement code from SubItems(1) and the description from SubItems(2), so this layout
        ' must stay in step with them.
        lvConvenios.Items.Clear()
        Dim dtNomenclador As New DataTable
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using oAd As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_CONVENIOS ORDER BY CODIGO", oConn)
                oAd.Fill(dtNomenclador)
            End Using
        End Using


        For Each oRow As DataRow In dtNomenclador.Rows
            Dim li As ListViewItem = lvConvenios.Items.Add("")
            li.SubItems.Add(oRow.Item("CODIGO").ToString)
            li.SubItems.Add(oRow.Item("DESCRIPCION").ToString)
            ' Agreements start checked, so the grouped outputs cover every agreement until the
            ' user clears some.
            li.Checked = True
        Next

        Dim oXX As DataSetListadosExportarExcel.EXCELRow
        oXX = dtColumnasXLSX.NewEXCELRow
        oXX.CAMPO = "CODIGO"
        oXX.LEYENDA = "CODIGO"
        oXX.ALINEADO = "IZQUIERDA"
        oXX.FORMATO = ""
        dtColumnasXLSX.Rows.Add(oXX)

        oXX = dtColumnasXLSX.NewEXCELRow
        oXX.CAMPO = "DESCRIPCION"
        oXX.LEYENDA = "DESCRIPCION"
        oXX.ALINEADO = "IZQUIERDA"
        oXX.FORMATO = ""
        dtColumnasXLSX.Rows.Add(oXX)

        oXX = dtColumnasXLSX.NewEXCELRow
        oXX.CAMPO = "BASICO"
        oXX.LEYENDA = "BASICO"
        oXX.ALINEADO = "DERECHA"
        oXX.FORMATO = "#,###,##0.00######"
        dtColumnasXLSX.Rows.Add(oXX)

        oXX = dtColumnasXLSX.NewEXCELRow
        ' This field exists only because the export query aliases the agreement's description as
        ' DESCRIPCION_CONVENIO. Renaming either side breaks the cell lookup during export.
        oXX.CAMPO = "DESCRIPCION_CONVENIO"
        oXX.LEYENDA = "CONVENIO"
        oXX.ALINEADO = "IZQUIERDA"
        oXX.FORMATO = ""
        dtColumnasXLSX.Rows.Add(oXX)
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportarExcelToolStripButton.Click

        ' When the permission check returns False, the click does nothing and shows no message.
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CATEGORIAS") = False Then Exit Sub

        ' The caption is matched here with its exact case, while the print and screen handlers
        ' uppercase it first. A caption that matches neither case exports nothing.
        Dim sPestania As String = tc.TabPages(tc.SelectedIndex).Text

        Select Case sPestania
            Case "No agrupado"
                ExportarExcel_no_agrupado()
                Exit Sub
            Case "Agrupado por convenio"
                Exportar_excel_agrupado_convenio()
        End Select
        Exit Sub
    End Sub
    Private Sub ExportarExcel_no_agrupado()

        Dim bAbrirExcel As Boolean
        Dim sFile As String = ""
        sFile = "CATEGORIAS"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sFile
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        sFile = SaveDlg.FileName
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet

        xlWorkBook = xlApp.Workbooks.Add()
        Me.Cursor = Cursors.WaitCursor
        xlWorkSheet = xlWorkBook.Worksheets(1)
        xlWorkSheet.Name = "Hola1"

        xlWorkSheet.Cells(1, 1) = SELECT_NOMBRE(REGISTRO_CUIT)
        xlWorkSheet.Cells(2, 1) = SELECT_DIRECCION(REGISTRO_CUIT)
        ' The leading apostrophe makes Excel store the value as text, so it is not read as a
        ' number.
        xlWorkSheet.Cells(3, 1) = "'" & SELECT_CUIT(REGISTRO_CUIT)

        xlWorkSheet.Cells(5, 1) = "CATEGORIAS"
        xlWorkSheet.Range(xlWorkSheet.Cells(5, 1), xlWorkSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle


        Dim dtDatos As DataTable
        Dim iRow As Integer = 7
        For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
            ' The code passes "leyenda" in lower case and it still finds LEYENDA, because DataRow
            ' lookup by column name falls back to a case-insensitive match.
            xlWorkSheet.Cells(iRow, i + 1) = dtColumnasXLSX.Rows(i).Item("leyenda")
        Next


        ' This header band spans as many columns as dtColumnasXLSX has rows, so adding a column
        ' definition widens it automatically.
        With xlWorkSheet.Range(xlWorkSheet.Cells(iRow, 1), xlWorkSheet.Cells(iRow, dtColumnasXLSX.Rows.Count))
            .VerticalAlignment = 1

            With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

        End With

        dtDatos = New DataTable
        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' The LEFT JOIN keeps categories with no matching agreement. For those rows
            ' DESCRIPCION_CONVENIO is DBNull and the CONVENIO cell stays empty.
            Using oAd As New SqlClient.SqlDataAdapter("SELECT *, SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO FROM SJ_TABLA_CATEGORIAS LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO ORDER BY SJ_TABLA_CATEGORIAS.CODIGO", oConn)
                oAd.Fill(dtDatos)
            End Using
        End Using

        Dim pRow As Integer
        For i As Integer = 0 To dtDatos.Rows.Count - 1

            ' Headers sit on row 7, so data row i goes to sheet row 8 + i. For example, the third
            ' category (i = 2) lands on row 10.
            pRow = i + 1
            For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                ' Each cell is read by the CAMPO name. If a field named in dtColumnasXLSX is
                ' missing from the query result, this throws and stops the export.
                xlWorkSheet.Cells(iRow + pRow, ic + 1) = dtDatos.Rows(i).Item(dtColumnasXLSX.Rows(ic).Item("campo").ToString)

            Next
        Next

        ' Row iRow + Count is the last data row, so this draws the table's closing line. For
        ' example, 5 categories put it under row 12. With no categories it falls on the header
        ' row, which already has a bottom border.
        With xlWorkSheet.Range(xlWorkSheet.Cells(iRow + dtDatos.Rows.Count, 1), xlWorkSheet.Cells(iRow + dtDatos.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        ' The range runs from the header to the last data row across every sheet column, so widths
        ' fit headers and data but not the company lines above.
        xlWorkSheet.Range(xlWorkSheet.Cells(iRow, 1), xlWorkSheet.Cells(iRow + dtDatos.Rows.Count, xlWorkSheet.Columns.Count)).Columns.AutoFit()

        Me.Cursor = Cursors.Default
        Try
            ' If saving fails the error is only shown. The workbook is then closed without saving
            ' and Excel still quits, so no Excel instance is left running.
            xlWorkBook.SaveAs(sFile)
            bAbrirExcel = True
        Catch ex As Exception
            bAbrirExcel = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        xlWorkBook.Close(False)
        xlApp.Quit()
        xlApp = Nothing
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        If bAbrirExcel = True Then
            ' The saved file is opened with the program associated with .xlsx, and only after a
            ' successful save.
            System.Diagnostics.Process.Start(sFile)
        End If
    End Sub

    Private Sub Exportar_excel_agrupado_convenio()

        Dim bAbrirExcel As Boolean
        Dim sFile As String = ""
        sFile = "CATEGORIAS AGRUPADO POR CONVENIO"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sFile
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        sFile = SaveDlg.FileName
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet

        ' If anything inside this block fails, the Catch closes the workbook unsaved, quits Excel
        ' and restores the cursor. It then rethrows, so the error still reaches the caller.
        Try
        xlWorkBook = xlApp.Workbooks.Add()
        Me.Cursor = Cursors.WaitCursor

        ' With no agreements checked, the loop never runs and the saved workbook contains only its
        ' blank default sheets.
        For ip As Integer = 0 To lvConvenios.CheckedItems.Count - 1

            Dim oItem As ListViewItem = lvConvenios.CheckedItems(ip)

            ' A new workbook already holds a number of sheets set by Excel's options. These are
            ' reused first, and further sheets are then added after the previous one. For example,
            ' with one default sheet, ip = 1 adds a sheet after sheet 1, which becomes sheet 2.
            If xlWorkBook.Worksheets.Count >= ip + 1 Then
                xlWorkSheet = xlWorkBook.Worksheets(ip + 1)
            Else
                xlWorkSheet = xlWorkBook.Worksheets.Add(, xlWorkBook.Worksheets(ip))
            End If

            ' Excel rejects a sheet name over 31 characters, containing : \ / ? * [ ], or
            ' repeating another sheet's name, so the sheet takes the agreement's code; row 7 shows
            ' its description.
            xlWorkSheet.Name = oItem.SubItems(1).Text

            xlWorkSheet.Cells(1, 1) = SELECT_NOMBRE(REGISTRO_CUIT)
            xlWorkSheet.Cells(2, 1) = SELECT_DIRECCION(REGISTRO_CUIT)
            xlWorkSheet.Cells(3, 1) = "'" & SELECT_CUIT(REGISTRO_CUIT)

            xlWorkSheet.Cells(5, 1) = "CATEGORIAS"
            xlWorkSheet.Range(xlWorkSheet.Cells(5, 1), xlWorkSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            xlWorkSheet.Cells(6, 1) = "AGRUPADO: CONVENIO"
            xlWorkSheet.Range(xlWorkSheet.Cells(6, 1), xlWorkSheet.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            xlWorkSheet.Cells(7, 1) = "CONVENIO: " & oItem.SubItems(1).Text & " - " & oItem.SubItems(2).Text
            xlWorkSheet.Range(xlWorkSheet.Cells(7, 1), xlWorkSheet.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            Dim dtDatos As DataTable
            ' The header starts one row lower than in the ungrouped export, because rows 6 and 7
            ' carry the grouping captions.
            Dim iRow As Integer = 8
            For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                xlWorkSheet.Cells(iRow, i + 1) = dtColumnasXLSX.Rows(i).Item("leyenda")
            Next


            With xlWorkSheet.Range(xlWorkSheet.Cells(iRow, 1), xlWorkSheet.Cells(iRow, dtColumnasXLSX.Rows.Count))
                .VerticalAlignment = 1

                With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

            End With

            dtDatos = New DataTable
            Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                oConn.Open()
                ' The INNER JOIN together with the WHERE clause returns only the categories of
                ' this sheet's agreement.
                Using oAd As New SqlClient.SqlDataAdapter("SELECT *, SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO FROM SJ_TABLA_CATEGORIAS INNER JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO = @CODIGO_CONVENIO ORDER BY SJ_TABLA_CATEGORIAS.CODIGO", oConn)
                    ' The code is passed as a parameter instead of being joined into the SQL text.
                    ' It is sent as the list item's string, and SQL Server converts it to the
                    ' column's type.
                    oAd.SelectCommand.Parameters.AddWithValue("@CODIGO_CONVENIO", oItem.SubItems(1).Text)
                    oAd.Fill(dtDatos)
                End Using
            End Using

            Dim pRow As Integer
            For i As Integer = 0 To dtDatos.Rows.Count - 1

                pRow = i + 1
                For ic As Integer = 0 To dtColumnasXLSX.Rows.Count - 1

                    ' Same cell mapping as the ungrouped export, offset so that data row i lands
                    ' on sheet row 9 + i.
                    xlWorkSheet.Cells(iRow + pRow, ic + 1) = dtDatos.Rows(i).Item(dtColumnasXLSX.Rows(ic).Item("campo").ToString)

                Next
            Next

            With xlWorkSheet.Range(xlWorkSheet.Cells(iRow + dtDatos.Rows.Count, 1), xlWorkSheet.Cells(iRow + dtDatos.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' AutoFit runs separately on each sheet, because every sheet has its own rows.
            xlWorkSheet.Range(xlWorkSheet.Cells(iRow, 1), xlWorkSheet.Cells(iRow + dtDatos.Rows.Count, xlWorkSheet.Columns.Count)).Columns.AutoFit()

        Next
        Catch
            If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            xlApp.Quit()
            xlApp = Nothing
            Me.Cursor = Cursors.Default
            Throw
        End Try
        Me.Cursor = Cursors.Default
        Try
            xlWorkBook.SaveAs(sFile)
            bAbrirExcel = True
        Catch ex As Exception
            bAbrirExcel = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        xlWorkBook.Close(False)
        xlApp.Quit()
        xlApp = Nothing
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        If bAbrirExcel = True Then
            System.Diagnostics.Process.Start(sFile)
        End If

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CATEGORIAS") = False Then Exit Sub

        ' Uppercasing makes the tab match here regardless of how the caption's case is written.
        Dim sPestania As String = tc.TabPages(tc.SelectedIndex).Text.ToUpper

        Select Case sPestania
            Case "NO AGRUPADO"
                Imprimir_no_agrupado()
            Case "AGRUPADO POR CONVENIO"
                ImprimirAgrupadoConvenio()
        End Select


    End Sub
    Private Sub Imprimir_no_agrupado()

        Me.Cursor = Cursors.WaitCursor
        Dim oXR As New crListados_archivos_categorias

        ' The report's connection is redirected at run time to the server, database and login held
        ' in the application's globals.
        oXR.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oXR.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        oXR.Refresh()
        oXR.VerifyDatabase()

        oXR.SetParameterValue("NOMBRE_EMPRESA", SELECT_NOMBRE(REGISTRO_CUIT))
        oXR.SetParameterValue("DIRECCION_EMPRESA", SELECT_DIRECCION(REGISTRO_CUIT))
        oXR.SetParameterValue("CUIT_EMPRESA", SELECT_CUIT(REGISTRO_CUIT))
        ' The four parameter values are set after the connection setup and before the report is
        ' handed to the viewer.
        oXR.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The viewer is the shared default instance, shown without blocking, so this form stays
        ' usable while the report is open.
        frmReportesViewer.crv.ReportSource = oXR
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub ImprimirAgrupadoConvenio()

        ' With nothing checked, the method shows a message and exits before any report work
        ' starts.
        If lvConvenios.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim oDS As New DataSetSJ_Listados_archivos_categorias
        Dim oRow As DataSetSJ_Listados_archivos_categorias.CONVENIOSRow

        For Each oItem As ListViewItem In lvConvenios.CheckedItems

            oRow = oDS.CONVENIOS.NewCONVENIOSRow
            ' Integer.Parse throws a FormatException if an agreement code is not an integer, and
            ' that stops the report.
            oRow.CODIGO = Integer.Parse(oItem.SubItems(1).Text)

            oDS.CONVENIOS.AddCONVENIOSRow(oRow)
        Next

        Dim oXR As New crListados_archivos_categorias_agrupado_convenio

        oXR.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        oXR.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' The report's CONVENIOS table reads from this in-memory table of checked codes instead of
        ' the database.
        oXR.Database.Tables.Item("CONVENIOS").SetDataSource(oDS.CONVENIOS)
        oXR.VerifyDatabase()

        oXR.SetParameterValue("NOMBRE_EMPRESA", SELECT_NOMBRE(REGISTRO_CUIT))
        oXR.SetParameterValue("DIRECCION_EMPRESA", SELECT_DIRECCION(REGISTRO_CUIT))
        oXR.SetParameterValue("CUIT_EMPRESA", SELECT_CUIT(REGISTRO_CUIT))
        oXR.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewer.crv.ReportSource = oXR
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CATEGORIAS") = False Then Exit Sub

        Dim sPestania As String = tc.TabPages(tc.SelectedIndex).Text.ToUpper

        Select Case sPestania
            Case "NO AGRUPADO"
                ' ShowDialog blocks until the form closes. Dispose then releases the default
                ' instance, so the next access creates a fresh one.
                With frmListados_archivos_categorias_pantalla_no_agrupado
                    .ShowDialog()
                    .Dispose()
                End With


            Case "AGRUPADO POR CONVENIO"

                ' Only the grouped screen view needs this check, because it has nothing to show
                ' without checked agreements.
                If lvConvenios.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListados_archivos_categorias_pantalla_convenio

                    For Each oItem As ListViewItem In lvConvenios.CheckedItems
                        ' The item is cloned because a ListViewItem can belong to only one
                        ' ListView, and adding the original would throw.
                        .lv.Items.Add(oItem.Clone)
                    Next

                    .ShowDialog()
                    .Dispose()
                End With

        End Select
    End Sub

    Private Sub SeleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripButton.Click
        ' These bulk check buttons act only on the grouped tab. On any other tab they do nothing.
        Dim sPestania As String = tc.TabPages(tc.SelectedIndex).Text

        Select Case sPestania
            Case "Agrupado por convenio"
                For Each itemX As ListViewItem In lvConvenios.Items
                    itemX.Checked = True
                Next
        End Select
    End Sub
    Private Sub NingunoToolStripButton1_Click(sender As Object, e As EventArgs) Handles NingunoToolStripButton1.Click

        Dim sPestania As String = tc.TabPages(tc.SelectedIndex).Text

        Select Case sPestania
            Case "Agrupado por convenio"
                For Each itemX As ListViewItem In lvConvenios.Items
                    ' Clearing every check makes the grouped print and screen actions stop at
                    ' their "Seleccione el contenido." message.
                    itemX.Checked = False
                Next
        End Select
    End Sub


End Class
