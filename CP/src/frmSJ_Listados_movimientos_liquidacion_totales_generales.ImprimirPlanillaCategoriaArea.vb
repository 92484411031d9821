' Builds and shows two linked reports of liquidation receipts for the company in REGISTRO_CUIT and
' the period typed in txtPeriodo, filtered by the planillas, categories or areas the user checked.
' Each of the three routines copies the checked list view items into a table of a fresh typed
' dataset. For each item it also runs a parameterized query on SJ_LIQUIDACIONES_RECIBOS and adds
' the matching LEGAJO values to the dataset's shared RECIBOS table. The selection table feeds a
' summary report placed in crv1, and RECIBOS feeds crSJ_Totales_generales_liquidacion in crv2.
' Both viewers sit on the default instance of frmSJ_ReportesViewerTotalesGenerales, which is then
' maximized, titled and shown.
Imports System.Data.SqlClient

Imports CP.DataSetSJ_Listados_movimientos_totales_generales
Imports CP.DataSetSJ_Listados_movimientos_totales_generales.RECIBOSDataTable

Imports CP.My.Resources



Imports GalteMex

Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs at least one checked item in lvPlanillas. Subitem 1 of each item must hold the area
    ''' code and subitem 3 the planilla number, both as numeric text; otherwise Short.Parse or
    ''' Integer.Parse throws partway through the loop.
    ''' </summary>
    Private Sub Imprimir_planilla()
        ' On an empty selection the routine warns and returns before changing the cursor, querying
        ' or touching the viewer form.
        If lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim ds As DataSetSJ_Listados_movimientos_totales_generales

        ' A new dataset on each call keeps rows from an earlier print out of this one.
        ds = New DataSetSJ_Listados_movimientos_totales_generales

        For Each item As ListViewItem In lvPlanillas.CheckedItems
            Dim dr As DataSetSJ_Listados_movimientos_totales_generales.PLANILLASRow

            dr = ds.PLANILLAS.NewPLANILLASRow
            ' For example, an item whose subitems 1 and 3 read "3" and "120" becomes the row
            ' CODIGO_AREA 3, NUMERO_PLANILLA 120. That same pair then filters the query below.
            dr.CODIGO_AREA = Short.Parse(item.SubItems(1).Text)
            dr.NUMERO_PLANILLA = Integer.Parse(item.SubItems(3).Text)
            ds.PLANILLAS.AddPLANILLASRow(dr)

            ' One query runs per checked item. Fill adds that item's rows to ds.RECIBOS, so after
            ' the loop the table holds the legajos of every checked planilla together.
            Using da As New SqlDataAdapter("SELECT LEGAJO FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                           " AND ANIO = @ANIO" & _
                                           " AND MES = @MES" & _
                                           " AND LIQUIDACION = @LIQUIDACION" & _
                                           " AND CODIGO_AREA = @CODIGO_AREA" & _
                                           " AND NUMERO_PLANILLA = @NUMERO_PLANILLA", CADENA_CONEXION_SQLSERVER)
                ' ANIO, MES and LIQUIDACION come from the same txtPeriodo text that later fills
                ' the report parameters, so the receipts listed and the period printed in the
                ' headers agree.
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                ' The values bound here are read back from the new row rather than reparsed, so
                ' query and summary table use identical codes.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", dr.CODIGO_AREA)
                da.SelectCommand.Parameters.AddWithValue("@NUMERO_PLANILLA", dr.NUMERO_PLANILLA)
                da.Fill(ds.RECIBOS)
            End Using
        Next

        Dim rptListadoPlanilla As New crSJ_Totales_generales_liquidacion_planilla

        ' Connection and logon target the report's first data source and are set before any table
        ' is bound.
        rptListadoPlanilla.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rptListadoPlanilla.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' The in-memory PLANILLAS table becomes the data of the report table of that name. Refresh
        ' and VerifyDatabase run after this binding and before the parameters are set.
        rptListadoPlanilla.Database.Tables("PLANILLAS").SetDataSource(ds.PLANILLAS)
        rptListadoPlanilla.Refresh()
        rptListadoPlanilla.VerifyDatabase()

        ' Parameter names must match those defined in the report. The company name, address and
        ' CUIT are each looked up through oTABLA_CUIT by REGISTRO_CUIT.
        rptListadoPlanilla.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rptListadoPlanilla.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rptListadoPlanilla.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rptListadoPlanilla.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rptListadoPlanilla.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rptListadoPlanilla.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rptListadoPlanilla.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

        ' Application.ProductName is taken from the product attribute of the running assembly.
        rptListadoPlanilla.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The summary report goes to crv1; the receipt detail below goes to crv2 of the same
        ' viewer form.
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = rptListadoPlanilla

        ' The detail report is set up the same way but is fed ds.RECIBOS, the legajos gathered
        ' across all checked items.
        Dim rptListado As New crSJ_Totales_generales_liquidacion

        rptListado.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rptListado.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        rptListado.Database.Tables("RECIBOS").SetDataSource(ds.RECIBOS)
        rptListado.Refresh()
        rptListado.VerifyDatabase()

        rptListado.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rptListado.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rptListado.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rptListado.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rptListado.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rptListado.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rptListado.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

        rptListado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = rptListado

        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized

        ' The title joins this form's caption with the text of the currently selected tab in tc.
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text

        ' The viewer is the default form instance, so each print reuses one window and replaces
        ' both report sources. Show is not modal, so the cursor is restored right away.
        frmSJ_ReportesViewerTotalesGenerales.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same flow as Imprimir_planilla but keyed by category. Each checked item of
    ''' lvCategorias needs a numeric category code in subitem 1.
    ''' </summary>
    Private Sub Imprimir_categoria()
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor

        Dim ds As DataSetSJ_Listados_movimientos_totales_generales

        ds = New DataSetSJ_Listados_movimientos_totales_generales

        For Each item As ListViewItem In lvCategorias.CheckedItems
            Dim dr As DataSetSJ_Listados_movimientos_totales_generales.CATEGORIASRow

            dr = ds.CATEGORIAS.NewCATEGORIASRow
            ' Category codes are parsed as Integer, while area codes elsewhere are parsed as
            ' Short. Text such as "40000" works here but would overflow Short.Parse in the area
            ' routines.
            dr.CODIGO = Integer.Parse(item.SubItems(1).Text)

            ds.CATEGORIAS.AddCATEGORIASRow(dr)

            ' The filter is only company, period and CODIGO_CATEGORIA, with no area or planilla
            ' condition, so each category brings in all of its receipts for the period.
            Using da As New SqlDataAdapter("SELECT LEGAJO FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                           " AND ANIO = @ANIO" & _
                                           " AND MES = @MES" & _
                                           " AND LIQUIDACION = @LIQUIDACION" & _
                                           " AND CODIGO_CATEGORIA = @CODIGO_CATEGORIA", CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                ' The row's CODIGO feeds @CODIGO_CATEGORIA.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", dr.CODIGO)
                da.Fill(ds.RECIBOS)
            End Using
        Next

        Dim rptListadoCategoria As New crSJ_Totales_generales_liquidacion_categoria

        rptListadoCategoria.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rptListadoCategoria.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' The report table name CATEGORIAS must match the report definition for SetDataSource to
        ' find it.
        rptListadoCategoria.Database.Tables("CATEGORIAS").SetDataSource(ds.CATEGORIAS)
        rptListadoCategoria.Refresh()
        rptListadoCategoria.VerifyDatabase()

        rptListadoCategoria.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rptListadoCategoria.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rptListadoCategoria.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rptListadoCategoria.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rptListadoCategoria.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rptListadoCategoria.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rptListadoCategoria.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

        rptListadoCategoria.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The category summary takes the crv1 slot used by the planilla summary in the other
        ' routine.
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = rptListadoCategoria

        Dim rptListado As New crSJ_Totales_generales_liquidacion

        rptListado.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rptListado.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' Every category's legajos appended during the loop reach the detail report together.
        rptListado.Database.Tables("RECIBOS").SetDataSource(ds.RECIBOS)
        rptListado.Refresh()
        rptListado.VerifyDatabase()

        rptListado.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rptListado.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rptListado.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rptListado.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rptListado.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rptListado.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rptListado.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

        rptListado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = rptListado

        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized

        ' The title again names the active tab, which distinguishes the category print from the
        ' other two in the same viewer.
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text

        frmSJ_ReportesViewerTotalesGenerales.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Area variant: each checked item of lvAreas supplies an area code in subitem 1, parsed as
    ''' Short.
    ''' </summary>
    Private Sub Imprimir_area()
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim ds As DataSetSJ_Listados_movimientos_totales_generales

        ds = New DataSetSJ_Listados_movimientos_totales_generales

        For Each item As ListViewItem In lvAreas.CheckedItems
            Dim dr As DataSetSJ_Listados_movimientos_totales_generales.AREASRow

            dr = ds.AREAS.NewAREASRow
            ' An item whose subitem 1 reads "7" yields AREAS.CODIGO 7. That value alone, with no
            ' planilla number, filters the query.
            dr.CODIGO = Short.Parse(item.SubItems(1).Text)
            ds.AREAS.AddAREASRow(dr)

            ' Unlike the planilla query, no NUMERO_PLANILLA condition applies, so every receipt of
            ' the area in the period is listed regardless of planilla.
            Using da As New SqlDataAdapter("SELECT LEGAJO FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                           " AND ANIO = @ANIO" & _
                                           " AND MES = @MES" & _
                                           " AND LIQUIDACION = @LIQUIDACION" & _
                                           " AND CODIGO_AREA = @CODIGO_AREA", CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                ' The Short code is bound directly to @CODIGO_AREA.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", dr.CODIGO)
                da.Fill(ds.RECIBOS)
            End Using
        Next

        Dim rptListadoArea As New crSJ_Totales_generales_liquidacion_area

        rptListadoArea.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rptListadoArea.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' The summary binds the AREAS table by name. The report must define a table called AREAS.
        rptListadoArea.Database.Tables("AREAS").SetDataSource(ds.AREAS)
        rptListadoArea.Refresh()
        rptListadoArea.VerifyDatabase()

        rptListadoArea.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rptListadoArea.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rptListadoArea.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rptListadoArea.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rptListadoArea.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rptListadoArea.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rptListadoArea.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

        rptListadoArea.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The area summary goes to crv1 and the receipt detail goes to crv2, as in the other two
        ' routines.
        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = rptListadoArea

        Dim rptListado As New crSJ_Totales_generales_liquidacion

        rptListado.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rptListado.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        ' RECIBOS holds only LEGAJO values from the loop; the detail report receives those rows
        ' through this binding.
        rptListado.Database.Tables("RECIBOS").SetDataSource(ds.RECIBOS)
        rptListado.Refresh()
        rptListado.VerifyDatabase()

        rptListado.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rptListado.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rptListado.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rptListado.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rptListado.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rptListado.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rptListado.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

        rptListado.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = rptListado

        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized

        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text

        frmSJ_ReportesViewerTotalesGenerales.Show()

        ' The cursor is reset only on this normal path. An exception from parsing, the queries or
        ' the report calls leaves this line unreached.
        Me.Cursor = Cursors.Default
    End Sub

End Class
