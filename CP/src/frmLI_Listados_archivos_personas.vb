' Lists the persons that have at least one row in LI_VENTAS_FACTURAS for the current
' REGISTRO_CUIT, narrowed further by the SQL condition held in PARAMETRO_WHERE, and sends them to
' a printed report, an on-screen form or an Excel workbook. The print, screen and Excel toolbar
' handlers each branch on tc.SelectedIndex: 0 gives an ungrouped list, 1 groups by the checked
' rows of lvCondicion_iva, and 2 groups by the checked rows of lvProvincia. CargaLV fills both
' list views from the same invoice test and filter, so the groups offered match what the outputs
' can return. The search handler is the only place that changes PARAMETRO_WHERE, and it reloads
' the lists afterwards. Every query pastes PARAMETRO_WHERE after an AND, so it must always be a
' complete SQL predicate.
Imports GalteMex
Public Class frmLI_Listados_archivos_personas
    ''' <summary>
    ''' Raw SQL text spliced after "AND" in every query here and handed to the screen forms. It
    ''' starts as CONST_WHERE_NULO and is replaced only by the result of the search dialog.
    ''' </summary>
    Private PARAMETRO_WHERE As String = CONST_WHERE_NULO
    Private flag_filtro As Boolean = False

    ''' <summary>
    ''' Maximizes the form and fills both group lists once, using the initial filter.
    ''' </summary>
    Private Sub frmListadosArchivosClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        CargaLV()
    End Sub

    ''' <summary>
    ''' Rebuilds the IVA condition and province lists from scratch. Each distinct value found among
    ''' the persons that pass the invoice test and PARAMETRO_WHERE becomes one checked row. Every
    ''' other method reads SubItems(1) as the code and SubItems(2) as the description, so this
    ''' column layout has to be kept.
    ''' </summary>
    Private Sub CargaLV()
        Dim sql As String

        ' Clearing first matters when the search handler calls this again; otherwise the new
        ' groups would be added next to the old ones.
        Me.lvCondicion_iva.Items.Clear()
        Me.lvProvincia.Items.Clear()

        ' The EXISTS test keeps only persons with at least one invoice for REGISTRO_CUIT, matching
        ' on both document type and number. GROUP BY then returns each condition once, however
        ' many persons share it.
        sql = "SELECT TIPO_CONDICION_IVA" & _
              " FROM LI_TABLA_PERSONAS" & _
              " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND " & PARAMETRO_WHERE & _
              " GROUP BY TIPO_CONDICION_IVA" & _
              " ORDER BY TIPO_CONDICION_IVA"

        ' CLIENTES
        Using da_condicion_iva As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
            Dim dt_condicion_iva As New DataTable
            Dim lvi_condicion_iva As ListViewItem

            ' REGISTRO_CUIT is sent as a parameter, while PARAMETRO_WHERE is already part of the
            ' SQL text.
            da_condicion_iva.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da_condicion_iva.Fill(dt_condicion_iva)
            For I As Integer = 0 To dt_condicion_iva.Rows.Count - 1
                ' The value is stored as a Byte here. The screen path later parses the same text
                ' back with Byte.Parse, so both ends use the same range.
                Dim TIPO_CONDICION_IVA As Byte = Convert.ToByte(dt_condicion_iva.Rows(I)!tipo_condicion_iva)

                ' The item's own text is left empty. As a result the code lands at SubItems(1) and
                ' the description at SubItems(2), the indexes used everywhere else.
                lvi_condicion_iva = Me.lvCondicion_iva.Items.Add("")
                lvi_condicion_iva.SubItems.Add(TIPO_CONDICION_IVA.ToString)
                ' The description comes from the oLI_TIPOS_CONDICION_IVA lookup, not from the
                ' query, which returns only the code.
                lvi_condicion_iva.SubItems.Add(oLI_TIPOS_CONDICION_IVA.DESCRIPCION(TIPO_CONDICION_IVA))
                ' Items start checked, so printing or exporting without touching the list covers
                ' every group.
                lvi_condicion_iva.Checked = True
            Next
        End Using

        ' The LEFT JOIN keeps persons whose CODIGO_PROVINCIA has no row in LI_TIPOS_PROVINCIA. All
        ' of them fall into one group with NULL code and name. In SQL Server's ascending order
        ' NULLs come first, so that group is listed at the top.
        sql = "SELECT LI_TIPOS_PROVINCIA.CODIGO, LI_TIPOS_PROVINCIA.NOMBRE" & _
              " FROM LI_TABLA_PERSONAS" & _
              " LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_TABLA_PERSONAS.CODIGO_PROVINCIA" & _
              " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND " & PARAMETRO_WHERE & _
              " GROUP BY LI_TIPOS_PROVINCIA.CODIGO, LI_TIPOS_PROVINCIA.NOMBRE" & _
              " ORDER BY LI_TIPOS_PROVINCIA.NOMBRE"

        Using da_provinciaes As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
            Dim dt_provincia As New DataTable
            Dim lvi_provincia As ListViewItem

            da_provinciaes.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da_provinciaes.Fill(dt_provincia)
            For I As Integer = 0 To dt_provincia.Rows.Count - 1
                lvi_provincia = Me.lvProvincia.Items.Add("")
                ' A NULL code becomes "" through ToString. That empty string is the marker the
                ' print, screen and Excel paths test to switch to a filter for persons with no
                ' matching province row.
                lvi_provincia.SubItems.Add(dt_provincia.Rows(I)!codigo.ToString)
                lvi_provincia.SubItems.Add(dt_provincia.Rows(I)!nombre.ToString)
                ' As with the conditions, every province starts checked.
                lvi_provincia.Checked = True
            Next
        End Using
    End Sub 'CargaLV

    ''' <summary>
    ''' Chooses the report by the selected index. Any other index does nothing.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        Select Case Me.tc.SelectedIndex
            Case 0
                Imprimir()

            Case 1
                Imprimir_por_condicion_iva()

            Case 2
                Imprimir_por_provincia()
        End Select
    End Sub

    ''' <summary>
    ''' Fetches every column of the matching persons into the PERSONAS table of the typed dataset,
    ''' then hands that table to the ungrouped report and shows it.
    ''' </summary>
    Private Sub Imprimir()
        Dim sql As String

        Me.Cursor = Cursors.WaitCursor

        Dim ds As New DataSetListados_archivos_personas

        sql = "SELECT * FROM LI_TABLA_PERSONAS" & _
              " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND " & PARAMETRO_WHERE

        Using da As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.Fill(ds.PERSONAS)
        End Using

        ' With no rows, a message is shown instead of an empty report and the viewer is not
        ' opened.
        If ds.PERSONAS.Rows.Count = 0 Then
            MessageBox.Show("No hay registros para imprimir.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim cr As New crLI_Listados_archivos_personas

            ' The report is given the server connection and logon. Its PERSONAS table is then
            ' pointed at the in-memory table filled above, so it shows exactly the rows fetched
            ' here.
            cr.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            cr.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            cr.Database.Tables("PERSONAS").SetDataSource(ds.PERSONAS)
            cr.VerifyDatabase()
            ' These four header parameters are filled the same way in all three print methods,
            ' from oTABLA_CUIT for the current REGISTRO_CUIT and from the application's product
            ' name.
            cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
            cr.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            ' frmReportesViewer is used through its default instance. ShowDialog blocks until it
            ' closes, so the cursor reset below runs only after the viewer is dismissed.
            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.Text = Me.Text
            frmReportesViewer.ShowDialog()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs one query per checked IVA condition and adds each result to the same PERSONAS table
    ''' before building the grouped report. Each person row carries a single TIPO_CONDICION_IVA, so
    ''' the results of different conditions never overlap. For example, checking 3 of 5 conditions
    ''' runs 3 queries, and the other two groups are absent from the report.
    ''' </summary>
    Private Sub Imprimir_por_condicion_iva()
        Dim sql As String
        Dim ds As DataSetListados_archivos_personas

        ' Stops before any query when nothing is checked, leaving the cursor untouched.
        If Me.lvCondicion_iva.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione una o más condición en IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor


        ds = New DataSetListados_archivos_personas
        For Each condicion As ListViewItem In Me.lvCondicion_iva.CheckedItems
            sql = "SELECT * FROM LI_TABLA_PERSONAS" & _
                  " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND " & _
                        "TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA AND " & _
                        PARAMETRO_WHERE

            Using da As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The code is passed as the text CargaLV wrote, so the comparison relies on SQL
                ' Server converting that string to the column's type.
                da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", condicion.SubItems(1).Text)
                ' Fill adds these rows to the ones loaded by earlier iterations of the loop.
                da.Fill(ds.PERSONAS)
            End Using
        Next

        If ds.PERSONAS.Rows.Count = 0 Then
            MessageBox.Show("No hay registros para imprimir.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Same report setup as Imprimir, but using the report class grouped by IVA condition.
            Dim cr As New crLI_Listados_archivos_personas_agrupado_por_condicion_iva

            cr.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            cr.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            cr.Database.Tables("PERSONAS").SetDataSource(ds.PERSONAS)
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
            cr.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.Text = Me.Text
            frmReportesViewer.ShowDialog()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same pattern as the IVA version, per checked province. Here one connection is opened and
    ''' shared by every query in the loop instead of one per adapter.
    ''' </summary>
    Private Sub Imprimir_por_provincia()
        Dim sql As String
        Dim ds As DataSetListados_archivos_personas

        If Me.lvProvincia.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione una o más privincia.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ds = New DataSetListados_archivos_personas()
        Using con As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            ' Because the connection is already open, each adapter's Fill uses it and leaves it
            ' open. The Using block closes it once the loop ends.
            con.Open()
            For Each prov As ListViewItem In Me.lvProvincia.CheckedItems
                ' An empty code means the group built from a NULL province. "= @CODIGO_PROVINCIA"
                ' never matches it, so that group needs its own query for unmatched provinces.
                If prov.SubItems(1).Text <> "" Then
                    sql = "SELECT * FROM LI_TABLA_PERSONAS" & _
                          " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND " & _
                                "CODIGO_PROVINCIA = @CODIGO_PROVINCIA AND " & _
                                PARAMETRO_WHERE

                    Using da As New SqlClient.SqlDataAdapter(sql, con)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", prov.SubItems(1).Text)
                        da.Fill(ds.PERSONAS)
                    End Using
                Else
                    ' NOT EXISTS matches both persons with a NULL code and persons whose code has
                    ' no province row. Those are exactly the persons the LEFT JOIN in CargaLV
                    ' merged into the NULL group.
                    sql = "SELECT * FROM LI_TABLA_PERSONAS" & _
                          " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND " & _
                                "NOT EXISTS (SELECT * FROM LI_TIPOS_PROVINCIA AS P WHERE P.CODIGO = LI_TABLA_PERSONAS.CODIGO_PROVINCIA) AND " & _
                                PARAMETRO_WHERE

                    Using da As New SqlClient.SqlDataAdapter(sql, con)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.Fill(ds.PERSONAS)
                    End Using
                End If

            Next
        End Using

        If ds.PERSONAS.Rows.Count = 0 Then
            MessageBox.Show("No hay registros para imprimir.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' Same report setup as Imprimir, but using the report class grouped by province.
            Dim cr As New crLI_Listados_archivos_personas_agrupado_por_provincia

            cr.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            cr.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            cr.Database.Tables("PERSONAS").SetDataSource(ds.PERSONAS)
            cr.VerifyDatabase()
            cr.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            cr.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            cr.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
            cr.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            frmReportesViewer.crv.ReportSource = cr
            frmReportesViewer.Text = Me.Text
            frmReportesViewer.ShowDialog()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks every row of the list that belongs to the selected index. Index 0 has no list, so
    ''' nothing changes there.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case Me.tc.SelectedIndex
            Case 1
                For Each i As ListViewItem In Me.lvCondicion_iva.Items
                    i.Checked = True
                Next
            Case 2
                For Each i As ListViewItem In Me.lvProvincia.Items
                    i.Checked = True
                Next
        End Select
    End Sub

    ''' <summary>
    ''' The mirror of the select-all handler: it unchecks every row for index 1 or 2.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Select Case Me.tc.SelectedIndex
            Case 1
                For Each i As ListViewItem In Me.lvCondicion_iva.Items
                    i.Checked = False
                Next
            Case 2
                For Each i As ListViewItem In Me.lvProvincia.Items
                    i.Checked = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Opens the on-screen forms. They receive only the filter, plus for the grouped cases a table
    ''' of the checked groups; no query runs here.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        Select Case Me.tc.SelectedIndex
            Case 0
                With frmLI_Listados_archivos_personas_pantalla_no_agupado
                    .SQL_WHERE = Me.PARAMETRO_WHERE
                    .ShowDialog()
                    ' Disposing the default instance makes the next access create a fresh form, so
                    ' property values from a previous call do not carry over.
                    .Dispose()
                End With
            Case 1
                Dim ds As New DataSetListados_archivos_personas
                Dim row As DataSetListados_archivos_personas.TIPOS_CONDICON_IVARow

                ' Copies each checked row into the typed TIPOS_CONDICON_IVA table. With nothing
                ' checked, an empty table is passed on.
                For Each items As ListViewItem In Me.lvCondicion_iva.CheckedItems
                    row = ds.TIPOS_CONDICON_IVA.NewTIPOS_CONDICON_IVARow
                    ' Parses back the text CargaLV produced from a Byte, so the conversion
                    ' round-trips for any code that list holds.
                    row.TIPO = Byte.Parse(items.SubItems(1).Text)
                    row.DESCRIPCION = items.SubItems(2).Text
                    ds.TIPOS_CONDICON_IVA.Rows.Add(row)
                Next

                With frmLI_Listados_archivos_personas_pantalla_por_condicion_iva
                    .dtDATAGRID1 = ds.TIPOS_CONDICON_IVA
                    .PARAMETRO_WHERE = Me.PARAMETRO_WHERE
                    .ShowDialog()
                    .Dispose()
                End With
            Case 2
                Dim ds As New DataSetListados_archivos_personas
                Dim row As DataSetListados_archivos_personas.TIPOS_PROVINCIASRow
                ' Copies each checked province into the typed TIPOS_PROVINCIAS table handed to the
                ' province screen form.
                For Each prov As ListViewItem In Me.lvProvincia.CheckedItems
                    row = ds.TIPOS_PROVINCIAS.NewTIPOS_PROVINCIASRow

                    If prov.SubItems(1).Text <> "" Then
                        ' Int16.Parse requires the code to fit in a Short. A value outside -32768
                        ' to 32767 would throw here.
                        row.CODIGO = Int16.Parse(prov.SubItems(1).Text)
                    Else
                        ' The unmatched-province group has no code, so Short.MinValue is what
                        ' marks it in the table handed to the screen form.
                        row.CODIGO = Short.MinValue
                    End If

                    row.NOMBRE = prov.SubItems(2).Text
                    ds.TIPOS_PROVINCIAS.Rows.Add(row)
                Next

                With frmLI_Listados_archivos_personas_pantalla_por_provincia
                    .dtDATAGRID1 = ds.TIPOS_PROVINCIAS
                    .PARAMETRO_WHERE = Me.PARAMETRO_WHERE
                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' Delegates to the close button's handler so both exits behave the same way.
        cmdSalir_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Chooses the Excel export by the selected index. Any other index does nothing.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        Select Case Me.tc.SelectedIndex
            Case 0
                Excel_no_agrupado()
            Case 1
                Excel_por_condicion_iva()
            Case 2
                Excel_por_provincia()
        End Select
    End Sub

    ''' <summary>
    ''' Asks for a file name, then builds one sheet with Excel interop. Rows 1 to 5 hold the company
    ''' header and title, row 7 the optional filter title, row 9 the column headers and rows 10
    ''' onward the data. It then saves, closes Excel and opens the saved file.
    ''' </summary>
    Private Sub Excel_no_agrupado()
        Dim ret_save As Boolean = True
        Dim nombre As String = ""
        '******** 1RA PESTAÑA
        nombre = "LISTADO DE CLIENTE"
        ' Suggests an .XLSX name in the user's Personal (Documents) folder.
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        Me.SaveDlg.DefaultExt = "XLSX"
        Me.SaveDlg.FileName = nombre
        Me.SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Cancel leaves before Excel is started, so nothing needs cleanup.
        If Me.SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            nombre = Me.SaveDlg.FileName
            Me.ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim app As New Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Workbook
            Dim pagina As Microsoft.Office.Interop.Excel.Worksheet
            Dim I As Integer
            Dim sql As String

            libro = app.Workbooks.Add

            ' With alerts off, SaveAs onto an existing file overwrites it without asking.
            app.DisplayAlerts = False ', elimina los mensajes en la ejecucion de la macro

            pagina = CType(libro.Sheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            'ENCABEZAD
            pagina.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            ' The address line joins the address, the locality and the province name looked up
            ' from the company's province code, separated by " - ".
            pagina.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))
            ' The leading apostrophe makes Excel store the cell as text, so the CUIT is not read
            ' as a number or formula.
            pagina.Cells(3, 1) = "'CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            pagina.Cells(5, 1) = "LISTADO DE PERSONAS"
            pagina.Range(pagina.Cells(5, 1), pagina.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle


            'CONDICION
            If Me.TituloFiltroToolStripStatusLabel.Text.Trim <> "" Then
                ' Row 7 is written only when the status label holds a non-blank filter title.
                ' Otherwise it stays empty.
                pagina.Cells(7, 1) = "CONJUNTO: " & Me.TituloFiltroToolStripStatusLabel.Text
            End If
            ' Row 9 holds the headers and data starts one row below. For example, 25 persons fill
            ' rows 10 to 34.
            Dim fila_inicio As Integer = 9
            Dim dt_exc As New DataTable
            ' Wraps the SQL of oLI_TABLA_PERSONAS in a derived table and appends the invoice test
            ' and filter to it. This requires that SQL to accept a trailing WHERE and to expose
            ' LI_TABLA_PERSONAS under that name. The aliases chosen here become the header texts
            ' of row 9.
            sql = "SELECT NOMBRE, DESCRIPCION_TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], DESCRIPCION_TIPO_CONDICION_IVA AS [CONDICION IVA], NUMERO_INSCRIPTO_IIBB AS [Nº INSC. IIBB], CALLE, NUMERO_CASA AS [Nº CASA], PISO, LOCALIDAD, CP, NOMBRE_PROVINCIA FROM (" & oLI_TABLA_PERSONAS.SQL & " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND " & PARAMETRO_WHERE & ") AS SUBCONSULTA ORDER BY NOMBRE"

            Using da_exc As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
                da_exc.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da_exc.Fill(dt_exc)
            End Using

            ' Headers come straight from the column names, so aliases such as [Nº CASA] appear
            ' exactly as written.
            For I = 0 To dt_exc.Columns.Count - 1
                pagina.Cells(fila_inicio, (I + 1)) = dt_exc.Columns(I).ColumnName
            Next
            ' The header row, from column 1 to the last data column, gets top alignment and a
            ' continuous top and bottom border.
            Dim rango As Microsoft.Office.Interop.Excel.Range = pagina.Range(pagina.Cells(fila_inicio, 1), pagina.Cells(fila_inicio, dt_exc.Columns.Count))
            rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
            Dim bordes As Microsoft.Office.Interop.Excel.Border = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
            bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            bordes = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            Dim j As Integer
            ' Each cell is a separate interop call, so time grows with rows times columns. For
            ' example, 200 persons with 11 columns make 2,200 writes.
            For I = 0 To dt_exc.Rows.Count - 1
                For j = 0 To dt_exc.Columns.Count - 1
                    pagina.Cells(fila_inicio + 1 + I, j + 1) = dt_exc.Rows(I).Item(dt_exc.Columns(j).ColumnName)
                Next
            Next
            ' Draws a bottom border under the last data row, fila_inicio plus the row count. With
            ' zero rows this is row 9, the header row itself.
            bordes = pagina.Range(pagina.Cells(fila_inicio + dt_exc.Rows.Count, 1), pagina.Cells(fila_inicio + dt_exc.Rows.Count, dt_exc.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            ' AutoFit covers every sheet column from the header row to one row past the data, so
            ' the widths follow the longest value.
            pagina.Range(pagina.Cells(fila_inicio, 1), pagina.Cells(fila_inicio + dt_exc.Rows.Count + 1, pagina.Columns.Count)).Columns.AutoFit()
            ' The cursor is reset before saving, so an error box appears with the normal cursor.
            Me.Cursor = Cursors.Default

            ' A failed save shows the message and sets ret_save to False, so the file is not
            ' opened. The workbook is closed and Excel is quit in either case.
            Try
                libro.SaveAs(nombre)
                ret_save = True
            Catch ex As Exception
                ret_save = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            libro.Close()

            app.Quit()
            app = Nothing
            If ret_save Then
                ' Process.Start opens the saved file with the program associated with its
                ' extension.
                System.Diagnostics.Process.Start(nombre)
            End If
            ' Clears the "Procesando..." status set at the start.
            Me.ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the ungrouped export, but with one sheet per checked IVA condition, in checked
    ''' order. Each sheet adds the filter title in row 7 (written even when blank) and the condition
    ''' description in row 8. With nothing checked the loop does not run, and the new workbook is
    ''' saved as created.
    ''' </summary>
    Private Sub Excel_por_condicion_iva()
        Dim ret_save As Boolean = True
        Dim nombre As String = ""

        nombre = "LISTADO DE PERSONAS POR CONDICION EN IVA"
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        Me.SaveDlg.DefaultExt = "XLSX"
        Me.SaveDlg.FileName = nombre
        Me.SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Me.SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            nombre = Me.SaveDlg.FileName
            Me.ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim app As New Microsoft.Office.Interop.Excel.Application

            Dim libro As Microsoft.Office.Interop.Excel.Workbook

            libro = app.Workbooks.Add

            app.DisplayAlerts = False ', elimina los mensajes en la ejecucion de la macro


            For I As Integer = 0 To Me.lvCondicion_iva.CheckedItems.Count - 1
                Dim item As ListViewItem = Me.lvCondicion_iva.CheckedItems(I)
                Dim pag_I As Microsoft.Office.Interop.Excel.Worksheet
                ' Reuses the sheets the new workbook already has, then adds each further sheet
                ' after the previous one. For example, starting with 1 sheet and 3 conditions: I=0
                ' uses sheet 1, I=1 adds after sheet 1, I=2 adds after sheet 2. Default sheets
                ' beyond the checked count keep their names.
                If libro.Worksheets.Count >= (I + 1) Then 'OBLIGATORIO
                    pag_I = CType(libro.Worksheets(I + 1), Microsoft.Office.Interop.Excel.Worksheet)
                Else
                    pag_I = CType(libro.Worksheets.Add(, libro.Worksheets(I)), Microsoft.Office.Interop.Excel.Worksheet)
                End If
                ' Sheets are named 1, 2, 3 by position, not by condition.
                pag_I.Name = (I + 1).ToString
                'ENCABEZAD
                pag_I.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                pag_I.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))
                pag_I.Cells(3, 1) = "'CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                pag_I.Cells(5, 1) = "LISTADO DE PERSONAS POR CONDICION EN IVA"
                pag_I.Range(pag_I.Cells(5, 1), pag_I.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                'INTERVALO
                pag_I.Cells(7, 1) = Me.TituloFiltroToolStripStatusLabel.Text

                'CONDICION
                pag_I.Cells(8, 1) = "CONDICION EN IVA: " & item.SubItems(2).Text

                Dim fila_inicio As Integer = 9
                Dim dt_exc As New DataTable
                ' Same query as the ungrouped export, with the condition test placed inside the
                ' derived table before the filter.
                Dim sql As String = "SELECT NOMBRE, DESCRIPCION_TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], DESCRIPCION_TIPO_CONDICION_IVA AS [CONDICION IVA], NUMERO_INSCRIPTO_IIBB AS [Nº INSC. IIBB], CALLE, NUMERO_CASA AS [Nº CASA], PISO, LOCALIDAD, CP, NOMBRE_PROVINCIA FROM (" & oLI_TABLA_PERSONAS.SQL & " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND LI_TABLA_PERSONAS.TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA AND " & PARAMETRO_WHERE & ") AS SUBCONSULTA ORDER BY NOMBRE"

                Using da_exc As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
                    da_exc.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' Passed as the text CargaLV wrote, as in the print path.
                    da_exc.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", item.SubItems(1).Text)
                    da_exc.Fill(dt_exc)
                End Using

                For K As Integer = 0 To dt_exc.Columns.Count - 1
                    pag_I.Cells(fila_inicio, (K + 1)) = dt_exc.Columns(K).ColumnName
                Next
                Dim rango As Microsoft.Office.Interop.Excel.Range = pag_I.Range(pag_I.Cells(fila_inicio, 1), pag_I.Cells(fila_inicio, dt_exc.Columns.Count))
                rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                Dim bordes As Microsoft.Office.Interop.Excel.Border = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                bordes = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                Dim J As Integer

                For K As Integer = 0 To dt_exc.Rows.Count - 1
                    For J = 0 To dt_exc.Columns.Count - 1
                        ' Cells are read by column index here; this gives the same result as the
                        ' ungrouped export's lookup by name.
                        pag_I.Cells(fila_inicio + 1 + K, J + 1) = dt_exc.Rows(K).Item(J)
                    Next
                Next
                bordes = pag_I.Range(pag_I.Cells(fila_inicio + dt_exc.Rows.Count, 1), pag_I.Cells(fila_inicio + dt_exc.Rows.Count, dt_exc.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                pag_I.Range(pag_I.Cells(fila_inicio, 1), pag_I.Cells(fila_inicio + dt_exc.Rows.Count + 1, pag_I.Columns.Count)).Columns.AutoFit()
            Next
            Me.Cursor = Cursors.Default

            Try
                libro.SaveAs(nombre)
                ret_save = True
            Catch ex As Exception
                ret_save = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            libro.Close()

            app.Quit()
            app = Nothing
            If ret_save Then
                System.Diagnostics.Process.Start(nombre)
            End If
            Me.ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the IVA export, with one sheet per checked province and the province name in
    ''' row 8.
    ''' </summary>
    Private Sub Excel_por_provincia()
        Dim ret_save As Boolean = True
        Dim nombre As String = ""

        nombre = "LISTADO DE PERSONAS AGRUPADO POR PROVINCIA"
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        Me.SaveDlg.DefaultExt = "XLSX"
        Me.SaveDlg.FileName = nombre
        Me.SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Me.SaveDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            nombre = Me.SaveDlg.FileName
            Me.ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim app As New Microsoft.Office.Interop.Excel.Application

            Dim libro As Microsoft.Office.Interop.Excel.Workbook

            libro = app.Workbooks.Add

            app.DisplayAlerts = False ', elimina los mensajes en la ejecucion de la macro


            ' Sheets are reused, added and named exactly as in the IVA export.
            For I As Integer = 0 To Me.lvProvincia.CheckedItems.Count - 1
                Dim item As ListViewItem = Me.lvProvincia.CheckedItems(I)
                Dim pag_I As Microsoft.Office.Interop.Excel.Worksheet
                If libro.Worksheets.Count >= (I + 1) Then 'OBLIGATORIO
                    pag_I = CType(libro.Worksheets(I + 1), Microsoft.Office.Interop.Excel.Worksheet)
                Else
                    pag_I = CType(libro.Worksheets.Add(, libro.Worksheets(I)), Microsoft.Office.Interop.Excel.Worksheet)
                End If
                pag_I.Name = (I + 1).ToString
                'ENCABEZAD
                pag_I.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                pag_I.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))
                pag_I.Cells(3, 1) = "'CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                pag_I.Cells(5, 1) = "LISTADO DE PERSONAS POR PROVINCIA"
                pag_I.Range(pag_I.Cells(5, 1), pag_I.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                'INTERVALO
                pag_I.Cells(7, 1) = Me.TituloFiltroToolStripStatusLabel.Text

                'CONDICION
                pag_I.Cells(8, 1) = "PROVINCIA: " & item.SubItems(2).Text

                Dim fila_inicio As Integer = 9
                Dim dt_exc As New DataTable
                Dim filtro_provincia As String
                ' As in Imprimir_por_provincia, the empty code selects the persons with no
                ' matching province row, because equality never matches them.
                If item.SubItems(1).Text <> "" Then
                    filtro_provincia = "LI_TABLA_PERSONAS.CODIGO_PROVINCIA = @CODIGO_PROVINCIA"
                Else
                    filtro_provincia = "NOT EXISTS (SELECT * FROM LI_TIPOS_PROVINCIA AS P WHERE P.CODIGO = LI_TABLA_PERSONAS.CODIGO_PROVINCIA)"
                End If
                ' filtro_provincia is placed inside the derived table ahead of the filter, so both
                ' the equality form and the unmatched form limit the same base rows.
                Dim sql As String = "SELECT NOMBRE, DESCRIPCION_TIPO_DOCUMENTO AS [TIPO DOCUMENTO], NUMERO_DOCUMENTO AS [NUMERO DOCUMENTO], DESCRIPCION_TIPO_CONDICION_IVA AS [CONDICION IVA], NUMERO_INSCRIPTO_IIBB AS [Nº INSC. IIBB], CALLE, NUMERO_CASA AS [Nº CASA], PISO, LOCALIDAD, CP, NOMBRE_PROVINCIA FROM (" & oLI_TABLA_PERSONAS.SQL & " WHERE EXISTS (SELECT TOP 1 * FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND TIPO_DOCUMENTO = LI_TABLA_PERSONAS.TIPO_DOCUMENTO AND NUMERO_DOCUMENTO = LI_TABLA_PERSONAS.NUMERO_DOCUMENTO) AND " & filtro_provincia & " AND " & PARAMETRO_WHERE & ") AS SUBCONSULTA ORDER BY NOMBRE"

                Using da_exc As New SqlClient.SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
                    da_exc.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' Always added, even when filter_provincia is the unmatched form. SQL Server
                    ' ignores a declared parameter the text does not use.
                    da_exc.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", item.SubItems(1).Text)
                    da_exc.Fill(dt_exc)
                End Using

                For K As Integer = 0 To dt_exc.Columns.Count - 1
                    pag_I.Cells(fila_inicio, (K + 1)) = dt_exc.Columns(K).ColumnName
                Next
                Dim rango As Microsoft.Office.Interop.Excel.Range = pag_I.Range(pag_I.Cells(fila_inicio, 1), pag_I.Cells(fila_inicio, dt_exc.Columns.Count))
                rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                Dim bordes As Microsoft.Office.Interop.Excel.Border = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                bordes = rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                Dim J As Integer

                For K As Integer = 0 To dt_exc.Rows.Count - 1
                    For J = 0 To dt_exc.Columns.Count - 1
                        pag_I.Cells(fila_inicio + 1 + K, J + 1) = dt_exc.Rows(K).Item(J)
                    Next
                Next
                bordes = pag_I.Range(pag_I.Cells(fila_inicio + dt_exc.Rows.Count, 1), pag_I.Cells(fila_inicio + dt_exc.Rows.Count, dt_exc.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                bordes.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bordes.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                pag_I.Range(pag_I.Cells(fila_inicio, 1), pag_I.Cells(fila_inicio + dt_exc.Rows.Count + 1, pag_I.Columns.Count)).Columns.AutoFit()
            Next
            Me.Cursor = Cursors.Default

            Try
                libro.SaveAs(nombre)
                ret_save = True
            Catch ex As Exception
                ret_save = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            libro.Close()

            app.Quit()
            app = Nothing
            If ret_save Then
                System.Diagnostics.Process.Start(nombre)
            End If
            Me.ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows the person search dialog. When it is accepted, its Where replaces PARAMETRO_WHERE and
    ''' the lists are reloaded. A non-null filter then asks for a title, which goes to the status
    ''' label that the Excel exports write into row 7.
    ''' </summary>
    Private Sub BuscarToolStripDropDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With frmLI_Buscar_persona1
            .ShowDialog()
            If Not .cancelado Then
                Me.PARAMETRO_WHERE = .Where
                ' Reloading rebuilds and rechecks every item, so earlier check choices are lost
                ' whenever the filter changes.
                Me.CargaLV()
                ' When the null filter comes back, the title is cleared without asking, so the
                ' exports show no filter title.
                If Me.PARAMETRO_WHERE <> CONST_WHERE_NULO Then
                    With frmTituloFiltro
                        .ShowDialog()
                        If Not .cancelado Then
                            Me.TituloFiltroToolStripStatusLabel.Text = .txtTituloFiltro.Text
                        Else
                            Me.TituloFiltroToolStripStatusLabel.Text = ""
                        End If
                        ' The title dialog is disposed so the next search opens it fresh.
                        .Dispose()
                    End With
                Else
                    Me.TituloFiltroToolStripStatusLabel.Text = ""
                End If
            End If
            ' The search dialog is disposed on cancel too, so its next use starts from a new
            ' instance.
            .Dispose()
        End With
    End Sub
End Class
