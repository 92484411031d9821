' Lets the user choose a payroll period and view or print the monthly payroll book for it, either
' ungrouped or grouped by area, category, situation or liquidation. CargarLV fills four check
' lists from SQL Server with the codes found in that period, all checked, and records the period
' text in periodo_mostrado so that LostFocus reloads only when the text changes. The screen button
' copies the checked rows into a preview form. The print button first runs a letterhead dialog
' that sets MEMBRETE and PAGINA_INICIAL, then calls the Imprimir_* method for the active tab,
' which turns the checked codes into a report selection formula.
Imports System.Data.SqlClient
Imports Sylania_Mensajes_Pantalla.Module1
Imports GalteMex
Imports Sylania_Facturacion_Electronica

''' <summary>
''' Every handler pairs tab indexes 1 to 4 of tc with lvAreas, lvCategorias, lvSituacion and
''' lvLiquidacion in that order. Tab 0 is the ungrouped book and has no list.
''' </summary>
Public Class frmListados_movimientos_mensuales_libro_sueldos

    ''' <summary>
    ''' Whether the printed book carries a letterhead. Only ImpresoraToolStripButton_Click sets it,
    ''' from the letterhead dialog, and each Imprimir_* method passes it as the MEMBRETE report
    ''' parameter.
    ''' </summary>
    Dim MEMBRETE As Boolean
    ''' <summary>
    ''' First page number passed to the reports: the number typed in the letterhead dialog when
    ''' letterhead is chosen, otherwise 1. Both fields keep their last values between prints.
    ''' </summary>
    Dim PAGINA_INICIAL As Integer
    ''' <summary>
    ''' Period text the lists were last loaded (or cleared) for.
    ''' </summary>
    Dim periodo_mostrado As String = ""


    ''' <summary>
    ''' Opens maximized at the top-left corner. The lists load here only when an active year is set;
    ''' otherwise the period box and the lists stay empty until a valid period is typed and the box
    ''' loses focus.
    ''' </summary>
    Private Sub frmListadosMovimientosLibroSueldos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
        If SJ_ANIO_ACTIVADO <> CondicionActivo.NO_ACTIVADO Then
            txtPeriodo.Text = SJ_PERIODO_ACTIVO()
            ' periodo_mostrado is set before CargarLV so that the first LostFocus with unchanged
            ' text does not clear the lists and lose the user's check marks.
            periodo_mostrado = txtPeriodo.Text
            CargarLV()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the four selection lists for the period in txtPeriodo. Each query reads the receipt
    ''' rows of the current REGISTRO_CUIT for that year and month. It keeps only receipts that have
    ''' at least one concept row with TIPO &lt;= 7 under the same company, year, month, liquidation
    ''' and LEGAJO. It then groups by code and description, so each code appears once, sorted by
    ''' code. A period with no such receipts leaves a list empty.
    ''' </summary>
    Private Sub CargarLV()

        ' The lists are cleared first because the loops below only append; without this, rows from
        ' an earlier period would mix with the new ones.
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        lvLiquidacion.Items.Clear()

        Dim dt_area As New DataTable
        Dim dt_categoria As New DataTable
        Dim dt_situacion As New DataTable
        Dim dt_liquidacion As New DataTable

        Me.Cursor = Cursors.WaitCursor

        ' AREAS
        Dim h_area As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, SJ_TABLA_AREAS.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA"
        ' Areas are matched on both REGISTRO_CUIT and code, so each description comes from the
        ' same company's area table. The category and situation tables below are joined on code
        ' alone.
        Using oData_Adapter As New SqlClient.SqlDataAdapter(h_area, CADENA_CONEXION_SQLSERVER)
            oData_Adapter.Fill(dt_area)
        End Using

        ' CATEGORIAS
        Dim h_categoria As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, SJ_TABLA_CATEGORIAS.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_TABLA_CATEGORIAS.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"
        Using oData_Adapter As New SqlClient.SqlDataAdapter(h_categoria, CADENA_CONEXION_SQLSERVER)
            oData_Adapter.Fill(dt_categoria)
        End Using

        Dim H_situacion As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"
        Using oData_Adapter As New SqlClient.SqlDataAdapter(H_situacion, CADENA_CONEXION_SQLSERVER)
            oData_Adapter.Fill(dt_situacion)
        End Using

        'Liquidacion
        Dim H_liquidacion As String = "SELECT SJ_LIQUIDACIONES.LIQUIDACION, SJ_LIQUIDACIONES.DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) GROUP BY SJ_LIQUIDACIONES.LIQUIDACION, SJ_LIQUIDACIONES.DESCRIPCION ORDER BY SJ_LIQUIDACIONES.LIQUIDACION"
        ' Liquidations are joined on company, year, month and liquidation number, so each
        ' description is the one recorded for that period. The code column here keeps the name
        ' LIQUIDACION instead of the CODIGO alias, and its loop reads it by that name.
        Using oData_Adapter As New SqlClient.SqlDataAdapter(H_liquidacion, CADENA_CONEXION_SQLSERVER)
            oData_Adapter.Fill(dt_liquidacion)
        End Using

        'grabo los resultados
        Me.Cursor = Cursors.Default
        ' Each row becomes an item with empty main text, the code in SubItems(1) and the
        ' description in SubItems(2). The Imprimir_* filters read the code from SubItems(1), so
        ' this column order must be kept. Items start checked, so an untouched list means every
        ' code.
        For Each dr As DataRow In dt_area.Rows
            Dim item As ListViewItem
            item = Me.lvAreas.Items.Add("")
            ' DataRow lookup by column name ignores case, so "codigo" finds the CODIGO alias from
            ' the query.
            item.SubItems.Add(dr("codigo").ToString)
            item.SubItems.Add(dr("descripcion").ToString)
            item.Checked = True
        Next

        For Each dr As DataRow In dt_categoria.Rows
            Dim item As ListViewItem
            item = Me.lvCategorias.Items.Add("")
            item.SubItems.Add(dr("codigo").ToString)
            item.SubItems.Add(dr("descripcion").ToString)
            item.Checked = True
        Next

        For Each dr As DataRow In dt_situacion.Rows
            Dim item As ListViewItem
            item = Me.lvSituacion.Items.Add("")
            item.SubItems.Add(dr("codigo").ToString)
            item.SubItems.Add(dr("descripcion").ToString)
            item.Checked = True
        Next

        For Each dr As DataRow In dt_liquidacion.Rows
            Dim item As ListViewItem
            item = Me.lvLiquidacion.Items.Add("")
            item.SubItems.Add(dr("liquidacion").ToString)
            item.SubItems.Add(dr("descripcion").ToString)
            item.Checked = True
        Next

    End Sub


    Private Sub txtPeriodo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Key filtering is left to the shared KeyPressed helper. The text is still tested with
        ' PeriodoOk before any view or print.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shows the period on screen in the preview form for the active tab. Tab 0 needs no selection;
    ''' tabs 1 to 4 refuse to open when their list has no checked row. Each preview form is reached
    ''' through its default instance and disposed once its modal dialog returns, so the next use
    ''' starts from a new form with an empty list.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PantallaToolStripButton.Click
        ' Toolstrip buttons do not take focus, so txtPeriodo can hold text that LostFocus has not
        ' yet handled. Checking it here keeps an invalid period from reaching the preview forms.
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Select Case tc.SelectedIndex
            Case 0
                ' The ungrouped view receives only year and month; no list rows are passed to it.
                With frmListados_movimientos_mensuales_libro_sueldos_pantalla_no_agrupado
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .ShowDialog()
                    .Dispose()
                End With
            Case 1
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListados_movimientos_mensuales_libro_sueldos_pantalla_area
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

                    ' Each checked item is cloned because a ListViewItem can belong to only one
                    ' ListView at a time. Adding the original while it is still in lvAreas would
                    ' throw. The clone carries the code and description subitems.
                    For Each item As ListViewItem In lvAreas.CheckedItems
                        .lv.Items.Add(CType(item.Clone, ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
            Case 2
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListados_movimientos_mensuales_libro_sueldos_pantalla_categoria
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

                    For Each item As ListViewItem In lvCategorias.CheckedItems
                        .lv.Items.Add(CType(item.Clone(), ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
            Case 3
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListados_movimientos_mensuales_libro_sueldos_pantalla_situacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

                    For Each item As ListViewItem In lvSituacion.CheckedItems
                        .lv.Items.Add(CType(item.Clone, ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
            Case 4
                If lvLiquidacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                With frmListados_movimientos_mensuales_libro_sueldos_pantalla_liquidacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)

                    For Each item As ListViewItem In lvLiquidacion.CheckedItems
                        .lv.Items.Add(CType(item.Clone, ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Reloads the lists only when the period text differs from periodo_mostrado. The lists are
    ''' cleared even when the new text is not a valid period, so they never show codes of a period
    ''' other than the one typed. They are refilled only when PeriodoOk accepts the text.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(sender As Object, e As EventArgs) Handles txtPeriodo.LostFocus
        ' Leaving the box with the same text as the period last loaded keeps the lists and
        ' their check marks.
        If periodo_mostrado = txtPeriodo.Text Then
            Exit Sub
        End If
        ' The new text is recorded before it is validated, so leaving the box again with the same
        ' invalid text does nothing more.
        periodo_mostrado = txtPeriodo.Text

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        lvLiquidacion.Items.Clear()

        If PeriodoOk(txtPeriodo.Text) Then
            CargarLV()
        End If
    End Sub


    ''' <summary>
    ''' Checks every row of the active tab's list. Tab 0 has no list, so nothing happens there.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 1
                For Each l As ListViewItem In lvAreas.Items
                    l.Checked = True
                Next
            Case 2
                For Each l As ListViewItem In lvCategorias.Items
                    l.Checked = True
                Next
            Case 3
                For Each l As ListViewItem In lvSituacion.Items
                    l.Checked = True
                Next
            Case 4
                For Each l As ListViewItem In lvLiquidacion.Items
                    l.Checked = True
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Prints the active tab's report. The letterhead dialog must run first because it sets
    ''' MEMBRETE and PAGINA_INICIAL, which the Imprimir_* methods pass to the report. Cancelling the
    ''' dialog leaves both fields as they were and prints nothing.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        ' This local flag holds the dialog's answer so the decision after Dispose does not need to
        ' read the disposed form.
        Dim cancelado As Boolean

        With frmListados_movimientos_liquidacion_libro_sueldos_mebrete
            .ShowDialog()
            If Not .cancelado Then
                If .opConMembrete.Checked Then
                    MEMBRETE = True
                    ' With letterhead, numbering starts at the page number typed in the dialog's
                    ' txtNumero; without it, numbering starts at 1.
                    PAGINA_INICIAL = Integer.Parse(.txtNumero.Text)
                Else
                    MEMBRETE = False
                    PAGINA_INICIAL = 1
                End If
                cancelado = False
            Else
                cancelado = True
            End If
            .Dispose()
        End With

        If cancelado Then
            Exit Sub
        End If

        ' Tabs map to reports as follows: 0 ungrouped, 1 area, 2 category, 3 situation, 4
        ' liquidation. The grouped print methods check their own selection, which happens after
        ' the letterhead dialog has already been answered.
        Select Case tc.SelectedIndex
            Case 0
                Imprimir_no_agrupado()

            Case 1
                Imprimir_area()

            Case 2
                Imprimir_categoria()

            Case 3
                ImprimirAgrupadoSituacion()

            Case 4
                Imprimir_liquidacion()
        End Select

    End Sub

    ''' <summary>
    ''' Prints the ungrouped book for the whole period without adding a selection formula. The main
    ''' report and its CONCEPTOS subreport each get the connection and logon, since each has its own
    ''' data source connection. Unlike the grouped reports, this one passes INTEGRATED_SECURITY to
    ''' SetConnection instead of False.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()

        Me.Cursor = Cursors.WaitCursor

        Dim crRPT As New crMensuales_libro_sueldos

        With crRPT

            .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

            .Subreports("CONCEPTOS").DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
            .Subreports("CONCEPTOS").DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

            ' Every print method sets the parameter values after Refresh and VerifyDatabase, in
            ' the same order.
            .Refresh()
            .VerifyDatabase()

            .SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
            ' Name, address and CUIT text come from oTABLA_CUIT for the current REGISTRO_CUIT.
            .SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            .SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            .SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

            .SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            .SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            .SetParameterValue("IMPRIMIR_TOTAL_MES", True)

            .SetParameterValue("MEMBRETE", MEMBRETE)
            .SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)

            .SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))

            .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
            ' The viewer title joins this form's caption with the active tab's caption.
            frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
            frmReportesViewer.crv.ReportSource = crRPT
            ' ShowDialog blocks until the viewer closes. The report therefore stays open while it
            ' is shown and is closed and disposed only afterwards.
            frmReportesViewer.ShowDialog()

        End With
        crRPT.Close()
        crRPT.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the area-grouped book for the checked areas. When every area is checked, no filter is
    ''' added and the report keeps its own selection formula. Otherwise the checked codes are joined
    ''' with OR into a clause appended to that formula.
    ''' </summary>
    Private Sub Imprimir_area()

        ' Leaving when no row is checked also ensures the loop below runs at least once, so there
        ' is a trailing " OR " to cut.
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim filtroCadena As String = ""
        Dim filtroNombre As String = ""

        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            filtroCadena = " AND ("
            filtroNombre = "AREAS: "
            For Each item As ListViewItem In lvAreas.CheckedItems
                filtroCadena += "{LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & item.SubItems(1).Text & " OR "
                filtroNombre += item.SubItems(1).Text & ", "
            Next
            ' Cutting four characters removes the last " OR ". Example: checked codes 3 and 7 give
            ' " AND ({LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 3 OR
            ' {LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 7)".
            filtroCadena = Strings.Left(filtroCadena, filtroCadena.Length - 4) + ")"
            ' Removes the trailing ", " from the list of codes; for the same example this gives
            ' "AREAS: 3, 7".
            filtroNombre = Strings.Left(filtroNombre, filtroNombre.Length - 2)
        End If

        Dim crRPT As New crMensuales_libro_sueldos_agrupado_area

        With crRPT

            ' This report has one data source connection, set with integrated security off and the
            ' stored login and password.
            .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
            .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            .Refresh()
            .VerifyDatabase()

            .SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
            .SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            .SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            .SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

            .SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            .SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            .SetParameterValue("IMPRIMIR_TOTAL_MES", True)


            .SetParameterValue("MEMBRETE", MEMBRETE)
            .SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)

            .SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))

            .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
            ' The clause begins with " AND (", so it extends the selection formula already in the
            ' report. With all rows checked, filtroCadena is empty and the formula stays as
            ' designed.
            .RecordSelectionFormula = .RecordSelectionFormula + filtroCadena

            frmReportesViewer.crv.ReportSource = crRPT
            frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
            frmReportesViewer.ShowDialog()

        End With
        crRPT.Close()
        crRPT.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same steps as Imprimir_area, but filters on CODIGO_CATEGORIA using the codes
    ''' checked in lvCategorias and prints the category-grouped report.
    ''' </summary>
    Private Sub Imprimir_categoria()

        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim filtroCadena As String = ""
        Dim filtroNombre As String = ""

        ' The filter applies only when some, but not all, categories are checked. Example: codes 2
        ' and 5 checked out of four give " AND ({LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 2 OR
        ' {LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 5)".
        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            filtroCadena = " AND ("
            filtroNombre = "CATEGORIAS: "
            For Each item As ListViewItem In lvCategorias.CheckedItems
                filtroCadena += "{LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & item.SubItems(1).Text & " OR "
                filtroNombre += item.SubItems(1).Text & ", "
            Next
            filtroCadena = Strings.Left(filtroCadena, filtroCadena.Length - 4) + ")"
            filtroNombre = Strings.Left(filtroNombre, filtroNombre.Length - 2)
        End If

        Dim crRPT As New crMensuales_libro_sueldos_agrupado_categoria

        With crRPT

            .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
            .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            .Refresh()
            .VerifyDatabase()

            .SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
            .SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            .SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            .SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

            .SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            .SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            .SetParameterValue("IMPRIMIR_TOTAL_MES", True)


            .SetParameterValue("MEMBRETE", MEMBRETE)
            .SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)

            .SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))

            .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
            ' The category clause is appended to the report's selection formula just as the area
            ' clause is.
            .RecordSelectionFormula = .RecordSelectionFormula + filtroCadena
            frmReportesViewer.crv.ReportSource = crRPT
            frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
            frmReportesViewer.ShowDialog()

        End With
        crRPT.Close()
        crRPT.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same steps as Imprimir_area for the situation-grouped report, filtering on
    ''' CODIGO_SITUACION with the rows checked in lvSituacion.
    ''' </summary>
    Private Sub ImprimirAgrupadoSituacion()

        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim filtroCadena As String = ""
        Dim filtroNombre As String = ""

        ' With every row checked, filtroCadena stays empty, so appending it below leaves the
        ' report's formula unchanged.
        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            filtroCadena = " AND ("
            filtroNombre = "SITUACION DE REVISTA: "
            For Each item As ListViewItem In lvSituacion.CheckedItems
                filtroCadena += "{LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & item.SubItems(1).Text & " OR "
                filtroNombre += item.SubItems(1).Text & ", "
            Next
            filtroCadena = Strings.Left(filtroCadena, filtroCadena.Length - 4) + ")"
            filtroNombre = Strings.Left(filtroNombre, filtroNombre.Length - 2)
        End If

        ' The report object is created only after the selection has been checked and the filter
        ' built.
        Dim crRPT As New crMensuales_libro_sueldos_agrupado_situacion_revista

        With crRPT

            .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
            .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            .Refresh()
            .VerifyDatabase()

            .SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
            .SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            .SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            .SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

            .SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            .SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            .SetParameterValue("IMPRIMIR_TOTAL_MES", True)

            .SetParameterValue("MEMBRETE", MEMBRETE)
            .SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)

            .SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))

            .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
            .RecordSelectionFormula = .RecordSelectionFormula + filtroCadena
            frmReportesViewer.crv.ReportSource = crRPT
            frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
            frmReportesViewer.ShowDialog()

        End With
        crRPT.Close()
        crRPT.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Follows the same pattern for the liquidation-grouped report. The filter field is
    ''' LIQUIDACION, and the values are the liquidation numbers that CargarLV placed in SubItems(1).
    ''' </summary>
    Private Sub Imprimir_liquidacion()

        If lvLiquidacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim filtroCadena As String = ""
        Dim filtroNombre As String = ""

        ' With a single checked number such as 2, the clause becomes " AND
        ' ({LIQUIDACIONES_RECIBOS.LIQUIDACION} = 2)" once the trailing " OR " is cut.
        If lvLiquidacion.CheckedItems.Count <> lvLiquidacion.Items.Count Then
            filtroCadena = " AND ("
            filtroNombre = "LIQUIDACION: "
            For Each item As ListViewItem In lvLiquidacion.CheckedItems
                filtroCadena += "{LIQUIDACIONES_RECIBOS.LIQUIDACION} = " & item.SubItems(1).Text & " OR "
                filtroNombre += item.SubItems(1).Text & ", "
            Next
            filtroCadena = Strings.Left(filtroCadena, filtroCadena.Length - 4) + ")"
            filtroNombre = Strings.Left(filtroNombre, filtroNombre.Length - 2)
        End If

        Dim crRPT As New crMensuales_libro_sueldos_agrupado_liquidacion

        With crRPT

            .DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
            .DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
            .Refresh()
            .VerifyDatabase()

            .SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
            .SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            .SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            .SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

            .SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
            .SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
            .SetParameterValue("IMPRIMIR_TOTAL_MES", True)

            .SetParameterValue("MEMBRETE", MEMBRETE)
            .SetParameterValue("PAGINA_INICIAL", PAGINA_INICIAL)

            .SetParameterValue("TITULO_LIBRO_SUELDOS", oTABLA_CUIT.SELECT_TITULO_LIBRO_SUELDOS(REGISTRO_CUIT))

            .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            .RecordSelectionFormula = .RecordSelectionFormula + filtroCadena
            frmReportesViewer.crv.ReportSource = crRPT
            frmReportesViewer.Text = Me.Text + " - " + tc.TabPages(tc.SelectedIndex).Text
            frmReportesViewer.ShowDialog()

        End With
        ' The report is closed and disposed after the modal viewer returns, as in the other print
        ' methods.
        crRPT.Close()
        crRPT.Dispose()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Unchecks every row of the active tab's list; tab 0 is ignored. An all-unchecked list makes
    ''' the screen and print buttons stop with the selection message.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 1
                For Each l As ListViewItem In lvAreas.Items
                    l.Checked = False
                Next
            Case 2
                For Each l As ListViewItem In lvCategorias.Items
                    l.Checked = False
                Next
            Case 3
                For Each l As ListViewItem In lvSituacion.Items
                    l.Checked = False
                Next
            Case 4
                For Each l As ListViewItem In lvLiquidacion.Items
                    l.Checked = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Closes the form from the toolstrip exit button.
    ''' </summary>
    Private Sub SalirToolStripButton_Click_1(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
