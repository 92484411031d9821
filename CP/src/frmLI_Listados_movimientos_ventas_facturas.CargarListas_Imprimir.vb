' Fills the filter lists of the sales-invoice listing form and prints the listing reports from
' LI_VENTAS_FACTURAS. LoadListViews reads distinct values (people, points of sale, VAT and sale
' conditions, months, jurisdictions, provinces) for the active filter page, limited by
' REGISTRO_CUIT, the two date boxes and SQL_WHERE. Every value it adds starts checked. Imprimir
' and ImprimirPuntoVenta load the matching invoice keys into a typed dataset, bind it to Crystal
' Reports documents and open a viewer form. ImprimirPuntoVenta reads the point-of-sale numbers
' back from the list that LoadListViews filled, so the column layout of that list is shared
' between the two methods.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmLI_Listados_movimientos_ventas_facturas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds only the list that belongs to the page currently chosen, so the other lists keep
    ''' whatever they held before. When either date box does not parse as a date, nothing is queried
    ''' and lvActualizados is left as it was.
    ''' </summary>
    Private Sub LoadListViews()

        If IsDate(txtFecha_desde.Text) AndAlso IsDate(txtFecha_hasta.Text) Then

            ' The Name of tc.SelectedTab picks the Select Case branch below, so a page whose name
            ' matches no Case fills nothing.
            Dim nombre_tab As String = tc.SelectedTab.Name
            Select Case nombre_tab

                ' GROUP BY on type and number gives one row per distinct document holder found in
                ' the filtered invoices.
                Case "TabPagePorPersona" ' PERSONA
                    lvPersonas.Items.Clear()
                    Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_por_persona.PERSONASDataTable
                    Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        da_CONEXION_SQLSERVER_CP.Open()
                        Dim SQL As String
                        ' Dates are sent as 'yyyyMMdd' literals (an eight-digit year, month, day
                        ' string with zero padding), which SQL Server reads the same regardless of
                        ' its language setting. SQL_WHERE follows an AND, so it must hold a
                        ' complete boolean condition.
                        SQL = "SELECT TIPO_DOCUMENTO, NUMERO_DOCUMENTO " & _
                              "FROM LI_VENTAS_FACTURAS " & _
                              "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                              "FECHA >= '" & Format(CDate(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & _
                              "FECHA <= '" & Format(CDate(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                              SQL_WHERE & " " & _
                              "GROUP BY TIPO_DOCUMENTO, NUMERO_DOCUMENTO"
                        Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                            Dim dt As New DataTable()
                            da.Fill(dt)
                            For Each R As DataRow In dt.Rows
                                Dim nDocumento As LI_TiposDocumentoENUM
                                ' The raw column value is converted implicitly into the enum, so
                                ' the same code can be passed to the description lookup below.
                                nDocumento = R.Item("tipo_documento")
                                Dim cNumeroDocumento As String = R.Item("numero_documento").ToString
                                ' The display name is looked up per row from oLI_TABLA_PERSONAS,
                                ' which costs one lookup per distinct document.
                                Dim cRAZON_SOCIAL As String = oLI_TABLA_PERSONAS.NOMBRE(R.Item("TIPO_DOCUMENTO"), R.Item("NUMERO_DOCUMENTO").ToString)
                                ' Items.Add sets the item text, and the SubItems added after it
                                ' become columns 1 to 4: name, type code, type description and
                                ' document number.
                                With lvPersonas.Items.Add(cRAZON_SOCIAL)
                                    .SubItems.Add(cRAZON_SOCIAL)
                                    .SubItems.Add(nDocumento)
                                    .SubItems.Add(oLI_TIPOS_DOCUMENTO.SELECT_DESCRIPCION(nDocumento))
                                    .SubItems.Add(cNumeroDocumento)
                                    .Checked = True
                                End With
                            Next
                            ' The item text is the name, so sorting by item text orders the list
                            ' alphabetically by name, unless the list view has its own sorter set.
                            lvPersonas.Sort()
                        End Using
                    End Using

                Case "TabPagePorPuntoVenta"

                    Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.PUNTOS_DE_VENTADataTable
                    Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        da_CONEXION_SQLSERVER_CP.Open()
                        Dim SQL As String
                        ' One row per distinct NUMERO1 in the period, already ordered ascending by
                        ' the server, so the list needs no client-side sort.
                        SQL = "SELECT NUMERO1 " & _
                              "FROM LI_VENTAS_FACTURAS " & _
                              "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                              "FECHA >='" & Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & _
                              "FECHA <= '" & Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                              SQL_WHERE & " " & _
                              "GROUP BY NUMERO1 " & _
                              "ORDER BY NUMERO1"
                        Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                            da.Fill(ds)
                        End Using
                        lvPuntosDeVenta.Items.Clear()
                        For Each R As DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.PUNTOS_DE_VENTARow In ds.Rows
                            ' Column 0 is left blank and the number goes into SubItems(1).
                            ' ImprimirPuntoVenta reads SubItems(1) back to filter by point of
                            ' sale.
                            With lvPuntosDeVenta.Items.Add("")
                                ' The "00000" mask zero-pads the display, e.g. 7 becomes "00007".
                                ' SQL Server still reads it as the number 7 when it is put back
                                ' into the NUMERO1 condition.
                                .SubItems.Add(Format(R.NUMERO1, "00000"))
                                .Checked = True
                            End With
                        Next
                    End Using

                Case "TabPagePorCondicionIVA"

                    Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.TIPOS_CONDICION_IVA_CLIENTEDataTable
                    Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        da_CONEXION_SQLSERVER_CP.Open()
                        Dim SQL As String
                        ' LEFT JOIN keeps VAT conditions that have no row in
                        ' LI_TIPOS_CONDICION_IVA, so every condition present in the invoices
                        ' appears in the list. Such rows carry a null DESCRIPCION.
                        SQL = "SELECT LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA AS TIPO, LI_TIPOS_CONDICION_IVA.DESCRIPCION AS DESCRIPCION " & _
                              "FROM LI_VENTAS_FACTURAS " & _
                              "LEFT JOIN LI_TIPOS_CONDICION_IVA ON LI_TIPOS_CONDICION_IVA.TIPO = LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA " & _
                              "WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                              "LI_VENTAS_FACTURAS.FECHA >= '" & Format(CDate(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & _
                              "LI_VENTAS_FACTURAS.FECHA <= '" & Format(CDate(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                              SQL_WHERE & " " & _
                              "GROUP BY LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA, LI_TIPOS_CONDICION_IVA.DESCRIPCION " & _
                              "ORDER BY LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA"
                        Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                            da.Fill(ds)
                        End Using
                    End Using
                    ' The list is cleared only after the connection is closed, so it is not left
                    ' empty while the query is still running.
                    lvCondicionIVA.Items.Clear()
                    For Each R As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.TIPOS_CONDICION_IVA_CLIENTERow In ds.Rows
                        With lvCondicionIVA.Items.Add("")
                            .SubItems.Add(R.TIPO.ToString)
                            .SubItems.Add(R.DESCRIPCION)
                            .Checked = True
                        End With
                    Next

                Case "TabPagePorCondicionVenta"

                    Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.LI_TIPOS_CONDICION_VENTADataTable
                    Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        da_CONEXION_SQLSERVER_CP.Open()
                        Dim SQL As String
                        ' Same pattern as the VAT case: distinct CONDICION_VENTA codes with an
                        ' optional description from LI_TIPOS_CONDICION_VENTA, ordered by code.
                        SQL = "SELECT LI_VENTAS_FACTURAS.CONDICION_VENTA AS TIPO, LI_TIPOS_CONDICION_VENTA.DESCRIPCION AS DESCRIPCION " & _
                              "FROM LI_VENTAS_FACTURAS " & _
                              "LEFT JOIN LI_TIPOS_CONDICION_VENTA ON LI_TIPOS_CONDICION_VENTA.TIPO = LI_VENTAS_FACTURAS.CONDICION_VENTA " & _
                              "WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                              "LI_VENTAS_FACTURAS.FECHA >= '" & Format(CDate(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & _
                              "LI_VENTAS_FACTURAS.FECHA <= '" & Format(CDate(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                              SQL_WHERE & " " & _
                              "GROUP BY LI_VENTAS_FACTURAS.CONDICION_VENTA, LI_TIPOS_CONDICION_VENTA.DESCRIPCION " & _
                              "ORDER BY LI_VENTAS_FACTURAS.CONDICION_VENTA"
                        Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                            da.Fill(ds)
                        End Using
                    End Using
                    lvCondicionVenta.Items.Clear()
                    For Each R As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.LI_TIPOS_CONDICION_VENTARow In ds.Rows
                        With lvCondicionVenta.Items.Add("")
                            .SubItems.Add(R.TIPO.ToString)
                            .SubItems.Add(R.DESCRIPCION)
                            .Checked = True
                        End With
                    Next

                Case "TabPagePorMes"

                    Dim ds As New DataSetLI_Listados_movimientos_ventas_facturas_por_mes.PERIODOSDataTable
                    Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        da_CONEXION_SQLSERVER_CP.Open()
                        Dim SQL As String
                        ' Builds two keys from FECHA. PERIODO is "MM/yyyy" for display, and the
                        ' unnamed second column is "yyyy/MM" for ordering. STR pads numbers with
                        ' leading spaces and LTRIM removes them. RIGHT('00' + '3', 2) turns month
                        ' 3 into "03", so the "yyyy/MM" text sorts in calendar order, whereas
                        ' "MM/yyyy" would group the same month across years.
                        SQL = "SELECT " & vbCrLf & _
                                    "RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2) + '/' + LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA))) AS PERIODO," & vbCrLf & _
                                    "LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2) " & vbCrLf & _
                                    "FROM LI_VENTAS_FACTURAS " & vbCrLf & _
                                    "WHERE " & vbCrLf & _
                                    "LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & vbCrLf & _
                                    "LI_VENTAS_FACTURAS.FECHA >= '" & Format(CDate(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & vbCrLf & _
                                    "LI_VENTAS_FACTURAS.FECHA <= '" & Format(CDate(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                                    SQL_WHERE & " " & vbCrLf & _
                                    "GROUP BY " & vbCrLf & _
                                    "RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2) + '/' + LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA)))," & vbCrLf & _
                                    "LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2) " & vbCrLf & _
                                    "ORDER BY " & vbCrLf & _
                                    "LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2)"
                        Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                            da.Fill(ds)
                        End Using
                    End Using
                    lvPorMes.Items.Clear()
                    ' Only PERIODO is shown. The sort column just fixes the order in which the
                    ' rows arrive.
                    For Each R As DataRow In ds.Rows
                        With lvPorMes.Items.Add("")
                            .SubItems.Add(R.Item("PERIODO").ToString)
                            .Checked = True
                        End With
                    Next


                ' Select Case accepts non-constant expressions, so this Case compares against the
                ' page's Name at run time rather than against a literal.
                Case TabPagePorJurisdiccion.Name
                    Dim dt As New DataTable
                    Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        da_CONEXION_SQLSERVER_CP.Open()
                        Dim SQL As String
                        ' Invoices whose CODIGO_PROVINCIA has no match in LI_TIPOS_PROVINCIA get
                        ' code 0 and the "FALTA JURISDICCION" text. Grouping is on the joined
                        ' columns, so all unmatched codes collapse into that single row.
                        SQL = "SELECT " & vbCrLf & _
                                  "ISNULL(LI_TIPOS_PROVINCIA.CODIGO, 0) AS CODIGO, " & vbCrLf & _
                                  "ISNULL(LI_TIPOS_PROVINCIA.NOMBRE, '### FALTA JURISDICCION ###') AS NOMBRE" & vbCrLf & _
                                  "FROM LI_VENTAS_FACTURAS " & vbCrLf & _
                                  "LEFT JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_VENTAS_FACTURAS.CODIGO_PROVINCIA " & vbCrLf & _
                                  "WHERE " & vbCrLf & _
                                  "LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & vbCrLf & _
                                  "LI_VENTAS_FACTURAS.FECHA >= '" & Format(CDate(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & vbCrLf & _
                                  "LI_VENTAS_FACTURAS.FECHA <= '" & Format(CDate(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                                  SQL_WHERE & " " & vbCrLf & _
                                  "GROUP BY " & vbCrLf & _
                                  "LI_TIPOS_PROVINCIA.CODIGO, " & vbCrLf & _
                                  "LI_TIPOS_PROVINCIA.NOMBRE " & vbCrLf & _
                                  "ORDER BY LI_TIPOS_PROVINCIA.CODIGO"
                        Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                            da.Fill(dt)
                        End Using
                    End Using
                    LvPorJurisdiccion.Items.Clear()
                    For Each R As DataRow In dt.Rows
                        With LvPorJurisdiccion.Items.Add("")
                            .SubItems.Add(R.Item("CODIGO").ToString)
                            .SubItems.Add(R.Item("NOMBRE").ToString)
                            .Checked = True
                        End With
                    Next

                Case TabPagePorProvincia.Name
                    Dim dt As New DataTable
                    Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        da_CONEXION_SQLSERVER_CP.Open()
                        Dim SQL As String
                        ' The source here is the query returned by CONSULTA_SQL, wrapped as a
                        ' derived table aliased LI_VENTAS_FACTURAS so that SQL_WHERE can name its
                        ' columns the same way as in the other cases. The CUIT and date conditions
                        ' are not written here. Only SQL_WHERE is added on top of what
                        ' CONSULTA_SQL returns.
                        SQL = vbCrLf & _
                              "SELECT " & vbCrLf & _
                              "ISNULL(CODIGO_PROVINCIA_CLIENTE, 0) AS CODIGO, " & vbCrLf & _
                              "ISNULL(NOMBRE_PROVINCIA_CLIENTE, '### FALTA JURISDICCION ###') AS NOMBRE" & vbCrLf & _
                              "FROM (" & CONSULTA_SQL() & ") AS LI_VENTAS_FACTURAS " & vbCrLf & _
                              "WHERE " & SQL_WHERE & " " & vbCrLf & _
                              "GROUP BY " & vbCrLf & _
                              "CODIGO_PROVINCIA_CLIENTE, " & vbCrLf & _
                              "NOMBRE_PROVINCIA_CLIENTE" & vbCrLf & _
                              "ORDER BY CODIGO_PROVINCIA_CLIENTE" & vbCrLf & _
                              ""
                        Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                            da.Fill(dt)
                        End Using
                    End Using
                    lvPorProvincia.Items.Clear()
                    For Each R As DataRow In dt.Rows
                        With lvPorProvincia.Items.Add("")
                            .SubItems.Add(R.Item("CODIGO").ToString)
                            .SubItems.Add(R.Item("NOMBRE").ToString)
                            .Checked = True
                        End With
                    Next

            End Select

            ' Set once any branch has run, and also when the page name matched no Case, as long as
            ' both dates were valid.
            lvActualizados = True

        End If

    End Sub

    ''' <summary>
    ''' Prints the general listing. The data table only holds the REGISTRO_CUIT and REGISTRO keys of
    ''' the matching invoices, ordered by date and then record. Any failure, including a date box
    ''' that does not parse, is caught and shown to the user instead of being thrown to the caller.
    ''' </summary>
    Private Sub Imprimir()

        Dim crReportDocument As New crLI_Listados_movimientos_ventas_facturas
        Try

            Dim myDataSet As New DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas
            Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                da_CONEXION_SQLSERVER_CP.Open()
                Dim SQL As String = _
                    "SELECT REGISTRO_CUIT, REGISTRO " & _
                    "FROM LI_VENTAS_FACTURAS " & _
                    "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                          "FECHA >= '" & Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & _
                          "FECHA <= '" & Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                          SQL_WHERE & " " & _
                          "ORDER BY FECHA, REGISTRO"
                ' Fill writes directly into the typed REGISTROS_VENTAS_FACTURAS table, whose
                ' columns must match the two selected fields.
                Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                    da.Fill(myDataSet.REGISTROS_VENTAS_FACTURAS)
                End Using
            End Using
            ' The connection and logon are set on the first data source connection of the report
            ' before VerifyDatabase checks the report against its sources.
            crReportDocument.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            crReportDocument.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            ' Binds the report table of the same name to the rows filled above, so the report only
            ' covers invoices that passed the current filters.
            crReportDocument.Database.Tables("REGISTROS_VENTAS_FACTURAS").SetDataSource(myDataSet.REGISTROS_VENTAS_FACTURAS)
            crReportDocument.VerifyDatabase()
            ' The date parameters are parsed again from the text boxes, so they show the same
            ' range that was used in the query.
            crReportDocument.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
            crReportDocument.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
            crReportDocument.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
            crReportDocument.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
            ' frmReportesViewer is used through its default form instance. ShowDialog blocks until
            ' the viewer is closed.
            frmReportesViewer.crv.ReportSource = crReportDocument
            frmReportesViewer.Text = Me.Text
            frmReportesViewer.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Prints a detailed report and a summary report limited to the checked points of sale, both
    ''' built from one shared data table.
    ''' </summary>
    Private Sub ImprimirPuntoVenta()
        ' With nothing checked the query would match no point of sale, so the user is warned and
        ' no report is built.
        If lvPuntosDeVenta.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el o los puntos de venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.Cursor = Cursors.WaitCursor

            Dim crReportDocumentPVDetallado As New crLI_Listados_movimientos_ventas_facturas_por_punto_venta_detallado
            Dim crReportDocumentPVResumido As New crLI_Listados_movimientos_ventas_facturas_por_punto_venta_resumido

            Dim myDataSet As New DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas
            Using da_CONEXION_SQLSERVER_CP As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                da_CONEXION_SQLSERVER_CP.Open()
                ' Runs one query per checked item. Each Fill adds its rows to the same table, so
                ' the table holds the points of sale in the order they are checked, each ordered
                ' by date and record.
                For Each itm As ListViewItem In lvPuntosDeVenta.CheckedItems
                    Dim SQL As String = _
                        "SELECT REGISTRO_CUIT, REGISTRO " & _
                        "FROM LI_VENTAS_FACTURAS " & _
                        "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                              "FECHA >= '" & Format(DateTime.Parse(txtFecha_desde.Text), "yyyyMMdd") & "' AND " & _
                              "FECHA <= '" & Format(DateTime.Parse(txtFecha_hasta.Text), "yyyyMMdd") & "' AND " & _
                              "NUMERO1 = " & itm.SubItems(1).Text & " AND " & _
                              SQL_WHERE & " " & _
                        "ORDER BY FECHA, REGISTRO"
                    Using da As New SqlDataAdapter(SQL, da_CONEXION_SQLSERVER_CP)
                        da.Fill(myDataSet.REGISTROS_VENTAS_FACTURAS)
                    End Using
                Next
            End Using

            Try
                ' DETALLADO
                crReportDocumentPVDetallado.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                crReportDocumentPVDetallado.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                ' Both documents bind to the same filled table, so the detailed and summary
                ' reports always cover exactly the same invoices.
                crReportDocumentPVDetallado.Database.Tables("REGISTROS_VENTAS_FACTURAS").SetDataSource(myDataSet.REGISTROS_VENTAS_FACTURAS)
                crReportDocumentPVDetallado.VerifyDatabase()
                crReportDocumentPVDetallado.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
                crReportDocumentPVDetallado.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
                crReportDocumentPVDetallado.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
                crReportDocumentPVDetallado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

                ' RESUMEN
                crReportDocumentPVResumido.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                crReportDocumentPVResumido.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                crReportDocumentPVResumido.Database.Tables("REGISTROS_VENTAS_FACTURAS").SetDataSource(myDataSet.REGISTROS_VENTAS_FACTURAS)
                crReportDocumentPVResumido.VerifyDatabase()
                crReportDocumentPVResumido.SetParameterValue("FECHA_DESDE", DateTime.Parse(txtFecha_desde.Text))
                crReportDocumentPVResumido.SetParameterValue("FECHA_HASTA", DateTime.Parse(txtFecha_hasta.Text))
                crReportDocumentPVResumido.SetParameterValue("TITULO", TituloFiltroToolStripStatusLabel.Text)
                crReportDocumentPVResumido.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

                ' visor
                frmReportesViewerConResumen.crv1.ReportSource = crReportDocumentPVDetallado
                frmReportesViewerConResumen.crv2.ReportSource = crReportDocumentPVResumido
                frmReportesViewerConResumen.Text = Me.Text
                ' Show is non-modal, unlike ShowDialog in Imprimir, so this method goes on at once
                ' and restores the cursor while the viewer stays open.
                frmReportesViewerConResumen.Show()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Me.Cursor = Cursors.Default
        End If

    End Sub

End Class
