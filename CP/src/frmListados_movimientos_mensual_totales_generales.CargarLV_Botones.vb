' Loads the checkable lists of payroll sheets, areas, categories and employment situations for one
' month of the current REGISTRO_CUIT, and sends the ticked rows of the selected tab to a screen
' form, an Excel export or a printed report. A changed, valid period in txtPeriodo triggers
' CargarLV when the box loses focus, and periodo_mostrado records the last loaded period so the
' lists are reloaded only when it changes. Each toolbar handler checks the period again and then
' branches on tc.SelectedIndex, where tabs 0 to 3 are sheets, areas, categories and situations.
' The checked items of the four ListViews are the state all outputs share. Printing sheets turns
' those checked rows into a report selection formula.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmListados_movimientos_mensual_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs four parameterized queries, each filtered by REGISTRO_CUIT and by the year and month
    ''' that GetAnioPeriodo and GetMesPeriodo take from txtPeriodo. It fills one DataTable per query
    ''' and then one ListView per table, with every item ticked. It does not check the period
    ''' itself; txtPeriodo_LostFocus calls it only after PeriodoOk passes.
    ''' </summary>
    Private Sub CargarLV()
        lvPlanillas.Items.Clear()
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        Dim dt_lvPlanillas As New DataTable
        Dim dt_lvAreas As New DataTable
        Dim dt_lvCategorias As New DataTable
        Dim dt_lvSituacion As New DataTable

        ' The wait cursor covers only the four database round trips; the ListView filling below
        ' runs after it is reset.
        Me.Cursor = Cursors.WaitCursor

        ' PERIODO is built as a zero-padded month plus year, for example MES 3 and ANIO 2024 give
        ' STR "3", then '003', then RIGHT 2 = '03', giving '03/2024'. GROUP BY over every selected
        ' column yields one row per distinct sheet. Unlike the three queries below, this one has
        ' no TIPO <= 9 concept filter.
        Dim sql_planilla As String = "SELECT RIGHT('00' + LTRIM(STR(MES)), 2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, NUMERO_PLANILLA " & _
                       "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                       "INNER JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                       "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
                       "GROUP BY RIGHT('00' + LTRIM(STR(MES)), 2) + '/' + LTRIM(STR(ANIO)), LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION, NUMERO_PLANILLA " & _
                       "ORDER BY RIGHT('00' + LTRIM(STR(MES)), 2) + '/' + LTRIM(STR(ANIO)), LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION, NUMERO_PLANILLA"
        ' The adapter opens and closes its own connection inside Fill, and Using disposes it when
        ' the block ends.
        Using da As New SqlDataAdapter(sql_planilla, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
            da.Fill(dt_lvPlanillas)
        End Using

        ' Keeps only areas that have at least one receipt in the month carrying a concept with
        ' TIPO <= 9. The area table is joined on both REGISTRO_CUIT and code.
        Dim sql_areas As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, SJ_TABLA_AREAS.DESCRIPCION " & _
                       "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                       "INNER JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                       "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
                       "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
                       "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION " & _
                       "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA"
        Using da As New SqlDataAdapter(sql_areas, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
            da.Fill(dt_lvAreas)
        End Using

        ' The categories table is joined on CODIGO only, without REGISTRO_CUIT.
        Dim sql_categorias As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
               "FROM SJ_LIQUIDACIONES_RECIBOS " & _
               "INNER JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " & _
               "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
               "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
               "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
               "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"
        Using da As New SqlDataAdapter(sql_categorias, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
            da.Fill(dt_lvCategorias)
        End Using

        ' The EXISTS clause compares the concept's REGISTRO_CUIT with @REGISTRO_CUIT rather than
        ' with the outer row. Because the outer WHERE already fixes the receipt to that same
        ' value, the result matches the correlated form used in the area and category queries.
        Dim sql_situacion As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
               "FROM SJ_LIQUIDACIONES_RECIBOS " & _
               "INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " & _
               "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
               "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
               "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
               "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"
        Using da As New SqlDataAdapter(sql_situacion, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
            da.Fill(dt_lvSituacion)
        End Using

        Me.Cursor = Cursors.Default


        ' Each item's own text is empty, so data starts at SubItems(1). Code and description sit
        ' at indexes 1 and 2, and any code reading these items indexes from 1.
        For Each dr As DataRow In dt_lvSituacion.Rows
            Dim lvi As ListViewItem = lvSituacion.Items.Add("")

            lvi.SubItems.Add(dr("codigo").ToString)
            lvi.SubItems.Add(dr("descripcion").ToString)

            lvi.Checked = True
        Next
        ' Sheet items hold liquidation at SubItems(1), area code at (2), area description at (3)
        ' and sheet number at (4). Imprimir_planilla relies on exactly these positions.
        For Each dr As DataRow In dt_lvPlanillas.Rows
            Dim lvi As ListViewItem = lvPlanillas.Items.Add("")

            lvi.SubItems.Add(dr("liquidacion").ToString)
            lvi.SubItems.Add(dr("codigo_area").ToString)
            lvi.SubItems.Add(dr("descripcion_area").ToString)
            ' Pads the sheet number to six digits, so 12 becomes "000012". This text is what later
            ' appears in the print filter and subtitle.
            lvi.SubItems.Add(Format(dr("numero_planilla"), "000000"))

            lvi.Checked = True
        Next
        For Each dr As DataRow In dt_lvAreas.Rows
            Dim lvi As ListViewItem = lvAreas.Items.Add("")

            lvi.SubItems.Add(dr("codigo").ToString)
            lvi.SubItems.Add(dr("descripcion").ToString)

            lvi.Checked = True
        Next
        For Each dr As DataRow In dt_lvCategorias.Rows
            Dim lvi As ListViewItem = lvCategorias.Items.Add("")

            lvi.SubItems.Add(dr("codigo").ToString)
            lvi.SubItems.Add(dr("descripcion").ToString)

            lvi.Checked = True
        Next
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An empty string from Buscar means nothing was chosen, and the period is left as it was.
        Dim periodo As String = oSJ_Buscar_periodo.Buscar(True, True)

        If Not periodo = "" Then
            txtPeriodo.Text = periodo
            txtPeriodo.Focus()
            SendTab()
        End If
    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        ' The period is checked again here because the lists may still hold rows while the box
        ' shows text that fails PeriodoOk.
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()

            Exit Sub
        End If

        Dim indice As Integer = tc.SelectedIndex

        ' Tab order fixes the mapping: 0 sheets, 1 areas, 2 categories, 3 situations. Any other
        ' index does nothing.
        Select Case indice
            Case 0
                If lvPlanillas.CheckedItems.Count = 0 Then

                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                End If

                ' Uses the form's default instance. Disposing it after the dialog closes means the
                ' next access creates a new instance, so its lv starts empty instead of piling up
                ' items from earlier runs.
                With frmListados_movimientos_mensual_totales_pantalla_planilla
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

                    For Each lvi As ListViewItem In lvPlanillas.CheckedItems
                        ' Each item is cloned because a ListViewItem can belong to only one
                        ' ListView at a time, and adding the original would fail.
                        .lv.Items.Add(DirectCast(lvi.Clone, ListViewItem))
                    Next

                    ' ShowDialog blocks until the screen form closes, so Dispose runs only
                    ' afterwards.
                    .ShowDialog()
                    .Dispose()
                End With
            Case 1
                If lvAreas.CheckedItems.Count = 0 Then

                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                End If

                With frmListados_movimientos_mensual_totales_pantalla_area
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

                    For Each lvi As ListViewItem In lvAreas.CheckedItems
                        .lv.Items.Add(DirectCast(lvi.Clone, ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
            Case 2
                If lvCategorias.CheckedItems.Count = 0 Then

                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                End If

                With frmListados_movimientos_mensual_totales_pantalla_categoria
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

                    For Each lvi As ListViewItem In lvCategorias.CheckedItems
                        .lv.Items.Add(DirectCast(lvi.Clone, ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
            Case 3
                If lvSituacion.CheckedItems.Count = 0 Then

                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                End If

                With frmListados_movimientos_mensual_totales_pantalla_situacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

                    For Each lvi As ListViewItem In lvSituacion.CheckedItems
                        .lv.Items.Add(DirectCast(lvi.Clone, ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Same period check and tab mapping as the screen button. Each export routine receives no
    ''' arguments and reads the form's state directly.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()

            Exit Sub
        End If

        Dim indice As Integer = tc.SelectedIndex

        Select Case indice
            Case 0
                Exportar_excel_planilla()
            Case 1
                Exportar_excel_area()
            Case 2
                Exportar_excel_categoria()
            Case 3
                Exportar_excel_situacion()
        End Select
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting all the text makes typing replace the whole period instead of inserting into
        ' it.
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        ' F3 opens the period search. Setting Handled stops the key from being processed any
        ' further.
        If e.KeyCode = Keys.F3 Then
            e.Handled = True

            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' Comparing with periodo_mostrado skips the reload when focus leaves without a change. The
        ' lists are cleared even if the new text is invalid, so rows from another month never stay
        ' visible.
        If Not txtPeriodo.Text = periodo_mostrado Then
            lvPlanillas.Items.Clear()
            lvAreas.Items.Clear()
            lvCategorias.Items.Clear()
            lvSituacion.Items.Clear()

            If PeriodoOk(txtPeriodo.Text) Then
                CargarLV()

                ' SeleccionarTodoToolStripButton_Click runs after CargarLV, once the lists have
                ' been refilled.
                SeleccionarTodoToolStripButton_Click(sender, e)

                ' Updated only on a successful load, so an invalid period leaves the last loaded
                ' one recorded and the next valid entry still triggers a reload.
                periodo_mostrado = txtPeriodo.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same period check and tab dispatch as the screen and Excel buttons, routed to the print
    ''' routines.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()

            Exit Sub
        End If

        Dim indice As Integer = tc.SelectedIndex

        Select Case indice
            Case 0
                Imprimir_planilla()
            Case 1
                Imprimir_area()
            Case 2
                Imprimir_categoria()
            Case 3
                Imprimir_situacion()
        End Select
    End Sub

    ''' <summary>
    ''' Builds two Crystal Reports for the month with the same parameters and the same filter from
    ''' the ticked sheets. It loads them into crv1 and crv2 of frmSJ_ReportesViewerTotalesGenerales
    ''' and shows that viewer.
    ''' </summary>
    Private Sub Imprimir_planilla()
        If lvPlanillas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor


        Dim formula_planillas As String = ""
        Dim subtitulo As String = ""

        ' When every sheet is ticked, no filter is added and the subtitle stays empty, so the
        ' reports use their own selection formula unchanged.
        If lvPlanillas.CheckedItems.Count <> lvPlanillas.Items.Count Then
            formula_planillas = " AND ("
            subtitulo = "PLANILLAS: "

            For Each lvi As ListViewItem In lvPlanillas.CheckedItems
                ' Each ticked sheet adds a triple condition ending in " OR ". AND binds tighter
                ' than OR in the formula, so each liquidation, area and sheet triple is tested as
                ' one unit.
                formula_planillas &= "{SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & lvi.SubItems(1).Text & " AND {SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & lvi.SubItems(2).Text & " AND {SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA} = " & lvi.SubItems(4).Text & " OR "
                subtitulo &= lvi.SubItems(4).Text & ", "
            Next
            formula_planillas = Strings.Left(formula_planillas, formula_planillas.Length - 4) & ")"
            subtitulo = Strings.Left(subtitulo, subtitulo.Length - 2)
        End If

        Dim reporte As New crSJ_Mensuales_totales_generales_planilla

        ' The connection and logon are set at run time from the application's SQL Server settings.
        ' Refresh and VerifyDatabase then run before the parameters are assigned.
        reporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        reporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        reporte.Refresh()
        reporte.VerifyDatabase()

        reporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ' Company name, address and CUIT are looked up through oTABLA_CUIT from the same
        ' REGISTRO_CUIT used for the report filter.
        reporte.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        reporte.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        reporte.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        reporte.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        reporte.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        reporte.SetParameterValue("SUBTITULO", subtitulo)
        reporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The sheet filter is appended to the report's own selection formula, so it can only
        ' narrow what the report already selects.
        reporte.RecordSelectionFormula = reporte.RecordSelectionFormula & formula_planillas


        frmSJ_ReportesViewerTotalesGenerales.crv1.ReportSource = reporte

        ' The second report gets the same parameters and the same sheet filter as the first, so
        ' both viewers cover the same sheets and month.
        Dim reporte_situaciones As New crSJ_Mensuales_totales_generales
        reporte_situaciones.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        reporte_situaciones.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        reporte_situaciones.Refresh()
        reporte_situaciones.VerifyDatabase()
        reporte_situaciones.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        reporte_situaciones.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        reporte_situaciones.Refresh()
        reporte_situaciones.VerifyDatabase()

        reporte_situaciones.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        reporte_situaciones.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        reporte_situaciones.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        reporte_situaciones.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        reporte_situaciones.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        reporte_situaciones.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        reporte_situaciones.SetParameterValue("SUBTITULO", subtitulo)
        reporte_situaciones.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        reporte_situaciones.RecordSelectionFormula = reporte_situaciones.RecordSelectionFormula & formula_planillas

        frmSJ_ReportesViewerTotalesGenerales.crv2.ReportSource = reporte_situaciones


        frmSJ_ReportesViewerTotalesGenerales.WindowState = FormWindowState.Maximized
        ' The viewer title joins this form's title with the selected tab's text.
        frmSJ_ReportesViewerTotalesGenerales.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        ' Show is modeless, so this method returns and restores the cursor while the viewer stays
        ' open.
        frmSJ_ReportesViewerTotalesGenerales.Show()

        Me.Cursor = Cursors.Default
    End Sub

End Class
