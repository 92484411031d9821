' Builds sales-invoice listings, either as Crystal Reports or as an Excel workbook, filtered by
' the entries the user checks in the form's list views. The print routines run one parameterized
' query per checked entry on a single open connection. They append all rows into one typed dataset
' table and bind that table to a detailed and a summary report, which are shown together in one
' viewer form. The Excel handler validates both dates and dispatches by selected tab index. The
' point-of-sale export writes one worksheet per checked entry through oExportarExcel, saves the
' workbook and opens it. The date boxes reload the lists when they lose focus, and the toolbar
' buttons check or uncheck every entry on the active tab's list.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex
Partial Public Class frmLI_Listados_movimientos_ventas_facturas
    Inherits System.Windows.Forms.Form

#Region "Imprimir"
    ''' <summary>
    ''' Groups by sale condition: each checked item's second subitem text is the condition value
    ''' matched in the query, and at least one item must be checked.
    ''' </summary>
    Private Sub ImprimirPorCondicionVenta()
        If Me.lvCondicionVenta.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los grupos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' The wait cursor is set after the empty-selection check, so the early exit leaves the
        ' cursor unchanged; query errors are outside the Try below and are not shown in its
        ' message box.
        Me.Cursor = Cursors.WaitCursor

        ' The reports and dataset are created fresh on each call, so rows from an earlier print
        ' never carry over.
        Dim crLI_Listados_movimientos_ventas_facturas_por_condicion_venta_detallado As New crLI_Listados_movimientos_ventas_facturas_por_condicion_venta_detallado
        Dim crLI_Listados_movimientos_ventas_facturas_por_condicion_venta_resumido As New crLI_Listados_movimientos_ventas_facturas_por_condicion_venta_resumido
        Dim DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas As New DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas

        ' The connection is opened once and kept open for every adapter in the loop; Fill leaves
        ' an already open connection open.
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            For Each lvItem As ListViewItem In Me.lvCondicionVenta.CheckedItems
                Dim SQL As String
                ' Dates become yyyyMMdd strings, which SQL Server reads the same under any
                ' language setting, and both bounds are inclusive; SQL_WHERE is spliced in after
                ' AND, so it must be a complete boolean expression.
                SQL = "SELECT REGISTRO_CUIT, REGISTRO FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND FECHA >= '" & Format(Date.Parse(Me.txtFecha_desde.Text), "yyyyMMdd") & "' AND FECHA <= '" & Format(Date.Parse(Me.txtFecha_hasta.Text), "yyyyMMdd") & "' AND LI_VENTAS_FACTURAS.CONDICION_VENTA = @CONDICION_VENTA AND " & SQL_WHERE & " ORDER BY FECHA, REGISTRO"
                Using oAdapter As New SqlDataAdapter(SQL, oConn)
                    ' AddWithValue types the parameter from the string text of the subitem.
                    oAdapter.SelectCommand.Parameters.AddWithValue("@CONDICION_VENTA", lvItem.SubItems(1).Text)
                    ' Each Fill appends to the same table, so ORDER BY sorts rows only within one
                    ' checked item's batch; items A and B give A's rows followed by B's.
                    oAdapter.Fill(DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas.REGISTROS_VENTAS_FACTURAS)
                End Using
            Next
        End Using

        Try
            'ENCABEZADO Y GRILLAS DEL DETALLE
            With crLI_Listados_movimientos_ventas_facturas_por_condicion_venta_detallado
                ' The report's stored connection is pointed at the configured server before the
                ' in-memory table replaces its data source.
                .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                .Database.Tables("REGISTROS_VENTAS_FACTURAS").SetDataSource(DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas.REGISTROS_VENTAS_FACTURAS)
                ' Checks that the bound table still matches the fields the report layout expects.
                .VerifyDatabase()
                ' Parameter names must match the report's parameter fields exactly; the date text
                ' is parsed again here.
                .SetParameterValue("FECHA_DESDE", Date.Parse(Me.txtFecha_desde.Text))
                .SetParameterValue("FECHA_HASTA", Date.Parse(Me.txtFecha_hasta.Text))
                ' The title comes from the status label, which carries the current filter
                ' description.
                .SetParameterValue("TITULO", Me.TituloFiltroToolStripStatusLabel.Text)
                .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
            End With

            'RESUMEN
            With crLI_Listados_movimientos_ventas_facturas_por_condicion_venta_resumido
                .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
                .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
                .Database.Tables("REGISTROS_VENTAS_FACTURAS").SetDataSource(DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas.REGISTROS_VENTAS_FACTURAS)
                .VerifyDatabase()
                .SetParameterValue("FECHA_DESDE", Date.Parse(Me.txtFecha_desde.Text))
                .SetParameterValue("FECHA_HASTA", Date.Parse(Me.txtFecha_hasta.Text))
                .SetParameterValue("TITULO", Me.TituloFiltroToolStripStatusLabel.Text)
                .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
            End With

            ' Both reports read the same filled table: crv1 gets the detail and crv2 the summary;
            ' the viewer is referenced through its default instance, so a later print reuses the
            ' same window.
            frmReportesViewerConResumen.crv1.ReportSource = crLI_Listados_movimientos_ventas_facturas_por_condicion_venta_detallado
            frmReportesViewerConResumen.crv2.ReportSource = crLI_Listados_movimientos_ventas_facturas_por_condicion_venta_resumido
            frmReportesViewerConResumen.Text = Me.Text
            frmReportesViewerConResumen.Show()

        Catch ex As Exception
            ' Only failures in report binding or display reach this message box.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Restored only on the normal path after the Try, including when a report error was shown.
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same flow as the sale-condition print, but each checked item's second subitem is a month
    ''' label compared against a text built from each invoice date.
    ''' </summary>
    Private Sub ImprimirPorMes()
        If Me.lvPorMes.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el/los meses.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

        Dim crLI_Listados_movimientos_ventas_facturas_por_mes_detallado As New crLI_Listados_movimientos_ventas_facturas_por_mes_detallado
        Dim crLI_Listados_movimientos_ventas_facturas_por_mes_resumido As New crLI_Listados_movimientos_ventas_facturas_por_mes_resumido
        Dim DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas As New DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas

        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            For Each lvItem As ListViewItem In Me.lvPorMes.CheckedItems
                Dim SQL As String
                ' The month text is built as two-digit month, slash, year: STR(3) gives a
                ' space-padded '3', LTRIM gives '3', '00'+'3' is '003', and RIGHT 2 gives '03', so
                ' the label must read like '03/YYYY'; the date range still applies, so a checked
                ' month outside it returns no rows.
                SQL = "SELECT REGISTRO_CUIT, REGISTRO FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND FECHA >= '" & Format(Date.Parse(Me.txtFecha_desde.Text), "yyyyMMdd") & "' AND FECHA <= '" & Format(Date.Parse(Me.txtFecha_hasta.Text), "yyyyMMdd") & "' AND RIGHT('00' + LTRIM(STR(MONTH(LI_VENTAS_FACTURAS.FECHA))), 2) + '/' + LTRIM(STR(YEAR(LI_VENTAS_FACTURAS.FECHA))) = @MES AND " & SQL_WHERE & " ORDER BY FECHA, REGISTRO"
                Using oAdapter As New SqlDataAdapter(SQL, oConn)
                    oAdapter.SelectCommand.Parameters.AddWithValue("@MES", lvItem.SubItems(1).Text)
                    oAdapter.Fill(DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas.REGISTROS_VENTAS_FACTURAS)
                End Using
            Next
        End Using


        'ENCABEZADO Y GRILLAS DEL DETALLE
        Try
        ' Binding order matches the other print routine: connection, logon, data source,
        ' verification, then parameters.
        With crLI_Listados_movimientos_ventas_facturas_por_mes_detallado
            .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            .Database.Tables("REGISTROS_VENTAS_FACTURAS").SetDataSource(DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas.REGISTROS_VENTAS_FACTURAS)
            .VerifyDatabase()
            .SetParameterValue("FECHA_DESDE", Date.Parse(Me.txtFecha_desde.Text))
            .SetParameterValue("FECHA_HASTA", Date.Parse(Me.txtFecha_hasta.Text))
            .SetParameterValue("TITULO", Me.TituloFiltroToolStripStatusLabel.Text)
            .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        End With

        'RESUMEN
        With crLI_Listados_movimientos_ventas_facturas_por_mes_resumido
            .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            .Database.Tables("REGISTROS_VENTAS_FACTURAS").SetDataSource(DataSetLI_Listados_movimientos_ventas_facturas_registros_facturas.REGISTROS_VENTAS_FACTURAS)
            .VerifyDatabase()
            .SetParameterValue("FECHA_DESDE", Date.Parse(Me.txtFecha_desde.Text))
            .SetParameterValue("FECHA_HASTA", Date.Parse(Me.txtFecha_hasta.Text))
            .SetParameterValue("TITULO", Me.TituloFiltroToolStripStatusLabel.Text)
            .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        End With

        ' The report sources are set before Show, so the viewer opens with both reports already
        ' assigned.
        frmReportesViewerConResumen.crv1.ReportSource = crLI_Listados_movimientos_ventas_facturas_por_mes_detallado
        frmReportesViewerConResumen.crv2.ReportSource = crLI_Listados_movimientos_ventas_facturas_por_mes_resumido
        frmReportesViewerConResumen.Text = Me.Text
        frmReportesViewerConResumen.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default

    End Sub
