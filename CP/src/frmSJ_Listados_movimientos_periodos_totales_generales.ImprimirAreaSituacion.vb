' For the rows the user has checked in one of the tab lists, this code copies their codes into an
' in-memory dataset table, binds that table to a grouped report and builds a second summary
' report. Both reports get the same database connection, logon and header and period parameters.
' It then shows both reports in one maximized viewer form. Each report goes through the same order
' of steps: connect, log on, bind data, Refresh, VerifyDatabase, then set the parameters. A
' toolbar handler checks every item of the list on the active tab, choosing the list by the tab's
' upper-cased caption.
Imports CrystalDecisions.CrystalReports.Engine
Imports CP.DataSetSJ_Listados_movimientos_periodos_totales_generales
Imports WelviLor
Imports GalteMex
Partial Public Class frmSJ_Listados_movimientos_periodos_totales_generales
    Inherits System.Windows.Forms.Form

    Private Sub Imprimir_area()
        ' With nothing checked, the method shows the warning and returns before the wait cursor is
        ' set or any report is built.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim ds1 As New DataSetSJ_Listados_movimientos_periodos_totales_generales

        ' Each checked item becomes one AREAS row; the code is read from the second column, so an
        ' item showing "12" there adds a row with CODIGO 12.
        For Each i As ListViewItem In lvAreas.CheckedItems
            Dim row1 As AREASRow = ds1.AREAS.NewAREASRow
            ' Short.Parse throws on non-numeric text and on values outside -32768..32767.
            row1.CODIGO = Short.Parse(i.SubItems(1).Text)
            ds1.AREAS.AddAREASRow(row1)
        Next

        Dim objrep1 As New crSJ_Movimientos_periodo_totales_generales_area
        objrep1.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        objrep1.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' The report's AREAS table reads from the in-memory rows, so the report covers only the
        ' checked areas.
        objrep1.Database.Tables("AREAS").SetDataSource(ds1.AREAS)
        objrep1.Refresh()
        objrep1.VerifyDatabase()

        ' The parameters are assigned only after Refresh and VerifyDatabase have run on this
        ' report.
        objrep1.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        objrep1.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        objrep1.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        objrep1.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' The year and month for each report parameter are split out of the period text boxes by
        ' GetAnioPeriodo and GetMesPeriodo.
        objrep1.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        objrep1.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        objrep1.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        objrep1.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))

        ' The first viewer control shows the grouped report, and the second one, crv2, shows the
        ' summary.
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = objrep1


        ' The summary report takes no in-memory table; it only gets the connection, logon and the
        ' same parameters as the grouped report.
        Dim objrep2 As New crSJ_Movimientos_periodo_totales_generales
        objrep2.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        objrep2.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        objrep2.Refresh()
        objrep2.VerifyDatabase()

        objrep2.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        objrep2.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        objrep2.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        objrep2.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        objrep2.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        objrep2.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        objrep2.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        objrep2.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))

        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = objrep2

        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        ' The caption joins this form's title and the active tab caption, e.g. "Listados" and
        ' "Agrupado por área" give "Listados - Agrupado por área".
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        ' The viewer is reached through its default form instance, so a later call reuses that
        ' window and replaces both report sources.
        frmSJ_ReportesViewerTotalesGenerales.Show()

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Imprimir_por_situacion()
        ' Mirrors Imprimir_area but reads the situation list and fills SITUACIONES_REVISTA; an
        ' empty selection returns before any work.
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim ds1 As New DataSetSJ_Listados_movimientos_periodos_totales_generales

        For Each i As ListViewItem In lvSituacion.CheckedItems
            Dim row1 As SITUACIONES_REVISTARow = ds1.SITUACIONES_REVISTA.NewSITUACIONES_REVISTARow
            ' The code again comes from the second column, with the same Short.Parse range and
            ' format limits.
            row1.CODIGO = Short.Parse(i.SubItems(1).Text)
            ds1.SITUACIONES_REVISTA.AddSITUACIONES_REVISTARow(row1)
        Next

        Dim objrep1 As New crSJ_Movimientos_periodo_totales_generales_situacion
        objrep1.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        objrep1.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' Binding the in-memory SITUACIONES_REVISTA table limits the grouped report to the checked
        ' situations.
        objrep1.Database.Tables("SITUACIONES_REVISTA").SetDataSource(ds1.SITUACIONES_REVISTA)
        objrep1.Refresh()
        objrep1.VerifyDatabase()

        objrep1.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        objrep1.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        objrep1.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        objrep1.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        objrep1.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        objrep1.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        objrep1.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        objrep1.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))

        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = objrep1


        ' This summary report is built exactly as in Imprimir_area, so changes to one copy may
        ' need to be repeated in the other.
        Dim objrep2 As New crSJ_Movimientos_periodo_totales_generales
        objrep2.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        objrep2.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        objrep2.Refresh()
        objrep2.VerifyDatabase()

        objrep2.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        objrep2.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        objrep2.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        objrep2.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        objrep2.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        objrep2.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        objrep2.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        objrep2.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))

        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = objrep2

        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmSJ_ReportesViewerTotalesGenerales.Show()

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        ' The caption is upper-cased and compared with exact accented strings, so "Agrupado por
        ' área" matches "AGRUPADO POR ÁREA". A tab whose caption matches no case leaves every list
        ' unchanged.
        Select Case tc.TabPages(tc.SelectedIndex).Text.ToUpper
            Case "AGRUPADO POR ÁREA"
                For Each i As ListViewItem In lvAreas.Items
                    i.Checked = True
                Next
            Case "AGRUPADO POR CATEGORÍA"
                ' lvCategorias can be fully checked here, but no print routine for it appears
                ' alongside these two.
                For Each i As ListViewItem In lvCategorias.Items
                    i.Checked = True
                Next
            Case "AGRUPADO POR SITUACIÓN DE REVISTA"
                For Each i As ListViewItem In lvSituacion.Items
                    i.Checked = True
                Next
        End Select
    End Sub
End Class
