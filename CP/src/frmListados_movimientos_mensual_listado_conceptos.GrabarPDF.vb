' Builds the monthly concept listings in Crystal Reports from this form's period, code and checked
' list-view filters, then either exports them to a PDF file or shows them in the shared report
' viewer. Every routine follows the same order: build an optional record-selection fragment from
' the checked items, create the report, point its first data source at the SQL Server settings
' held in Module1, fill the company and listing parameters, append the fragment to the report's
' own selection formula, then export or display. Company details come from oTABLA_CUIT keyed by
' the module-level REGISTRO_CUIT. The PDF routines take the target file path from their caller,
' while the print routines stop with a message when nothing is checked.
Imports GalteMex
Imports GalteMex.Module1
Imports CrystalDecisions.Shared

Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the listing grouped by situation to PathPDF, restricted to the situation codes
    ''' checked in lvSituacion.
    ''' </summary>
    Private Sub Grabar_PDF_Situacion(ByVal PathPDF As String)
        ' The wait cursor is restored only after the export has finished, at the end of the
        ' routine.
        Me.Cursor = Cursors.WaitCursor

        ' Stays empty when every item is checked, so the report then runs with its stored formula
        ' and no extra filter.
        Dim recordSelection As String = ""
        Dim listado_situaciones As String = ""
        Dim DestOptions As DiskFileDestinationOptions
        Dim FormatOpt As PdfRtfWordFormatOptions

        ' A filter is built only when a subset is checked, because checking every item means the
        ' same as no restriction.
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            recordSelection = " AND ("

            listado_situaciones = "SITUACION DE REVISTA : "

            For Each Item As ListViewItem In lvSituacion.CheckedItems
                ' Column 1 holds the code, which is concatenated without quotes and so is read by
                ' the formula as a numeric literal. For example, checked codes 2 and 5 give " AND
                ' ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = 2 OR
                ' {SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = 5 OR ".
                recordSelection = recordSelection & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & Item.SubItems(1).Text & " OR "
                listado_situaciones = listado_situaciones & Item.SubItems(1).Text & ", "
            Next

            ' Cuts the trailing " OR " (four characters) and closes the parenthesis. The example
            ' above then ends in "= 5)".
            recordSelection = Microsoft.VisualBasic.Left(recordSelection, recordSelection.Length - 4) & ")"
            ' Drops the final ", ", giving text such as "SITUACION DE REVISTA : 2, 5".
            listado_situaciones = Microsoft.VisualBasic.Left(listado_situaciones, listado_situaciones.Length - 2)
        End If

        ' The report class chosen here decides the grouping of the output. The filter string is
        ' built independently of it.
        Dim report As New crListado_mensual_conceptos_situacion_revista
        ' Overrides the design-time server and database of data source 0 with the module settings.
        ' The False argument turns off integrated security, so the SQL login supplied on the next
        ' line is used.
        report.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, False)
        report.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        ' Refresh discards saved data and VerifyDatabase checks the report's tables against the
        ' new connection. Both run before any parameter is set, because a refresh clears parameter
        ' values.
        report.Refresh()
        report.VerifyDatabase()

        'insertar parametros CONFIGURACION EMPRESA
        report.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ' Each company field is a separate lookup by the same REGISTRO_CUIT.
        report.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        report.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        report.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        'insertar parametros de LISTADO
        report.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
        ' Year and month are both derived from txtPeriodo by Module1 helpers. The expected period
        ' format is whatever those helpers accept.
        report.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("CODIGO", txtCodigo.Text)
        ' This listing always asks the report to print the grand total.
        report.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        report.SetParameterValue("NOMBRE_SOFTWARE", System.Windows.Forms.Application.ProductName)

        ' The fragment starts with " AND", so it needs the report to already carry a selection
        ' formula to join onto.
        report.RecordSelectionFormula = report.RecordSelectionFormula & recordSelection

        'tipo;ruta de archivo donde se guarda
        DestOptions = New DiskFileDestinationOptions
        ' Default format options export the whole report, with no page range.
        FormatOpt = New PdfRtfWordFormatOptions
        ' The caller decides the file name. Nothing here checks the folder or an existing file.
        DestOptions.DiskFileName = PathPDF

        With report.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = DestOptions
            .FormatOptions = FormatOpt
        End With

        ' The export runs the query and writes the file. The report is disposed straight
        ' afterwards because nothing else holds it.
        report.Export()
        report.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same steps as the situation export, but it filters on CODIGO_CATEGORIA from the items
    ''' checked in lvCategorias and uses the category-grouped report.
    ''' </summary>
    Private Sub Grabar_PDF_Categoria(ByVal PathPDF As String)
        Me.Cursor = Cursors.WaitCursor

        Dim recordSelection As String = ""
        Dim listado_situaciones As String = ""
        Dim DestOptions As DiskFileDestinationOptions
        Dim FormatOpt As PdfRtfWordFormatOptions

        ' As before, a partial selection adds an OR-chain such as " AND
        ' ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 3)" for a single checked code 3.
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            recordSelection = " AND ("

            listado_situaciones = "CATEGORIAS : "

            For Each Item As ListViewItem In lvCategorias.CheckedItems
                recordSelection = recordSelection & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & Item.SubItems(1).Text & " OR "
                listado_situaciones = listado_situaciones & Item.SubItems(1).Text & ", "
            Next

            recordSelection = Microsoft.VisualBasic.Left(recordSelection, recordSelection.Length - 4) & ")"
            listado_situaciones = Microsoft.VisualBasic.Left(listado_situaciones, listado_situaciones.Length - 2)
        End If

        ' Grouped by category, with the same connection, parameters and export settings as the
        ' other PDF routines.
        Dim report As New crListado_mensual_conceptos_categoria
        report.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, False)
        report.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        report.Refresh()
        report.VerifyDatabase()

        'insertar parametros CONFIGURACION EMPRESA
        report.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        report.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        report.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        report.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        'insertar parametros de LISTADO
        report.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("CODIGO", txtCodigo.Text)
        report.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        report.SetParameterValue("NOMBRE_SOFTWARE", System.Windows.Forms.Application.ProductName)

        report.RecordSelectionFormula = report.RecordSelectionFormula & recordSelection

        'tipo;ruta de archivo donde se guarda
        DestOptions = New DiskFileDestinationOptions
        FormatOpt = New PdfRtfWordFormatOptions
        DestOptions.DiskFileName = PathPDF

        With report.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = DestOptions
            .FormatOptions = FormatOpt
        End With

        report.Export()
        report.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same steps again, filtering on the LIQUIDACION field from the items checked in lvLiquidacion
    ''' and using the report grouped by liquidation.
    ''' </summary>
    Private Sub Grabar_PDF_Liquidacion(ByVal PathPDF As String)
        Me.Cursor = Cursors.WaitCursor

        Dim recordSelection As String = ""
        Dim listado_situaciones As String = ""
        Dim DestOptions As DiskFileDestinationOptions
        Dim FormatOpt As PdfRtfWordFormatOptions

        ' With every liquidation checked, the report's own formula is left untouched.
        If lvLiquidacion.CheckedItems.Count <> lvLiquidacion.Items.Count Then
            recordSelection = " AND ("

            listado_situaciones = "LIQUIDACION : "

            For Each Item As ListViewItem In lvLiquidacion.CheckedItems
                recordSelection = recordSelection & "{SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & Item.SubItems(1).Text & " OR "
                listado_situaciones = listado_situaciones & Item.SubItems(1).Text & ", "
            Next

            recordSelection = Microsoft.VisualBasic.Left(recordSelection, recordSelection.Length - 4) & ")"
            listado_situaciones = Microsoft.VisualBasic.Left(listado_situaciones, listado_situaciones.Length - 2)
        End If

        ' The print routine below also uses this report class, so both routines produce the same
        ' layout.
        Dim report As New crListado_mensual_conceptos_liquidacion
        report.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, False)
        report.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        report.Refresh()
        report.VerifyDatabase()

        'insertar parametros CONFIGURACION EMPRESA
        report.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        report.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        report.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        report.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        'insertar parametros de LISTADO
        report.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("CODIGO", txtCodigo.Text)
        report.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        report.SetParameterValue("NOMBRE_SOFTWARE", System.Windows.Forms.Application.ProductName)

        report.RecordSelectionFormula = report.RecordSelectionFormula & recordSelection

        'tipo;ruta de archivo donde se guarda
        DestOptions = New DiskFileDestinationOptions
        FormatOpt = New PdfRtfWordFormatOptions
        DestOptions.DiskFileName = PathPDF

        With report.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = DestOptions
            .FormatOptions = FormatOpt
        End With

        report.Export()
        report.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Exports the ungrouped listing with no list-view filter. Records are limited only by the
    ''' report's stored formula and the period and code parameters.
    ''' </summary>
    Private Sub Grabar_PDF_no_agrupado(ByVal PathPDF As String)
        Me.Cursor = Cursors.WaitCursor

        ' No selection fragment is built, so RecordSelectionFormula is never modified here.
        Dim report As New crListado_mensual_conceptos_no_agrupado
        report.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, False)
        report.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        report.Refresh()
        report.VerifyDatabase()

        'insertar parametros CONFIGURACION EMPRESA
        report.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        report.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        report.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        report.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        'insertar parametros de LISTADO
        report.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("CODIGO", txtCodigo.Text)
        report.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        report.SetParameterValue("NOMBRE_SOFTWARE", System.Windows.Forms.Application.ProductName)

        'tipo;ruta de archivo donde se guarda
        Dim DestOptions As New DiskFileDestinationOptions
        Dim FormatOpt As New PdfRtfWordFormatOptions
        DestOptions.DiskFileName = PathPDF

        With report.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = DestOptions
            .FormatOptions = FormatOpt
        End With

        report.Export()
        report.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the liquidation-grouped listing in the viewer instead of writing a file.
    ''' </summary>
    Private Sub Imprimir_liquidacion()
        ' Stops with a message when nothing is checked. Otherwise the loop would not run and the "
        ' AND (" prefix would be trimmed into a broken formula.
        If lvLiquidacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim recordSelection As String = ""
        Dim listado_situaciones As String = ""

        ' The filter is built exactly as in Grabar_PDF_Liquidacion, so screen and PDF select the
        ' same rows for the same checks.
        If lvLiquidacion.CheckedItems.Count <> lvLiquidacion.Items.Count Then
            recordSelection = " AND ("

            listado_situaciones = "LIQUIDACION : "

            For Each Item As ListViewItem In lvLiquidacion.CheckedItems
                recordSelection = recordSelection & "{SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & Item.SubItems(1).Text & " OR "
                listado_situaciones = listado_situaciones & Item.SubItems(1).Text & ", "
            Next

            recordSelection = Microsoft.VisualBasic.Left(recordSelection, recordSelection.Length - 4) & ")"
            listado_situaciones = Microsoft.VisualBasic.Left(listado_situaciones, listado_situaciones.Length - 2)
        End If

        ' A new report instance is created on each call and is not disposed here, because the
        ' viewer keeps reading from it after this routine returns.
        Dim report As New crListado_mensual_conceptos_liquidacion
        report.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, False)
        report.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        report.Refresh()
        report.VerifyDatabase()

        ' Parameters follow the same order and values as the export routines, after Refresh and
        ' VerifyDatabase.
        report.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        report.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        report.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        report.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        report.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("CODIGO", txtCodigo.Text)
        report.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        report.SetParameterValue("NOMBRE_SOFTWARE", System.Windows.Forms.Application.ProductName)

        report.RecordSelectionFormula = report.RecordSelectionFormula & recordSelection

        ' frmReportesViewer is the form's default instance, so a later call replaces the report
        ' currently shown rather than opening a second window.
        frmReportesViewer.crv.ReportSource = report

        ' The title combines this form's caption with the text of the selected tab page in tc.
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        ' Show is non-modal, so the cursor is reset as soon as the viewer opens, not when it is
        ' closed.
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the listing grouped by area, filtered by the codes checked in lvAreas.
    ''' </summary>
    Private Sub Imprimir_area()
        ' Same guard as the liquidation print: with nothing checked, a message is shown and no
        ' report is built.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim recordSelection As String = ""
        Dim listado_situaciones As String = ""

        ' A partial selection filters on CODIGO_AREA. For example, checked areas 1 and 7 give "
        ' AND ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 1 OR
        ' {SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 7)".
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            recordSelection = " AND ("

            listado_situaciones = "AREAS: "

            For Each Item As ListViewItem In lvAreas.CheckedItems
                recordSelection = recordSelection & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & Item.SubItems(1).Text & " OR "
                listado_situaciones = listado_situaciones & Item.SubItems(1).Text & ", "
            Next

            recordSelection = Microsoft.VisualBasic.Left(recordSelection, recordSelection.Length - 4) & ")"
            listado_situaciones = Microsoft.VisualBasic.Left(listado_situaciones, listado_situaciones.Length - 2)
        End If

        ' The area report uses the same connection steps, company parameters and listing
        ' parameters as the other routines.
        Dim report As New crListado_mensual_conceptos_area
        report.DataSourceConnections.Item(0).SetConnection(GalteMex.Module1.SERVIDOR_INSTANCIA_SQLSERVER, GalteMex.Module1.NOMBRE_BASE_DATOS, False)
        report.DataSourceConnections.Item(0).SetLogon(GalteMex.Module1.LOGIN_NAME_SQLSERVER, GalteMex.Module1.PASSWORD_SQLSERVER)
        report.Refresh()
        report.VerifyDatabase()

        'insertar parametros CONFIGURACION EMPRESA
        report.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        report.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        report.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        report.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        'insertar parametros de LISTADO
        report.SetParameterValue("ANIO", GalteMex.Module1.GetAnioPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("MES", GalteMex.Module1.GetMesPeriodo(Me.txtPeriodo.Text))
        report.SetParameterValue("CODIGO", txtCodigo.Text)
        report.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        report.SetParameterValue("NOMBRE_SOFTWARE", System.Windows.Forms.Application.ProductName)

        report.RecordSelectionFormula = report.RecordSelectionFormula & recordSelection

        ' As with the liquidation print, the report stays alive inside the shared viewer after
        ' this routine returns.
        frmReportesViewer.crv.ReportSource = report

        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub
End Class