#End Region

    ''' <summary>
    ''' The point-of-sale list is cleared whenever lvActualizados is False, even if a date does not
    ''' parse; it is refilled only when both texts parse, and d is just a throwaway parse target.
    ''' </summary>
    Private Sub txtFecha_desde_LostFocus(sender As Object, e As EventArgs) Handles txtFecha_desde.LostFocus
        If Not lvActualizados Then
            Me.lvPuntosDeVenta.Items.Clear()
            Dim d As Date
            If Date.TryParse(Me.txtFecha_desde.Text, d) AndAlso Date.TryParse(Me.txtFecha_hasta.Text, d) Then
                LoadListViews()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the start-date handler, this one does not clear the point-of-sale list first.
    ''' </summary>
    Private Sub txtFecha_hasta_LostFocus(sender As Object, e As EventArgs) Handles txtFecha_hasta.LostFocus
        Dim d As Date
        If Not lvActualizados Then
            If Date.TryParse(Me.txtFecha_desde.Text, d) AndAlso Date.TryParse(Me.txtFecha_hasta.Text, d) Then
                LoadListViews()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Picks the list by tab Name; a tab whose name has no case here leaves every list unchanged.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case tc.SelectedTab.Name
            Case "TabPagePorPersona"
                For Each lvItem As ListViewItem In Me.lvPersonas.Items
                    lvItem.Checked = True
                Next
            Case "TabPagePorPuntoVenta"
                For Each lvItem As ListViewItem In Me.lvPuntosDeVenta.Items
                    lvItem.Checked = True
                Next
            Case "TabPagePorCondicionIVA"
                For Each lvItem As ListViewItem In Me.lvCondicionIVA.Items
                    lvItem.Checked = True
                Next
            Case "TabPagePorCondicionVenta"
                For Each lvItem As ListViewItem In Me.lvCondicionVenta.Items
                    lvItem.Checked = True
                Next
            Case "TabPagePorMes"
                For Each lvItem As ListViewItem In Me.lvPorMes.Items
                    lvItem.Checked = True
                Next
            Case "TabPagePorProvincia"
                For Each lvItem As ListViewItem In Me.lvPorProvincia.Items
                    lvItem.Checked = True
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Mirror of the select-all handler, with the same tab-name mapping.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Select Case tc.SelectedTab.Name
            Case "TabPagePorPersona"
                For Each lvItem As ListViewItem In Me.lvPersonas.Items
                    lvItem.Checked = False
                Next
            Case "TabPagePorPuntoVenta"
                For Each lvItem As ListViewItem In Me.lvPuntosDeVenta.Items
                    lvItem.Checked = False
                Next
            Case "TabPagePorCondicionIVA"
                For Each lvItem As ListViewItem In Me.lvCondicionIVA.Items
                    lvItem.Checked = False
                Next
            Case "TabPagePorCondicionVenta"
                For Each lvItem As ListViewItem In Me.lvCondicionVenta.Items
                    lvItem.Checked = False
                Next
            Case "TabPagePorMes"
                For Each lvItem As ListViewItem In Me.lvPorMes.Items
                    lvItem.Checked = False
                Next
            Case "TabPagePorProvincia"
                For Each lvItem As ListViewItem In Me.lvPorProvincia.Items
                    lvItem.Checked = False
                Next
        End Select
    End Sub
#Region "Excel"
    ''' <summary>
    ''' Both dates must pass IsDate before any export; the failing box gets focus so the user can
    ''' correct it.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click
        If Not IsDate(txtFecha_desde.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtFecha_desde.Focus()
            Exit Sub
        End If
        If Not IsDate(txtFecha_hasta.Text) Then
            MessageBox.Show("Fecha incorrecta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtFecha_hasta.Focus()
            Exit Sub
        End If


        ' Dispatch uses the tab position, not the name, so reordering tab pages changes which
        ' export runs; an index above 6 does nothing.
        Select Case Me.tc.SelectedIndex
            Case 0
                Excel_no_agrupado()
            Case 1
                Excel_por_cliente()
            Case 2
                Excel_por_punto_venta()
            Case 3
                Excel_por_condicion_iva()
            Case 4
                Excel_por_condicion_venta()
            Case 5
                Excel_por_mes()
            Case 6
                Excel_por_provincia()
        End Select
    End Sub
    ''' <summary>
    ''' Exports one worksheet per checked point of sale; the second subitem text is the
    ''' point-of-sale number used as NUMERO1.
    ''' </summary>
    Private Sub Excel_por_punto_venta()
        If Me.lvPuntosDeVenta.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los puntos de venta.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim se_grabo As Boolean = True

        Dim Ruta As String = ""
        ' Suggested file name only; the dialog's chosen path replaces it.
        Ruta = "FACTURACION POR PUNTO DE VENTA"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = Ruta
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Any dialog result other than Cancel proceeds with the export.
        If SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            Ruta = SaveDlg.FileName

            Me.ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim oExcel As New Microsoft.Office.Interop.Excel.Application
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbook = oExcel.Workbooks.Add
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

            ' Suppresses Excel prompts, including the overwrite confirmation when SaveAs targets
            ' an existing file.
            oExcel.DisplayAlerts = False

            For no_Row As Integer = 0 To Me.lvPuntosDeVenta.CheckedItems.Count - 1
                Dim lvItem As ListViewItem
                lvItem = lvPuntosDeVenta.CheckedItems.Item(no_Row)
                ' Interop collections are 1-based: with one default sheet and three checked items,
                ' row 0 reuses sheet 1, and rows 1 and 2 add a sheet after Worksheets(no_Row), the
                ' current last one; sheets are named "1", "2", "3", and extra default sheets stay
                ' in the book.
                If oBooks.Worksheets.Count >= no_Row + 1 Then
                    oSheet = oBooks.Worksheets(no_Row + 1)
                Else
                    oSheet = oBooks.Worksheets.Add(, oBooks.Worksheets(no_Row))
                End If
                oSheet.Name = (no_Row + 1).ToString

                Dim tabla As New DataTable
                ' Each item gets its own connection; the adapter opens and closes it around Fill.
                Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    ' oLI_VENTAS_FACTURAS.SQL must end before any WHERE clause, since one is
                    ' appended here; this query does not include SQL_WHERE, unlike the print
                    ' routines.
                    Using oAdapter As New SqlClient.SqlDataAdapter(oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LI_VENTAS_FACTURAS.NUMERO1 = @NUMERO1 AND LI_VENTAS_FACTURAS.FECHA >= '" & Format(Date.Parse(Me.txtFecha_desde.Text), "yyyyMMdd") & "' AND LI_VENTAS_FACTURAS.FECHA <= '" & Format(Date.Parse(Me.txtFecha_hasta.Text), "yyyyMMdd") & "' ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO", oConn)
                        oAdapter.SelectCommand.Parameters.AddWithValue("@NUMERO1", lvItem.SubItems(1).Text)
                        oAdapter.Fill(tabla)
                    End Using
                End Using
                ' Writes the title, the point-of-sale subtitle, the date range and the queried
                ' rows into this item's sheet.
                oExportarExcel.Imprimir(oSheet, "LISTADO DE COMPROBANTES DE VENTA POR PUNTO DE VENTA", "PUNTO DE VENTA: " & lvItem.SubItems(1).Text, "DESDE: " & txtFecha_desde.Text & " - HASTA: " & txtFecha_hasta.Text, tabla)

            Next

            ' The cursor is reset before saving, so save errors appear with the normal cursor.
            Me.Cursor = Cursors.Default

            Try
                oBooks.SaveAs(Ruta)

                ' se_grabo decides whether the file is opened afterwards.
                se_grabo = True
            Catch ex As Exception
                se_grabo = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Close and Quit run whether or not the save succeeded; clearing oExcel only drops
            ' this reference.
            oBooks.Close()
            oExcel.Quit()
            oExcel = Nothing

            If se_grabo Then
                ' Opens the saved workbook with the application associated with the file type.
                Process.Start(Ruta)
            End If
            ' The status label is cleared only on this branch; a cancelled dialog never set it.
            Me.ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub
#End Region

End Class
