' Handles the toolbar of a monthly listing of one concept's movements: on-screen view, printing,
' Excel export and a "select all" button. Each output button first checks the period text, then
' that the concept code is numeric and exists in the concepts table. It then branches on the
' selected tab of tc, indices 0 to 5. Tab 0 lists without grouping, and tabs 1 to 5 each pair with
' a list view whose checked rows narrow the output. The screen path hands parameters and copies of
' the checked rows to a modal form. The print and PDF paths turn the checked rows into a Crystal
' Reports selection-formula suffix and send it, with company and period parameters, to a viewer or
' to a file.
Imports GalteMex

Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the on-screen listing. The checks run in the order period, numeric code, existing
    ''' code; the first failure shows a message, puts focus on the offending box and leaves.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        ' The Integer check runs before any Integer.Parse below. The existence check reads the parsed
        ' code, so it must come after this one.
        If Not Integer.TryParse(txtCodigo.Text, Nothing) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The selected tab picks the grouping. Any index outside 0..5, including -1 when no tab is
        ' selected, matches no Case and nothing opens.
        Dim n As Integer = tc.SelectedIndex

        Select Case n
            Case 0
                ' These forms are reached through their VB default instance. After Dispose, the
                ' next access creates a fresh instance, so parameters and list rows from an
                ' earlier run do not carry over. The parameters are set before ShowDialog so they
                ' are in place when the dialog appears.
                With frmListados_movimientos_mensual_listado_conceptos_pantalla_no_agrupado
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)
                    .ShowDialog()
                    .Dispose()
                End With

            Case 1
                ' The grouped tabs need at least one checked row. Tab 0 has no list and skips this
                ' check.
                If lvPlanillas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                With frmListados_movimientos_mensual_listado_conceptos_pantalla_planilla
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)
                    For Each i As ListViewItem In lvPlanillas.CheckedItems
                        ' A ListViewItem can belong to only one ListView at a time, so adding the
                        ' original would throw. The clone also leaves the source list and its
                        ' check marks untouched.
                        .lv.Items.Add(CType(i.Clone, ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
            Case 2
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                With frmListados_movimientos_mensual_listado_conceptos_pantalla_area
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)
                    For Each i As ListViewItem In lvAreas.CheckedItems
                        .lv.Items.Add(CType(i.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With
            Case 3
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListados_movimientos_mensual_listado_conceptos_pantalla_categoria
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)
                    For Each i As ListViewItem In lvCategorias.CheckedItems
                        .lv.Items.Add(CType(i.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With

            Case 4
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListados_movimientos_mensual_listado_conceptos_pantalla_situacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)
                    For Each i As ListViewItem In lvSituacion.CheckedItems
                        .lv.Items.Add(CType(i.Clone, ListViewItem))
                    Next
                    .ShowDialog()
                    .Dispose()
                End With

            Case 5
                If lvLiquidacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListados_movimientos_mensual_listado_conceptos_pantalla_liquidacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)

                    For Each i As ListViewItem In lvLiquidacion.CheckedItems
                        .lv.Items.Add(CType(i.Clone, ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Checks every row of the current tab's list. Tab 0 and any other index fall into Case Else
    ''' and do nothing.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Dim n As Integer = tc.SelectedIndex

        Select Case n
            Case 1
                For Each i As ListViewItem In lvPlanillas.Items
                    i.Checked = True
                Next
            Case 2
                For Each i As ListViewItem In lvAreas.Items
                    i.Checked = True
                Next
            Case 3
                For Each i As ListViewItem In lvCategorias.Items
                    i.Checked = True
                Next
            Case 4
                For Each i As ListViewItem In lvSituacion.Items
                    i.Checked = True
                Next
            Case 5
                For Each i As ListViewItem In lvLiquidacion.Items
                    i.Checked = True
                Next
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' The printer path repeats the same three checks, then sends each tab index to its Imprimir_
    ''' routine.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If Not Integer.TryParse(txtCodigo.Text, Nothing) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim n As Integer = tc.SelectedIndex

        Select Case n
            Case 0
                Imprimir_no_agrupado()
            Case 1
                Imprimir_planilla()
            Case 2
                Imprimir_area()
            Case 3
                Imprimir_categoria()
            Case 4
                Imprimir_situacion_revista()
            Case 5
                Imprimir_liquidacion()
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Exports the listing for the selected tab to Excel after the same three checks as the other
    ''' output buttons.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If
        If Not Integer.TryParse(txtCodigo.Text, Nothing) Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If
        If Not oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The wait cursor is set before the Try and reset after it, so the cursor returns to
        ' default even when the Catch reports an error. Any exception from an export routine ends
        ' as a message box instead of propagating.
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim n As Integer = tc.SelectedIndex

            Select Case n
                Case 0
                    Exportar_xlsx_no_agrupado()
                Case 1
                    Exportar_xlsx_planilla()
                Case 2
                    Exportar_xlsx_area()
                Case 3
                    Exportar_xlsx__categoria()
                Case 4
                    Exportar_xlsx_situacion_revista()
                Case 5
                    Exportar_xlsx_liquidacion()
                Case Else
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the planilla-grouped report. An empty selection stops the method before the cursor
    ''' changes.
    ''' </summary>
    Private Sub Imprimir_planilla()
        If lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim wFiltro As String = ""

        Dim wNota_listado As String = ""
        ' When every row is checked, wFiltro stays empty and the report's own selection formula
        ' applies unchanged. The extra filter is added only for a partial selection.
        If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
            wFiltro = " AND ("

            wNota_listado = "PLANILLAS: "

            For Each i As ListViewItem In lvPlanillas.CheckedItems
                ' Each checked row adds a three-field AND clause followed by " OR ", using
                ' subitems 1, 2 and 4. For example, rows (3,10,1) and (4,10,2) give " AND
                ' ({…LIQUIDACION} = 3 AND {…CODIGO_AREA} = 10 AND {…CODIGO_PARTICION} = 1 OR
                ' {…LIQUIDACION} = 4 AND {…CODIGO_AREA} = 10 AND {…CODIGO_PARTICION} = 2)". AND
                ' binds tighter than OR, so each row stays one group. The values go in unquoted,
                ' as numbers.
                wFiltro = wFiltro & "{SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & i.SubItems(1).Text & " AND " & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & i.SubItems(2).Text & " AND " & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION} = " & i.SubItems(4).Text & " OR "

                ' Collects each row's subitem 5 text followed by ", ". The trim below drops the
                ' last two characters, so "PLANILLAS: A, B, " becomes "PLANILLAS: A, B".
                wNota_listado = wNota_listado & i.SubItems(5).Text & ", "
            Next
            ' Strips the trailing " OR " (four characters) before closing the parenthesis. This
            ' assumes the loop ran at least once, which the empty-selection check above ensures.
            wFiltro = Strings.Left(wFiltro, wFiltro.Length - 4)
            wFiltro = wFiltro & ")"

            wNota_listado = Strings.Left(wNota_listado, wNota_listado.Length - 2)

        End If
        Dim r As New crListado_mensual_conceptos_planilla
        ' Points the report's first data source at the configured SQL Server instance and database
        ' with a SQL login, since the False turns off integrated security. This is done before
        ' Refresh and VerifyDatabase.
        r.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        r.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        r.Refresh()
        r.VerifyDatabase()

        ' Company name, address and CUIT are looked up from REGISTRO_CUIT through oTABLA_CUIT.
        ' Year and month come from the already validated period text.
        r.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        r.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        r.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        r.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        r.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        r.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        r.SetParameterValue("CODIGO", txtCodigo.Text)
        r.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        r.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ' The suffix is appended to the report's existing formula, so it narrows the selection set
        ' at design time. Because the suffix begins with " AND (", it relies on that formula not
        ' being empty.
        r.RecordSelectionFormula = r.RecordSelectionFormula & wFiltro
        ' The viewer is opened with Show, so it is not modal: this method returns while the report
        ' stays open, and r stays referenced as the viewer's source. The title joins this form's
        ' title and the tab caption, for example "Listado - Planillas".
        frmReportesViewer.crv.ReportSource = r
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the area-grouped report to a PDF at PathPDF without showing it. Callers must leave at
    ''' least one area checked, because the trims below assume the loop added text to strip.
    ''' </summary>
    Private Sub Grabar_PDF_area(PathPDF As String)
        Me.Cursor = Cursors.WaitCursor
        Dim wFiltro As String = ""

        Dim wNota_listado As String = ""
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            wFiltro = " AND ("

            wNota_listado = "AREAS: "

            For Each i As ListViewItem In lvAreas.CheckedItems
                ' Areas filter only by the area code in subitem 1. For example, codes 5 and 7 give
                ' " AND ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 5 OR
                ' {SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 7)". The same code text also feeds the
                ' note, so "AREAS: 5, 7, " trims to "AREAS: 5, 7".
                wFiltro = wFiltro & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & i.SubItems(1).Text & " OR "
                wNota_listado = wNota_listado & i.SubItems(1).Text & ", "
            Next
            wFiltro = Strings.Left(wFiltro, wFiltro.Length - 4)
            wFiltro = wFiltro & ")"

            wNota_listado = Strings.Left(wNota_listado, wNota_listado.Length - 2)

        End If
        Dim r As New crListado_mensual_conceptos_area
        r.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        r.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        r.Refresh()
        r.VerifyDatabase()

        r.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        r.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        r.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        r.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        r.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        r.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        r.SetParameterValue("CODIGO", txtCodigo.Text)
        r.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        r.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        r.RecordSelectionFormula = r.RecordSelectionFormula & wFiltro
        ' The PDF options keep their defaults. Setting a DiskFile destination and the
        ' PortableDocFormat type makes Export write straight to PathPDF.
        Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
        CrDiskFileDestinationOptions.DiskFileName = PathPDF
        With r.ExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            .DestinationOptions = CrDiskFileDestinationOptions
            .FormatOptions = CrFormatTypeOptions
        End With
        ' Close and Dispose after Export release the report document. Unlike the print path,
        ' nothing keeps r alive once this method returns.
        r.Export()
        r.Close()
        r.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the same filter and parameters as Imprimir_planilla but exports to a PDF at PathPDF
    ''' instead of opening the viewer. Keep the two in step whenever the filter or parameters
    ''' change. It also relies on at least one checked planilla row for its trims.
    ''' </summary>
    Private Sub Grabar_PDF_planilla(PathPDF As String)
        Me.Cursor = Cursors.WaitCursor
        Dim wFiltro As String = ""

        Dim wNota_listado As String = ""
        If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
            wFiltro = " AND ("

            wNota_listado = "PLANILLAS: "

            For Each i As ListViewItem In lvPlanillas.CheckedItems
                wFiltro = wFiltro & "{SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & i.SubItems(1).Text & " AND " & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & i.SubItems(2).Text & " AND " & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION} = " & i.SubItems(4).Text & " OR "

                wNota_listado = wNota_listado & i.SubItems(5).Text & ", "
            Next
            wFiltro = Strings.Left(wFiltro, wFiltro.Length - 4)
            wFiltro = wFiltro & ")"

            wNota_listado = Strings.Left(wNota_listado, wNota_listado.Length - 2)

        End If
        ' Uses the same report class as the printed planilla listing, so the printout and the PDF
        ' share one layout and one base selection formula.
        Dim r As New crListado_mensual_conceptos_planilla
        r.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        r.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        r.Refresh()
        r.VerifyDatabase()

        r.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        r.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        r.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        r.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        r.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        r.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        r.SetParameterValue("CODIGO", txtCodigo.Text)
        r.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)
        r.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        r.RecordSelectionFormula = r.RecordSelectionFormula & wFiltro
        Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
        Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
        CrDiskFileDestinationOptions.DiskFileName = PathPDF
        With r.ExportOptions
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
            .DestinationOptions = CrDiskFileDestinationOptions
            .FormatOptions = CrFormatTypeOptions
        End With
        ' Export runs the report with the appended filter and writes the file. Close and Dispose
        ' then free the document, and the cursor is reset at the end.
        r.Export()
        r.Close()
        r.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

End Class
