' Builds grouped sales-invoice listings. The listings are grouped by the persons, VAT conditions,
' provinces or jurisdictions checked in the matching ListView, and each result is shown as a
' detailed and a summary Crystal report. Each routine runs one parameterized query per checked
' item over a single open connection. The queries all fill the same typed DataSet table. That
' table is then handed to both reports, which also receive the date range, the current filter
' title and the product name. The routines share the form's date text boxes, REGISTRO_CUIT,
' SQL_WHERE and the connection globals, and all display through the same two-pane viewer form.
Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex

Partial Public Class frmLI_Listados_movimientos_ventas_facturas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints by person, optionally narrowed to one document number per checked row. The person's
    ''' document type is read from SubItems(2) and the document number from SubItems(4).
    ''' </summary>
    Private Sub ImprimirPorPersona()
        ' With nothing checked, the user is warned and no query or report is built.
        If lvPersonas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The wait cursor is set before the queries run, and is only reset at the end of the
        ' method.
        Cursor = Cursors.WaitCursor


        ' Both reports are built from the one DataSet below, so the detailed and summary views
        ' always show the same rows.
        Dim rpt_detallado As New crLI_Listados_movimientos_ventas_facturas_por_persona_detallado
        Dim rpt_resumido As New crLI_Listados_movimientos_ventas_facturas_por_persona_resumido
        Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas


        ' A single connection is opened once and reused by every per-item adapter. It is disposed
        ' before any report work begins.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' Every Fill call targets the same table. Rows from all checked persons therefore
            ' accumulate, or merge if the typed table defines a key. ORDER BY sorts only within
            ' one query, so the table is grouped in checked-item order, and by date and record
            ' within each group.
            For Each item As ListViewItem In lvPersonas.CheckedItems
                Dim sql As String
                ' The document type decides the query shape. For example, a type text of "80"
                ' gives True and adds the NUMERO_DOCUMENTO filter, while "99" gives False and
                ' matches the type alone. Text that is not a number makes Int16.Parse throw here,
                ' before the Try block.
                Dim conNumeroDocumento As Boolean = Int16.Parse(item.SubItems(2).Text) <> 99
                If conNumeroDocumento Then
                    ' The dates are written as unseparated yyyyMMdd literals, which SQL Server
                    ' reads the same under any language setting. SQL_WHERE follows a trailing AND,
                    ' so it must hold a complete condition.
                    sql =
                        "SELECT REGISTRO_CUIT, REGISTRO FROM LI_VENTAS_FACTURAS " &
                        "WHERE " &
                        "REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                        "FECHA >= '" & Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND " &
                        "FECHA <= '" & Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " &
                        "LI_VENTAS_FACTURAS.TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND " &
                        "LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND " &
                        SQL_WHERE & " ORDER BY FECHA, REGISTRO"
                Else
                    ' Same query without the document-number condition, so every document of the
                    ' checked type in the range is included.
                    sql =
                        "SELECT REGISTRO_CUIT, REGISTRO FROM LI_VENTAS_FACTURAS " & _
                        "WHERE " & _
                        "REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                        "FECHA >= '" & Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & _
                        "FECHA <= '" & Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                        "LI_VENTAS_FACTURAS.TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND " & _
                        SQL_WHERE & " ORDER BY FECHA, REGISTRO"
                End If

                Using da As New SqlClient.SqlDataAdapter(sql, cn)
                    ' The type is sent as the raw subitem text. The number parameter is added only
                    ' when the SQL above contains @NUMERO_DOCUMENTO, which keeps the parameter
                    ' list matching the query text.
                    da.SelectCommand.Parameters.AddWithValue("@TIPO_DOCUMENTO", item.SubItems(2).Text)
                    If conNumeroDocumento Then
                        da.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", item.SubItems(4).Text)
                    End If
                    ' Only REGISTRO_CUIT and REGISTRO are loaded, so the rows act as the list of
                    ' records the reports will show.
                    da.Fill(ds.REGISTROS_VENTAS_FACTURAS)
                End Using

            Next
        End Using

        ' Only report setup and display are inside this Try. Errors from parsing or the queries
        ' above are not caught here.
        Try
            ' Connection and logon are set on the report's first data source, so anything the
            ' report still reads from the server uses the configured instance and credentials.
            rpt_detallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            rpt_detallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            ' SetDataSource replaces the report table with the in-memory DataTable. VerifyDatabase
            ' then checks the report against its data sources before the parameters are set.
            rpt_detallado.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
            rpt_detallado.VerifyDatabase()

            ' The dates are parsed again from the text boxes rather than reused from the query.
            ' They must still hold the same values used above.
            rpt_detallado.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
            rpt_detallado.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
            ' The status-bar filter title becomes the report heading parameter.
            rpt_detallado.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
            rpt_detallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)


            ' The summary report gets exactly the same connection, data table and parameters as
            ' the detailed one.
            rpt_resumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            rpt_resumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            rpt_resumido.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
            rpt_resumido.VerifyDatabase()

            rpt_resumido.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
            rpt_resumido.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
            rpt_resumido.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
            rpt_resumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            ' crv1 carries the detailed report and crv2 the summary. The viewer caption copies
            ' this form's title.
            frmReportesViewerConResumen.crv1.ReportSource = rpt_detallado
            frmReportesViewerConResumen.crv2.ReportSource = rpt_resumido
            frmReportesViewerConResumen.Text = Text


            ' Show returns at once, so the cursor below is reset while the viewer stays open. The
            ' other three routines use ShowDialog and wait for the viewer to close.
            frmReportesViewerConResumen.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow as ImprimirPorPersona, with one query per checked VAT condition code taken from
    ''' SubItems(1). An error in the report setup is shown in a message box and the wait cursor is
    ''' restored.
    ''' </summary>
    Private Sub ImprimirPorCondicionIVA()
        If lvCondicionIVA.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        Dim rpt_detallado As New crLI_Listados_movimientos_ventas_facturas_por_condicion_iva_detallado
        Dim rpt_resumido As New crLI_Listados_movimientos_ventas_facturas_por_condicion_iva_resumido
        Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' The VAT condition code comes from SubItems(1), not SubItems(2) as for persons,
            ' because this list has a different column layout.
            For Each item As ListViewItem In lvCondicionIVA.CheckedItems
                Dim sql As String

                ' The query has one fixed shape with a single parameter. Its date and SQL_WHERE
                ' rules are the same as for persons.
                sql = "SELECT REGISTRO_CUIT, REGISTRO FROM LI_VENTAS_FACTURAS " &
                        "WHERE " &
                        "LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                        "LI_VENTAS_FACTURAS.FECHA >= '" & Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND " &
                        "LI_VENTAS_FACTURAS.FECHA <= '" & Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " &
                        "LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA AND " &
                        SQL_WHERE & " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO"

                Using da As New SqlClient.SqlDataAdapter(sql, cn)
                    da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", item.SubItems(1).Text)
                    da.Fill(ds.REGISTROS_VENTAS_FACTURAS)
                End Using

            Next
        End Using

        Try
        rpt_detallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rpt_detallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt_detallado.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
        rpt_detallado.VerifyDatabase()
        rpt_detallado.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
        rpt_detallado.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
        rpt_detallado.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
        rpt_detallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        rpt_resumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rpt_resumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt_resumido.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
        rpt_resumido.VerifyDatabase()
        rpt_resumido.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
        rpt_resumido.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
        rpt_resumido.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
        rpt_resumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewerConResumen.crv1.ReportSource = rpt_detallado
        frmReportesViewerConResumen.crv2.ReportSource = rpt_resumido
        frmReportesViewerConResumen.Text = Text


        ' ShowDialog blocks until the viewer closes. Only then does the cursor return to default.
        frmReportesViewerConResumen.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints by province, using the province code in SubItems(1) of each checked row in
    ''' lvPorProvincia.
    ''' </summary>
    Private Sub ImprimirPorProvincia()
        If lvPorProvincia.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        Dim rpt_detallado As New crLI_Listados_movimientos_ventas_facturas_por_provincia_detallado
        Dim rpt_resumido As New crLI_Listados_movimientos_ventas_facturas_por_provincia_resumido
        Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            For Each item As ListViewItem In lvPorProvincia.CheckedItems
                Dim sql As String

                ' ISNULL maps a missing province to 0. A checked item whose code is 0 therefore
                ' selects invoices with no province as well as those with code 0.
                sql = "SELECT 
                                 REGISTRO_CUIT, 
                                 REGISTRO 
                                 FROM LI_VENTAS_FACTURAS 
                                 WHERE 
                                 LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                                 LI_VENTAS_FACTURAS.FECHA >= '" & Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND 
                                 LI_VENTAS_FACTURAS.FECHA <= '" & Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND 
                                 ISNULL(LI_VENTAS_FACTURAS.CODIGO_PROVINCIA, 0) = @CODIGO_PROVINCIA AND " & SQL_WHERE & " 
                                 ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO"

                Using da As New SqlClient.SqlDataAdapter(sql, cn)
                    ' One query runs per checked province, and each appends to the shared table,
                    ' so the report lists the provinces in checked order.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", item.SubItems(1).Text)
                    da.Fill(ds.REGISTROS_VENTAS_FACTURAS)
                End Using

            Next
        End Using
        ' From here on the flow matches the other routines: same connection setup, data table and
        ' four parameters for both reports.
        Try


            rpt_detallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            rpt_detallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            rpt_detallado.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
            rpt_detallado.VerifyDatabase()
            rpt_detallado.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
            rpt_detallado.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
            rpt_detallado.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
            rpt_detallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            rpt_resumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            rpt_resumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            rpt_resumido.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
            rpt_resumido.VerifyDatabase()
            rpt_resumido.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
            rpt_resumido.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
            rpt_resumido.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
            rpt_resumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            frmReportesViewerConResumen.crv1.ReportSource = rpt_detallado
            frmReportesViewerConResumen.crv2.ReportSource = rpt_resumido
            frmReportesViewerConResumen.Text = Text


            ' Modal display, so the wait cursor on this form is held until the viewer closes.
            frmReportesViewerConResumen.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints by jurisdiction from LvPorJurisdiccion. It filters on CODIGO_PROVINCIA using the code
    ''' in SubItems(1), exactly like the province routine.
    ''' </summary>
    Private Sub ImprimirPorJurisdiccion()
        If LvPorJurisdiccion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        Dim rpt_detallado As New crLI_Listados_movimientos_ventas_facturas_por_jurisdiccion_detallado
        Dim rpt_resumido As New crLI_Listados_movimientos_ventas_facturas_por_jurisdiccion_resumido
        Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            For Each item As ListViewItem In LvPorJurisdiccion.CheckedItems
                Dim sql As String

                ' Identical SQL to the province listing. The jurisdiction and province outputs
                ' differ only in the list read and the report classes used.
                sql = "SELECT 
                                 REGISTRO_CUIT, 
                                 REGISTRO 
                                 FROM LI_VENTAS_FACTURAS 
                                 WHERE 
                                 LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND 
                                 LI_VENTAS_FACTURAS.FECHA >= '" & Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND 
                                 LI_VENTAS_FACTURAS.FECHA <= '" & Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND 
                                 ISNULL(LI_VENTAS_FACTURAS.CODIGO_PROVINCIA, 0) = @CODIGO_PROVINCIA AND " & SQL_WHERE & " 
                                 ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO"

                Using da As New SqlClient.SqlDataAdapter(sql, cn)
                    ' The jurisdiction code is compared against the ISNULL-mapped province column.
                    ' A code of 0 again also matches rows with no province.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", item.SubItems(1).Text)
                    da.Fill(ds.REGISTROS_VENTAS_FACTURAS)
                End Using
            Next
        End Using
        Try

            rpt_detallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            rpt_detallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            rpt_detallado.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
            rpt_detallado.VerifyDatabase()
            rpt_detallado.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
            rpt_detallado.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
            rpt_detallado.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
            rpt_detallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            rpt_resumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            rpt_resumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            rpt_resumido.Database.Tables.Item("REGISTROS_VENTAS_FACTURAS").SetDataSource(ds.REGISTROS_VENTAS_FACTURAS)
            rpt_resumido.VerifyDatabase()
            rpt_resumido.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
            rpt_resumido.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
            rpt_resumido.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
            rpt_resumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            frmReportesViewerConResumen.crv1.ReportSource = rpt_detallado
            frmReportesViewerConResumen.crv2.ReportSource = rpt_resumido
            frmReportesViewerConResumen.Text = Text


            ' The viewer form is reused across calls. Its two report sources and caption are
            ' overwritten each time before it is shown.
            frmReportesViewerConResumen.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached after the viewer closes or after the error message. The cursor is reset in both
        ' cases.
        Cursor = Cursors.Default
    End Sub

End Class
