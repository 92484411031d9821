' Builds and shows a pair of monthly general-total reports for the current company register,
' filtered by the categories, areas or situations the user has checked in list views. Each print
' routine first turns the checked rows into a record-selection fragment and a subtitle. It then
' sets up two report documents with the same database connection, company parameters, period and
' filter, places one in the viewer's crv1 control and the other in crv2, and shows the viewer. The
' select-all handler checks every row of the list on the active tab, which makes the print
' routines drop their filter.
Imports GalteMex

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the category-filtered totals. At least one row of lvCategorias must be checked;
    ''' otherwise it warns and returns before touching the cursor or the viewer.
    ''' </summary>
    Private Sub Imprimir_categoria()
        If lvCategorias.CheckedItems.Count = 0 Then MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        ' The wait cursor is set only after validation, so the early exit leaves the cursor
        ' unchanged; it is set back to the default at the end.
        Me.Cursor = Cursors.WaitCursor
        'SELECCION DE CATEGORIAS
        Dim sFormula_tmp As String = ""
        Dim sSubTitulo_tmp As String = ""
        ' A filter is built only when some but not all rows are checked. With every row checked,
        ' both strings stay empty, so the reports keep their own selection and get a blank
        ' subtitle.
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            sFormula_tmp = " AND ("
            sSubTitulo_tmp = "CATEGORIAS: "
            Dim it As ListViewItem
            For Each it In lvCategorias.CheckedItems
                ' Each code comes from the row's second column and is inserted without quotes, so
                ' it is compared as a number and must be numeric text.
                sFormula_tmp &= "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & it.SubItems.Item(1).Text & " OR "
                sSubTitulo_tmp &= it.SubItems.Item(1).Text & ", "
            Next it
            ' Drops the trailing " OR " (4 characters) and closes the group. With codes 3 and 7
            ' checked, this gives " AND ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 3 OR
            ' {SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 7)".
            sFormula_tmp = Strings.Left(sFormula_tmp, sFormula_tmp.Length - 4) & ")"
            ' Drops the trailing ", " (2 characters), so the same selection gives the subtitle
            ' "CATEGORIAS: 3, 7".
            sSubTitulo_tmp = Strings.Left(sSubTitulo_tmp, sSubTitulo_tmp.Length - 2)
        End If
        '**********************************************AUSENTES EN EL TRABAJO***************************************************************************
        Dim ocrSJ_Mensuales_totales_generales_categoria As New crSJ_Mensuales_totales_generales_categoria
        ' The first data-source connection is pointed at the configured server and database before
        ' Refresh and VerifyDatabase, so both run against that database. False turns off
        ' integrated security, which is why SetLogon supplies a login name and password next.
        ocrSJ_Mensuales_totales_generales_categoria.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        ocrSJ_Mensuales_totales_generales_categoria.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ocrSJ_Mensuales_totales_generales_categoria.Refresh()
        ocrSJ_Mensuales_totales_generales_categoria.VerifyDatabase()
        ocrSJ_Mensuales_totales_generales_categoria.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ' Company name, address and tax id are each looked up from oTABLA_CUIT by the same
        ' REGISTRO_CUIT that is also passed as its own parameter.
        ocrSJ_Mensuales_totales_generales_categoria.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales_categoria.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales_categoria.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' Year and month are both derived from the text in txtPeriodo, through GetAnioPeriodo and
        ' GetMesPeriodo.
        ocrSJ_Mensuales_totales_generales_categoria.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales_categoria.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales_categoria.SetParameterValue("SUBTITULO", sSubTitulo_tmp)
        ocrSJ_Mensuales_totales_generales_categoria.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ' The fragment is appended, not assigned. Because it starts with AND, it relies on the
        ' report already carrying a selection formula and narrows that formula. An empty fragment
        ' leaves the formula unchanged.
        ocrSJ_Mensuales_totales_generales_categoria.RecordSelectionFormula &= sFormula_tmp
        ' The report under the absent-from-work heading goes to crv1; the second report, under the
        ' not-absent heading, goes to crv2.
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = ocrSJ_Mensuales_totales_generales_categoria
        '----------------NO AUSENTES------------------
        Dim ocrSJ_Mensuales_totales_generales As New crSJ_Mensuales_totales_generales
        ' The second report repeats the same connection, logon, parameter and filter steps, so
        ' both viewer panes show the same company, period and selection.
        ocrSJ_Mensuales_totales_generales.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        ocrSJ_Mensuales_totales_generales.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ocrSJ_Mensuales_totales_generales.Refresh()
        ocrSJ_Mensuales_totales_generales.VerifyDatabase()
        ocrSJ_Mensuales_totales_generales.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ocrSJ_Mensuales_totales_generales.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("SUBTITULO", sSubTitulo_tmp)
        ocrSJ_Mensuales_totales_generales.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ocrSJ_Mensuales_totales_generales.RecordSelectionFormula &= sFormula_tmp
        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = ocrSJ_Mensuales_totales_generales
        'TIPO CRVER
        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        ' The viewer's title joins this form's title with the caption of the tab that is currently
        ' selected.
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        ' Show does not wait for the viewer to close, so the cursor is reset as soon as the viewer
        ' is displayed.
        frmSJ_ReportesViewerTotalesGenerales.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same flow as Imprimir_categoria, but it reads lvAreas, filters on CODIGO_AREA and puts the
    ''' area report type in the upper pane.
    ''' </summary>
    Private Sub Imprimir_area()
        If lvAreas.CheckedItems.Count = 0 Then MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        Me.Cursor = Cursors.WaitCursor
        'SELECCION DE AREAS
        Dim sFormula_tmp As String = ""
        Dim sSubTitulo_tmp As String = ""
        ' As with categories, the filter applies only when the checked rows are a strict subset of
        ' lvAreas.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            sFormula_tmp = " AND ("
            sSubTitulo_tmp = "AREAS: "
            Dim it As ListViewItem
            For Each it In lvAreas.CheckedItems
                sFormula_tmp &= "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & it.SubItems.Item(1).Text & " OR "
                sSubTitulo_tmp &= it.SubItems.Item(1).Text & ", "
            Next it
            ' With a single checked area code of 12, the trimmed fragment is " AND
            ' ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 12)" and the subtitle becomes "AREAS: 12".
            sFormula_tmp = Strings.Left(sFormula_tmp, sFormula_tmp.Length - 4) & ")"
            sSubTitulo_tmp = Strings.Left(sSubTitulo_tmp, sSubTitulo_tmp.Length - 2)
        End If
        '**********************************************AUSENTES EN EL TRABAJO***************************************************************************
        Dim ocrSJ_Mensuales_totales_generales_area As New crSJ_Mensuales_totales_generales_area
        ocrSJ_Mensuales_totales_generales_area.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        ocrSJ_Mensuales_totales_generales_area.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ocrSJ_Mensuales_totales_generales_area.Refresh()
        ocrSJ_Mensuales_totales_generales_area.VerifyDatabase()
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("SUBTITULO", sSubTitulo_tmp)
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ocrSJ_Mensuales_totales_generales_area.RecordSelectionFormula &= sFormula_tmp
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = ocrSJ_Mensuales_totales_generales_area
        '----------------NO AUSENTES------------------
        Dim ocrSJ_Mensuales_totales_generales As New crSJ_Mensuales_totales_generales
        ocrSJ_Mensuales_totales_generales.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        ocrSJ_Mensuales_totales_generales.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ocrSJ_Mensuales_totales_generales.Refresh()
        ocrSJ_Mensuales_totales_generales.VerifyDatabase()
        ocrSJ_Mensuales_totales_generales.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ocrSJ_Mensuales_totales_generales.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("SUBTITULO", sSubTitulo_tmp)
        ocrSJ_Mensuales_totales_generales.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ocrSJ_Mensuales_totales_generales.RecordSelectionFormula &= sFormula_tmp
        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = ocrSJ_Mensuales_totales_generales
        'TIPO CRVER
        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        ' The title comes from the selected tab, so it shows the caption of whatever tab is active
        ' when printing starts.
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmSJ_ReportesViewerTotalesGenerales.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same flow for situations: it reads lvSituacion and filters on CODIGO_SITUACION, and the
    ''' upper pane gets the same report type that Imprimir_area uses.
    ''' </summary>
    Private Sub Imprimir_situacion()
        If lvSituacion.CheckedItems.Count = 0 Then MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        Me.Cursor = Cursors.WaitCursor
        'SELECCION DE SITUACIONES DE REVISTA
        Dim sFormula_tmp As String = ""
        Dim sSubTitulo_tmp As String = ""
        ' When every situation is checked, no fragment or subtitle is produced and both reports
        ' run with their own selection only.
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            sFormula_tmp = " AND ("
            sSubTitulo_tmp = "SITUACIONES DE REVISTA: "
            Dim it As ListViewItem
            For Each it In lvSituacion.CheckedItems
                sFormula_tmp &= "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & it.SubItems.Item(1).Text & " OR "
                sSubTitulo_tmp &= it.SubItems.Item(1).Text & ", "
            Next it
            ' The same trimming applies here: for codes 1 and 2, the fragment ends "...
            ' CODIGO_SITUACION} = 1 OR {SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = 2)".
            sFormula_tmp = Strings.Left(sFormula_tmp, sFormula_tmp.Length - 4) & ")"
            sSubTitulo_tmp = Strings.Left(sSubTitulo_tmp, sSubTitulo_tmp.Length - 2)
        End If
        '**********************************************AUSENTES EN EL TRABAJO***************************************************************************
        Dim ocrSJ_Mensuales_totales_generales_area As New crSJ_Mensuales_totales_generales_area
        ocrSJ_Mensuales_totales_generales_area.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        ocrSJ_Mensuales_totales_generales_area.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ocrSJ_Mensuales_totales_generales_area.Refresh()
        ocrSJ_Mensuales_totales_generales_area.VerifyDatabase()
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("SUBTITULO", sSubTitulo_tmp)
        ocrSJ_Mensuales_totales_generales_area.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ' The situation fragment is appended to the selection formula of this report type, so that
        ' report must be able to evaluate the CODIGO_SITUACION field.
        ocrSJ_Mensuales_totales_generales_area.RecordSelectionFormula &= sFormula_tmp
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = ocrSJ_Mensuales_totales_generales_area
        '----------------NO AUSENTES------------------
        Dim ocrSJ_Mensuales_totales_generales As New crSJ_Mensuales_totales_generales
        ocrSJ_Mensuales_totales_generales.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        ocrSJ_Mensuales_totales_generales.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ocrSJ_Mensuales_totales_generales.Refresh()
        ocrSJ_Mensuales_totales_generales.VerifyDatabase()
        ocrSJ_Mensuales_totales_generales.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ocrSJ_Mensuales_totales_generales.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        ocrSJ_Mensuales_totales_generales.SetParameterValue("SUBTITULO", sSubTitulo_tmp)
        ocrSJ_Mensuales_totales_generales.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ' The lower pane gets the same situation fragment, keeping both panes on the same set of
        ' situations.
        ocrSJ_Mensuales_totales_generales.RecordSelectionFormula &= sFormula_tmp
        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = ocrSJ_Mensuales_totales_generales
        'TIPO CRVER
        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages.Item(tc.SelectedIndex).Text
        frmSJ_ReportesViewerTotalesGenerales.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks every row of the list for the active tab. Index 0 is lvPlanillas, 1 is lvAreas, 2 is
    ''' lvCategorias and 3 is lvSituacion; any other index changes nothing.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        ' After this runs, CheckedItems.Count equals Items.Count for that list, so the matching
        ' print routine builds no filter and passes an empty subtitle.
        Select Case tc.SelectedIndex
            Case 0
                Dim it As ListViewItem
                For Each it In lvPlanillas.Items
                    it.Checked = True
                Next it
            Case 1
                Dim it As ListViewItem
                For Each it In lvAreas.Items
                    it.Checked = True
                Next it
            Case 2
                Dim it As ListViewItem
                For Each it In lvCategorias.Items
                    it.Checked = True
                Next it
            Case 3
                Dim it As ListViewItem
                For Each it In lvSituacion.Items
                    it.Checked = True
                Next it
        End Select
    End Sub
End Class
