' Prints personnel listings through Crystal Reports and hands exports to Excel, choosing what to
' run from the caption of the tab selected in tc. Both toolbar buttons run the same permission
' check and then dispatch on that caption. Each grouped print method requires at least one checked
' row in its list view and turns the checked codes into an OR filter that is appended to the
' report's selection formula. It then points the report's first data connection at the global SQL
' Server settings, fills five header parameters from REGISTRO_CUIT and the application, and shows
' the report in the shared frmReportesViewer form.
Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex
Imports TellaNo
Partial Public Class frmListados_archivos_personal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the print variant that matches the active tab, after checking that USUARIO may print
    ''' this listing.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        'seguridad
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - LEGAJOS") = False Then
            ' When the permission call returns False the click ends here, and this method shows no
            ' message of its own.
            Exit Sub
        End If
        'seguridad

        Dim caso = tc.TabPages(tc.SelectedIndex).Text
        ' Matching is on the exact tab text, accent included. Renaming a tab, or adding one whose
        ' caption matches no case, makes the button do nothing for that tab.
        Select Case caso
            Case "No agrupado"
                ImprimirNoAgrupado()
            Case "Area"
                ImprimirAgrupadoArea()
            Case "Categoria"
                ImprimirAgrupadoCategoria()
            Case "Situación de Revista"
                ImprimirAgrupadoSituacion()
            Case "Convenio"
                ImprimirAgrupadoConvenio()
            Case "Grupo de liquidación"
                ImprimirAgrupadoGrupoLiquidacion()
        End Select

    End Sub
    Private Sub ImprimirAgrupadoArea()

        ' At least one area must be checked. An empty selection would otherwise leave nothing to
        ' filter on.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'selector
        Dim selector As String = ""
        ' When every row is checked, selector stays empty and the report's saved formula is used
        ' unchanged, since filtering on every code would select the same records.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            selector &= " AND ("
            For Each l As ListViewItem In lvAreas.CheckedItems
                ' The code is read from the row's second column and written unquoted, so it must
                ' be numeric for the formula to parse.
                selector &= "{SJ_TABLA_LEGAJOS.CODIGO_AREA} = " & l.SubItems(1).Text & " OR "
            Next
            ' Removes the trailing " OR " (four characters). For checked codes 3 and 7 the result
            ' is " AND ({SJ_TABLA_LEGAJOS.CODIGO_AREA} = 3 OR {SJ_TABLA_LEGAJOS.CODIGO_AREA} =
            ' 7)".
            selector = Microsoft.VisualBasic.Left(selector, selector.Length - 4)
            selector &= ")"
        End If

        Dim f As New crListados_archivos_personal_area

        ' Only the first data source connection is redirected to the configured server and
        ' database; the False argument leaves integrated security off, so the SQL login that
        ' follows is used.
        f.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        f.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' Refresh and VerifyDatabase run after the connection is changed and before any parameters
        ' are set, so the report rebinds to the new database and parameter values are not set
        ' before the refresh.
        f.Refresh()
        f.VerifyDatabase()

        ' Company name, address and identifier are each looked up separately from the same
        ' REGISTRO_CUIT key.
        f.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        f.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        f.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        f.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        f.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The fragment begins with " AND", so it relies on the report's saved selection formula
        ' being non-empty.
        f.RecordSelectionFormula &= selector

        ' The viewer is the form's default instance, so printing again replaces the report shown
        ' in the same window.
        frmReportesViewer.crv.ReportSource = f
        ' The window title combines this form's title with the active tab caption.
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same flow as the area listing, filtered by category code.
    ''' </summary>
    Private Sub ImprimirAgrupadoCategoria()

        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'selector
        Dim selector As String = ""
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            selector &= " AND ("
            For Each l As ListViewItem In lvCategorias.CheckedItems
                ' The category code from the second column is compared unquoted, as a number.
                selector &= "{SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA} = " & l.SubItems(1).Text & " OR "
            Next
            selector = Microsoft.VisualBasic.Left(selector, selector.Length - 4)
            selector &= ")"
        End If

        Dim f As New crListados_archivos_personal_categoria

        f.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        f.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        f.Refresh()
        f.VerifyDatabase()

        f.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        f.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        f.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        f.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        f.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        f.RecordSelectionFormula &= selector

        frmReportesViewer.crv.ReportSource = f
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same flow as the area listing, filtered by situation code.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()

        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'selector
        Dim selector As String = ""
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            selector &= " AND ("
            For Each l As ListViewItem In lvSituacion.CheckedItems
                ' The situation code from the second column is compared unquoted, as a number.
                selector &= "{SJ_TABLA_LEGAJOS.CODIGO_SITUACION} = " & l.SubItems(1).Text & " OR "
            Next
            selector = Microsoft.VisualBasic.Left(selector, selector.Length - 4)
            selector &= ")"
        End If

        Dim f As New crListados_archivos_personal_situacion

        f.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        f.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        f.Refresh()
        f.VerifyDatabase()

        f.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        f.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        f.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        f.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        f.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        f.RecordSelectionFormula &= selector

        frmReportesViewer.crv.ReportSource = f
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same flow as the area listing, filtered by agreement code.
    ''' </summary>
    Private Sub ImprimirAgrupadoConvenio()

        If lvConvenios.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'selector
        Dim selector As String = ""
        If lvConvenios.CheckedItems.Count <> lvConvenios.Items.Count Then
            selector &= " AND ("
            For Each l As ListViewItem In lvConvenios.CheckedItems
                ' Unlike the other filters, this field belongs to SJ_TABLA_CATEGORIAS, so the
                ' report must contain that table for the formula to resolve.
                selector &= "{SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO} = " & l.SubItems(1).Text & " OR "
            Next
            selector = Microsoft.VisualBasic.Left(selector, selector.Length - 4)
            selector &= ")"
        End If

        Dim f As New crListados_archivos_personal_convenio

        f.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        f.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        f.Refresh()
        f.VerifyDatabase()

        f.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        f.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        f.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        f.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        f.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        f.RecordSelectionFormula &= selector

        frmReportesViewer.crv.ReportSource = f
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The ungrouped listing has no list view to check and adds no filter, so the report's own
    ''' selection formula decides which records appear.
    ''' </summary>
    Private Sub ImprimirNoAgrupado()

        Me.Cursor = Cursors.WaitCursor

        Dim f As New crListados_archivos_personal

        f.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        f.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        f.Refresh()
        f.VerifyDatabase()

        f.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        f.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        f.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        f.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        f.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewer.crv.ReportSource = f
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Same flow as the area listing, filtered by payroll group.
    ''' </summary>
    Private Sub ImprimirAgrupadoGrupoLiquidacion()

        If lvGruposLiquidacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        'selector
        Dim selector As String = ""
        If lvGruposLiquidacion.CheckedItems.Count <> lvGruposLiquidacion.Items.Count Then
            selector &= " AND ("
            For Each l As ListViewItem In lvGruposLiquidacion.CheckedItems
                ' Group values are compared as text and wrapped in single quotes. Checked groups A
                ' and B give " AND ({SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.GRUPO} = 'A' OR
                ' {SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.GRUPO} = 'B')" once the last " OR " is
                ' removed.
                selector &= "{SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION.GRUPO} = '" & l.SubItems(1).Text & "' OR "
            Next
            selector = Microsoft.VisualBasic.Left(selector, selector.Length - 4)
            selector &= ")"
        End If

        Dim f As New crListados_archivos_personal_grupo_liquidacion

        f.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        f.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        f.Refresh()
        f.VerifyDatabase()

        f.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        f.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        f.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        f.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        f.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        f.RecordSelectionFormula &= selector

        frmReportesViewer.crv.ReportSource = f
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Export is gated by the same IMPRIMIR permission as printing, so a user who may print may
    ''' also export.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click

        'seguridad
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - LEGAJOS") = False Then
            Exit Sub
        End If
        'seguridad

        Dim caso = tc.TabPages(tc.SelectedIndex).Text
        ' Uses the same six captions as the print button, so any tab rename has to be matched in
        ' both Select Case blocks.
        Select Case caso
            Case "No agrupado"
                ExportarExcelNoAgrupado()
            Case "Area"
                ExportarExcelAgrupadoArea()
            Case "Categoria"
                ExportarExcelAgrupadoCategoria()
            Case "Situación de Revista"
                ExportarExcelAgrupadoSituacion()
            Case "Convenio"
                ExportarExcelAgrupadoConvenio()
            Case "Grupo de liquidación"
                ExportarExcelAgrupadoGrupoLiquidacion()
        End Select

    End Sub
End Class
