' Builds two Crystal Reports for the checked "situación de revista" codes of one payroll period
' and shows them together in a shared viewer form. Each checked list item adds a row to the codes
' table of an in-memory dataset. It also drives a query that appends that code's receipt legajos
' to a second table. The first report binds to the codes table and the second to the receipts
' table, and both get the same company and period parameters. The form can also close itself and
' check every item in the list of the selected tab.
Imports CrystalDecisions.CrystalReports.Engine
Imports GalteMex
Imports GalteMex.Module1
Imports System.Data.SqlClient

Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits System.Windows.Forms.Form

    Private Sub Imprimir_situacion_revista()

        ' With nothing checked there are no codes or receipts to bind, so the method returns
        ' before the wait cursor is set.
        If Me.lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim ds_situacion As New DataSetSJ_Listados_movimientos_totales_generales
        For Each x As ListViewItem In Me.lvSituacion.CheckedItems
            Dim r As DataSetSJ_Listados_movimientos_totales_generales.SITUACIONES_REVISTARow = ds_situacion.SITUACIONES_REVISTA.NewSITUACIONES_REVISTARow
            ' The code comes from the item's second column, and Short.Parse throws on text that is
            ' not a whole number within the Short range.
            r.CODIGO = Short.Parse(x.SubItems(1).Text)
            ds_situacion.SITUACIONES_REVISTA.AddSITUACIONES_REVISTARow(r)

            ' One query runs per checked code, and each Fill appends to RECIBOS. For example,
            ' checking codes 1 and 3 runs two queries, and RECIBOS ends up holding the rows of
            ' both.
            Using da1 As New SqlDataAdapter("SELECT LEGAJO FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO_SITUACION = @CODIGO_SITUACION", CADENA_CONEXION_SQLSERVER)
                da1.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' Year, month and run number are all split out of the same period text box, so the
                ' query matches the period shown to the user.
                da1.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(Me.txtPeriodo.Text)))
                da1.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(Me.txtPeriodo.Text)))
                da1.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(GetLiquidacionPeriodo(Me.txtPeriodo.Text)))
                da1.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", r.CODIGO)
                da1.Fill(ds_situacion.RECIBOS)
            End Using
        Next

        Dim rpt1 As New crSJ_Totales_generales_liquidacion_situacion
        ' The report's first connection is pointed at the configured server and credentials before
        ' its SITUACIONES_REVISTA table is replaced by the in-memory rows.
        rpt1.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rpt1.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt1.Database.Tables("SITUACIONES_REVISTA").SetDataSource(ds_situacion.SITUACIONES_REVISTA)
        rpt1.Refresh()
        rpt1.VerifyDatabase()
        ' Header values come from the company record for REGISTRO_CUIT and from the period text,
        ' and the second report repeats the same set.
        rpt1.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt1.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt1.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt1.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        rpt1.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        rpt1.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        rpt1.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
        rpt1.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = rpt1

        Dim rpt2 As New crSJ_Totales_generales_liquidacion
        rpt2.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rpt2.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' The second report binds to RECIBOS, the legajos gathered across all checked codes in the
        ' loop above.
        rpt2.Database.Tables("RECIBOS").SetDataSource(ds_situacion.RECIBOS)
        rpt2.Refresh()
        rpt2.VerifyDatabase()
        rpt2.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt2.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt2.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt2.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        rpt2.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        rpt2.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        rpt2.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
        rpt2.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = rpt2

        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        ' The viewer's title joins this form's caption with the caption of the selected tab.
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & Me.tc.TabPages(Me.tc.SelectedIndex).Text
        frmSJ_ReportesViewerTotalesGenerales.Show()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub SeleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripButton.Click
        ' The selected tab's caption picks which list gets checked. A caption matching none of the
        ' four cases leaves every list unchanged, so these strings must equal the tab texts
        ' exactly.
        Dim pest As String = Me.tc.TabPages.Item(Me.tc.SelectedIndex).Text
        Select Case pest
            Case "Agrupado por planilla"
                For Each x As ListViewItem In Me.lvPlanillas.Items
                    x.Checked = True
                Next
            Case "Agrupado por area"
                For Each x As ListViewItem In Me.lvAreas.Items
                    x.Checked = True
                Next
            Case "Agrupado por categoria"
                For Each x As ListViewItem In Me.lvCategorias.Items
                    x.Checked = True
                Next
            Case "Agrupado por situación de revista"
                For Each x As ListViewItem In Me.lvSituacion.Items
                    x.Checked = True
                Next
        End Select
    End Sub

End Class
