' Lists payroll concepts from SQL Server in three ways: Excel export, a printed report, or an
' on-screen listing. Each comes in two forms chosen by the selected tab caption: one ungrouped
' list, or one grouped by concept type. The load handler fills lvTipos with every concept type,
' all checked. Only the grouped paths read the checked items, to build one worksheet per type, a
' TIPOS table for the report, or the items copied into the screen form. Both Excel exports build a
' workbook through COM interop, save it to a path picked in SaveDlg, quit Excel, and open the
' saved file only if SaveAs succeeded.
Imports Excel = Microsoft.Office.Interop.Excel
Imports GalteMex
Imports GalteMex.Module1
Imports TellaNo
Public Class frmListados_archivos_conceptos

    Private Sub frmListadosArchivosAreas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Pins the form to the top-left corner before maximizing, so restoring the window starts
        ' from that origin.
        Me.Top = 0
        Me.Left = 0

        Me.WindowState = FormWindowState.Maximized

        ' Clearing first avoids duplicate rows if the form is loaded again.
        lvTipos.Items.Clear()
        Dim dt As New DataTable
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TIPOS_CONCEPTO ORDER BY TIPO", cn)
                da.Fill(dt)

            End Using
        End Using

        For Each row As DataRow In dt.Rows
            ' The item's own text is left empty, so type and description go to subitems 1 and 2;
            ' the grouped paths read them by those indexes.
            Dim lvItem As ListViewItem = lvTipos.Items.Add("")
            lvItem.SubItems.Add(row.Item("tipo").ToString)
            lvItem.SubItems.Add(row.Item("descripcion").ToString)
            ' Every type starts checked, so grouped output covers all types unless the user
            ' unchecks some.
            lvItem.Checked = True
        Next


    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click

        ' Matched against the exact-case tab caption here; the print and screen handlers uppercase
        ' the caption first.
        Select Case tc.TabPages(tc.SelectedIndex).Text


            Case "No agrupado"
                Exportar_no_agrupado()

            Case "Agrupado por Tipo"
                Exportar_agrupado_tipo()

        End Select


    End Sub

    ''' <summary>
    ''' Writes every concept to one worksheet: company header in rows 1 to 3, title in row 5, column
    ''' names in row 7 and data from row 8.
    ''' </summary>
    Private Sub Exportar_no_agrupado()


        Dim lo_anduvo As Boolean
        Dim mArchiExc As String = ""   'Guarda el Archivo de Exportacion

        'Selecciona el archivo a exportar
        '''''''''''''''''''''''''''''''''
        mArchiExc = "CONCEPTOS"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = mArchiExc

        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' Cancelling the dialog exits before Excel is started, so no COM objects are created.
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If

        mArchiExc = SaveDlg.FileName

        '************************************************************************************************
        '****************************** Genera la Exportacion *******************************************
        '************************************************************************************************

        Dim oExcel As Excel.Application              'Variable que manejara la Aplicacion Excel
        Dim oBook As Excel.Workbook                  'Libro de Trabajo de Excel
        oExcel = New Excel.Application              'Crea la aplicacion Excel

        oBook = oExcel.Workbooks.Add()

        Me.Cursor = Cursors.WaitCursor

        Dim oWSheet As Excel.Worksheet = CType(oBook.Worksheets(1), Excel.Worksheet)
        oWSheet.Name = "Hola1"
        'Datos de la empresa
        '''''''''''''''''''''''
        oWSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        oWSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
        ' The leading apostrophe makes Excel store the CUIT as text instead of turning it into a
        ' number or formula.
        oWSheet.Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

        'Titulo del reporte
        '''''''''''''''''''
        oWSheet.Cells(5, 1) = "CONCEPTOS"
        oWSheet.Range(oWSheet.Cells(5, 1), oWSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle


        '************************************************************************
        '**************************** Consulta **********************************
        '************************************************************************
        Dim d As New DataTable
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The base SQL gets only an ORDER BY here, so it must not end in an ORDER BY of its
            ' own.
            Using da As New SqlClient.SqlDataAdapter(oSJ_TABLA_CONCEPTOS.SQL & " ORDER BY SJ_TABLA_CONCEPTOS.CODIGO", cn)
                da.Fill(d)

            End Using
        End Using

        'TITULOS DE COLUMNAS
        ''''''''''''''''''''
        Dim col_ini As Integer = 7
        ' Header cells take the DataTable column names in query order, so any change to the base
        ' SQL changes the sheet's columns.
        For f As Integer = 0 To d.Columns.Count - 1 Step 1
            oWSheet.Cells(col_ini, f + 1) = d.Columns.Item(f).ColumnName
        Next

        With oWSheet.Range(oWSheet.Cells(col_ini, 1), oWSheet.Cells(col_ini, d.Columns.Count))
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

        '************************************************************************
        '**************************** VUELCO *************************************
        '************************************************************************

        For f As Integer = 0 To d.Rows.Count - 1 Step 1

            For c As Integer = 0 To d.Columns.Count - 1 Step 1

                ' Row f of the table lands on sheet row col_ini + 1 + f; with col_ini = 7, table
                ' rows 0 to 2 go to sheet rows 8 to 10.
                oWSheet.Cells(col_ini + 1 + f, c + 1) = d.Rows(f).Item(d.Columns.Item(c).ColumnName)

            Next

        Next


        ' The bottom border goes under the last data row, col_ini + Rows.Count; with 3 rows that
        ' is row 10, and with no rows it falls under the header row.
        With oWSheet.Range(oWSheet.Cells(col_ini + d.Rows.Count, 1), oWSheet.Cells(col_ini + d.Rows.Count, d.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        'Autoajusta las columnas
        oWSheet.Range(oWSheet.Cells(col_ini, 1), oWSheet.Cells(col_ini + d.Rows.Count, oWSheet.Columns.Count)).Columns.AutoFit()


        Me.Cursor = Cursors.Default
        Try
            ' Only a failed save is caught here; the workbook is still closed unsaved and Excel
            ' quit below, whatever the outcome.
            oBook.SaveAs(mArchiExc)
            lo_anduvo = True
        Catch ex As Exception
            lo_anduvo = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        oBook.Close(False)

        oExcel.Quit()
        oExcel = Nothing

        ' The completion message appears even after a failed save; lo_anduvo alone decides whether
        ' the file is opened.
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Process.Start on the file path opens it with the program associated with .xlsx files.
        If lo_anduvo Then Process.Start(mArchiExc)

    End Sub

    ''' <summary>
    ''' Builds one worksheet per checked type. Each sheet repeats the company header and adds the
    ''' grouping title in row 6 and the type line in row 7, so column names move to row 8.
    ''' </summary>
    Private Sub Exportar_agrupado_tipo()


        Dim lo_anduvo As Boolean
        Dim mArchiExc As String = ""   'Guarda el Archivo de Exportacion

        'Selecciona el archivo a exportar
        '''''''''''''''''''''''''''''''''

        mArchiExc = "CONCEPTOS AGRUPADO POR TIPO"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = mArchiExc

        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If SaveDlg.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If

        mArchiExc = SaveDlg.FileName

        '************************************************************************************************
        '****************************** Genera la Exportacion *******************************************
        '************************************************************************************************

        Dim oExcel As Excel.Application 'Variable que manejara la Aplicacion Excel
        Dim oBook As Excel.Workbook  'Libro de Trabajo de Excel
        oExcel = New Excel.Application    'Crea la aplicacion Excel
        oBook = oExcel.Workbooks.Add()

        ' Any failure while building the sheets closes the workbook unsaved, quits Excel and
        ' leaves before SaveAs.
        Try
        Me.Cursor = Cursors.WaitCursor

        ' With no types checked the loop does not run, and the workbook is saved with its default
        ' empty sheet or sheets.
        For n_hoja As Integer = 0 To lvTipos.CheckedItems.Count - 1 Step 1

            Dim lvItem As ListViewItem = lvTipos.CheckedItems.Item(n_hoja)

            Dim oWSheet As Excel.Worksheet

            ' The sheets the new workbook already has are reused in order; extra ones are added
            ' after the sheet at 1-based position n_hoja, which is the one just filled. For
            ' example, with one default sheet, n_hoja = 1 adds a sheet after sheet 1.
            If oBook.Worksheets.Count >= n_hoja + 1 Then
                oWSheet = CType(oBook.Worksheets(n_hoja + 1), Excel.Worksheet)
            Else
                oWSheet = CType(oBook.Worksheets.Add(, oBook.Worksheets.Item(n_hoja)), Excel.Worksheet)
            End If

            ' Each sheet is named after the type's description. An invalid or duplicate Excel
            ' sheet name raises an exception, which the Catch below handles by discarding the
            ' whole workbook.
            oWSheet.Name = lvItem.SubItems.Item(2).Text

            'Datos de la empresa
            '''''''''''''''''''''''
            oWSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            oWSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            oWSheet.Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            'Titulo del reporte
            '''''''''''''''''''
            oWSheet.Cells(5, 1) = "CONCEPTOS"
            oWSheet.Range(oWSheet.Cells(5, 1), oWSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oWSheet.Cells(6, 1) = "AGRUPADO: TIPO"
            oWSheet.Range(oWSheet.Cells(6, 1), oWSheet.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oWSheet.Cells(7, 1) = "TIPO: " & lvItem.SubItems(1).Text & " - " & lvItem.SubItems(2).Text
            oWSheet.Range(oWSheet.Cells(7, 1), oWSheet.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            '************************************************************************
            '**************************** Consulta **********************************
            '************************************************************************

            Dim d As New DataTable
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' The base SQL gets a WHERE clause appended, so it must not already hold WHERE or
                ' ORDER BY clauses.
                Using da As New SqlClient.SqlDataAdapter(oSJ_TABLA_CONCEPTOS.SQL & " WHERE SJ_TABLA_CONCEPTOS.TIPO = @TIPO ORDER BY SJ_TABLA_CONCEPTOS.CODIGO", cn)
                    ' The type code is passed as a parameter taken from subitem 1's text, not
                    ' spliced into the SQL string.
                    da.SelectCommand.Parameters.AddWithValue("@TIPO", lvItem.SubItems(1).Text)
                    da.Fill(d)

                End Using
            End Using

            'TITULOS DE COLUMNAS
            ''''''''''''''''''''
            Dim col_ini As Integer = 8
            For f As Integer = 0 To d.Columns.Count - 1 Step 1
                oWSheet.Cells(col_ini, f + 1) = d.Columns.Item(f).ColumnName
            Next

            With oWSheet.Range(oWSheet.Cells(col_ini, 1), oWSheet.Cells(col_ini, d.Columns.Count))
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


            '************************************************************************
            '**************************** VUELCO *************************************
            '************************************************************************

            For f As Integer = 0 To d.Rows.Count - 1 Step 1

                For c As Integer = 0 To d.Columns.Count - 1 Step 1

                    ' Same placement as the ungrouped export, one row lower: table row f goes to
                    ' sheet row 9 + f.
                    oWSheet.Cells(col_ini + 1 + f, c + 1) = d.Rows(f).Item(d.Columns.Item(c).ColumnName)

                Next

            Next

            With oWSheet.Range(oWSheet.Cells(col_ini + d.Rows.Count, 1), oWSheet.Cells(col_ini + d.Rows.Count, d.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With


            'Autoajusta las columnas
            oWSheet.Range(oWSheet.Cells(col_ini, 1), oWSheet.Cells(col_ini + d.Rows.Count, oWSheet.Columns.Count)).Columns.AutoFit()

        Next
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            oBook.Close(False)
            oExcel.Quit()
            oExcel = Nothing
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default
        Try
            oBook.SaveAs(mArchiExc)
            lo_anduvo = True
        Catch ex As Exception
            lo_anduvo = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        oBook.Close(False)

        oExcel.Quit()
        oExcel = Nothing

        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If lo_anduvo Then Process.Start(mArchiExc)

    End Sub
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The tab caption is uppercased before matching, so caption case does not matter here.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click

        Select Case tc.TabPages(tc.SelectedIndex).Text.ToUpper

            Case "NO AGRUPADO"
                Imprimir_no_agrupado()

            Case "AGRUPADO POR TIPO"
                Imprimir_agrupado_tipo()

        End Select


    End Sub


    ''' <summary>
    ''' Opens the ungrouped Crystal report in the shared viewer form, pointing its first data source
    ''' at the configured SQL Server database.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()

        Me.Cursor = Cursors.WaitCursor

        Dim rpt As New crListados_archivos_conceptos_no_agrupado

        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' Data is refreshed and the schema checked before the company and product parameters are
        ' set.
        rpt.Refresh()
        rpt.VerifyDatabase()
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The viewer's default instance is shown modeless, so this form stays usable while the
        ' report is open.
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The report is limited to the checked types by handing it an in-memory TIPOS table that holds
    ''' only their codes.
    ''' </summary>
    Private Sub Imprimir_agrupado_tipo()


        ' Stops before any report work if no type is checked, since the TIPOS table would
        ' otherwise be empty.
        If lvTipos.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor


        Dim dts As New DataSetSJ_Listados_archivos_conceptos
        For Each check As ListViewItem In lvTipos.CheckedItems
            Dim r As DataSetSJ_Listados_archivos_conceptos.TIPOSRow = dts.TIPOS.NewTIPOSRow
            ' Each type's text must parse as a Byte (0 to 255); anything else makes Byte.Parse
            ' throw.
            r.TIPO = Byte.Parse(check.SubItems(1).Text)
            dts.TIPOS.AddTIPOSRow(r)
        Next

        Me.Cursor = Cursors.WaitCursor

        Dim rpt As New crListados_archivos_conceptos_tipo

        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        '*******************************************************************************************************
        rpt.Database.Tables("TIPOS").SetDataSource(dts.TIPOS)
        '*******************************************************************************************************

        rpt.Refresh()
        rpt.VerifyDatabase()
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        ' The on-screen listing opens only if the user has print permission for this listing.
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CONCEPTOS") Then

            Select Case tc.TabPages(tc.SelectedIndex).Text.ToUpper

                Case "NO AGRUPADO"

                    ' Shown modally and then disposed, so the next use of the default instance
                    ' starts with a fresh form.
                    With frmListados_archivos_conceptos_pantalla_no_agrupado
                        .ShowDialog()
                        .Dispose()
                    End With

                Case "AGRUPADO POR TIPO"

                    ' Same guard as the grouped print: nothing opens when no type is checked.
                    If lvTipos.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmListados_archivos_conceptos_pantalla_agrupado_tipo
                        For Each check As ListViewItem In lvTipos.CheckedItems
                            ' Each item is cloned because a ListViewItem can belong to only one
                            ' ListView; adding the original would throw.
                            .lv.Items.Add(CType(check.Clone, ListViewItem))
                        Next

                        .ShowDialog()
                        .Dispose()

                    End With

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Re-checks every type, but only while the grouped tab is selected; on other tabs the click
    ''' does nothing.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click

        Select Case tc.TabPages(tc.SelectedIndex).Text

            Case "Agrupado por Tipo"
                For Each i As ListViewItem In lvTipos.Items
                    i.Checked = True
                Next


        End Select

    End Sub
End Class
