' Shows concept totals over a period range: on load it fills one grid and one set of totals for
' all areas listed in lv, and choosing an area in lv fills a second grid and set of totals for
' that area alone. Both paths run the same kind of SQL Server query. It sums CANTIDAD and MONTO
' per concept CODIGO and TIPO for REGISTRO_CUIT between desde and hasta. Each result row is then
' copied into an in-memory table, where the amount lands in a column chosen by TIPO. Running sums
' per TIPO feed the text boxes, including a net figure and a figure that adds contributions
' instead of subtracting retentions.
Imports GalteMex

Public Class frmSJ_Listados_movimientos_periodoS_totales_generales_pantalla_area

    ''' <summary>
    ''' Start of the period range. Both handlers pass it through GetPeriodoYYYYMM before it reaches
    ''' the query, so it must be set before Load runs.
    ''' </summary>
    Public desde As String
    ''' <summary>
    ''' Inclusive end of the period range, used the same way as desde.
    ''' </summary>
    Public hasta As String

    ''' <summary>
    ''' Builds the all-areas grid and totals once, using every item in lv at load time as the area
    ''' filter.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGeneralesAgrupadoArea_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtx As New DataTable

        ' Each row fills only the amount column that matches its TIPO and leaves the others null,
        ' so the grid shows each concept under one heading; ORDEN holds the sort key computed
        ' below.
        dtx.Columns.Add("ORDEN", GetType(Integer))
        dtx.Columns.Add("CODIGO", GetType(Integer))
        dtx.Columns.Add("DESCRIPCION", GetType(String))
        dtx.Columns.Add("CANTIDAD", GetType(Decimal))
        dtx.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtx.Columns.Add("SAC", GetType(Decimal))
        dtx.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtx.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtx.Columns.Add("RETENCION", GetType(Decimal))
        dtx.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtx.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim dt As New DataTable
        Dim o As ListViewItem
        Dim areas As New List(Of String)

        ' Builds an OR group with one numbered parameter per area rather than splicing area codes
        ' into the SQL text.
        Dim xWhereC As String = "("
        xWhereC = "("
        For Each o In lv.Items
            ' areas.Count is read before the Add, so the first item gets @area0 and its code lands
            ' at areas(0); the binding loop further down depends on this pairing. The area code is
            ' taken from the item's second column.
            xWhereC = xWhereC & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @area" & areas.Count.ToString & " OR "
            areas.Add(o.SubItems(1).Text)
        Next
        ' Removes the trailing " OR " (four characters) and closes the group, so two items give
        ' (... = @area0 OR ... = @area1). With no items the filter is dropped and the else branch
        ' below covers every area.
        If areas.Count > 0 Then
            xWhereC = Microsoft.VisualBasic.Strings.Left(xWhereC, xWhereC.Length - 4) + ")"
        Else
            xWhereC = ""
        End If

        Dim cSQL As String
        Dim nError As Boolean

        cSQL = ""
        If xWhereC <> "" Then
            ' The correlated subquery takes the first DESCRIPCION the server returns for that code
            ' within the period. ANIO and MES are turned into text as the year, then '/', then a
            ' two-digit month (month 7 becomes '07'), so text comparison against @desde and @hasta
            ' orders periods correctly.
            cSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta) AS DESCRIPCION, "
            cSQL = cSQL & "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO "
            cSQL = cSQL & "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS "
            cSQL = cSQL & "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO "
            ' The area group is wrapped in another pair of parentheses so its ORs cannot bind with
            ' the surrounding ANDs. TIPO <= 9 keeps rows to the types the Select Case handles.
            ' Grouping by REGISTRO_CUIT and CODIGO is what lets the description subquery refer to
            ' them.
            cSQL = cSQL & "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND (" & xWhereC & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        Else
            ' Same query without the area condition, used when lv had no items.
            cSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta) AS DESCRIPCION, "
            cSQL = cSQL & "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO "
            cSQL = cSQL & "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS "
            cSQL = cSQL & "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO "
            cSQL = cSQL & "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        End If

        nError = False

        Cursor = Cursors.WaitCursor

        Using da As New System.Data.SqlClient.SqlDataAdapter(cSQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            ' The bounds are compared as text, so the converted values must have the same year,
            ' slash, two-digit month layout that the SQL builds from ANIO and MES.
            da.SelectCommand.Parameters.AddWithValue("@desde", GalteMex.Module1.GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GalteMex.Module1.GetPeriodoYYYYMM(hasta))
            ' Binds one value per @areaN placeholder, in the same order the placeholders were
            ' written.
            For i As Integer = 0 To areas.Count - 1
                da.SelectCommand.Parameters.AddWithValue("@area" & i.ToString, areas(i))
            Next
            da.Fill(dt)
        End Using

        Cursor = Cursors.Default

        If Not nError Then

            Dim dr As DataRow

            ' One accumulator per TIPO. Types 2 and 5 are kept in separate _r sums so that the
            ' totals can subtract type 2 and add type 5.
            Dim _remunerativo As Decimal = 0
            Dim _remunerativo_r As Decimal = 0
            Dim _sac As Decimal = 0
            Dim _no_remunerativo As Decimal = 0
            Dim _no_remunerativo_r As Decimal = 0
            Dim _asignacionfamiliar As Decimal = 0
            Dim _retencion As Decimal = 0
            Dim _contribucion As Decimal = 0
            Dim _provision_sac As Decimal = 0

            For Each dr In dt.Rows
                Dim drNew As DataRow
                Dim tipo_concepto As UShort

                drNew = dtx.NewRow()
                drNew("codigo") = dr("codigo")
                drNew("descripcion") = dr("descripcion")
                drNew("cantidad") = dr("suma_cantidad")
                ' Default key for types 1 and 2: TIPO times ten million plus the code, so tipo 1
                ' code 150 gives 10000150. Cases 3 to 9 replace it with their own band.
                drNew("orden") = (10000000 * CInt(dr("tipo"))) + CLng(dr("codigo"))

                ' The TIPO value is converted to UShort here, and the Select Case matches on that
                ' converted value.
                tipo_concepto = dr("tipo")

                Select Case tipo_concepto
                    Case 1
                        drNew("remunerativo") = dr("suma_monto")
                        _remunerativo = _remunerativo + CDec(dr("suma_monto"))

                    Case 2

                        ' A type 2 amount is shown as a negative value under REMUNERATIVO, but its
                        ' accumulator keeps it positive and the total subtracts it. For example,
                        ' type 1 sums of 5000 and type 2 sums of 800 show a remunerativo total of
                        ' 4,200.00.
                        drNew("remunerativo") = -CDec(dr("suma_monto"))
                        _remunerativo_r = _remunerativo_r + CDec(dr("suma_monto"))

                    Case 3

                        ' For types 3 to 9 the band is (TIPO - 1) times ten million, so tipo 3
                        ' code 150 gives 20000150 and sorts among the type 2 keys by code.
                        drNew("orden") = 20000000 + CLng(dr("codigo"))
                        drNew("sac") = dr("suma_monto")
                        _sac = _sac + CDec(dr("suma_monto"))

                    Case 4

                        drNew("orden") = 30000000 + CLng(dr("codigo"))
                        drNew("no_remunerativo") = dr("suma_monto")
                        _no_remunerativo = _no_remunerativo + CDec(dr("suma_monto"))

                    Case 5

                        drNew("orden") = 40000000 + CLng(dr("codigo"))
                        ' Type 5 shares the NO_REMUNERATIVO column with type 4 but uses the next
                        ' band, so it sorts after all type 4 rows.
                        drNew("no_remunerativo") = dr("suma_monto")
                        _no_remunerativo_r = _no_remunerativo_r + CDec(dr("suma_monto"))


                    Case 6

                        drNew("orden") = 50000000 + CLng(dr("codigo"))
                        drNew("asignacion_familiar") = dr("suma_monto")
                        _asignacionfamiliar = _asignacionfamiliar + CDec(dr("suma_monto"))

                    Case 7

                        drNew("orden") = 60000000 + CLng(dr("codigo"))
                        drNew("retencion") = dr("suma_monto")
                        _retencion = _retencion + CDec(dr("suma_monto"))

                    Case 8

                        drNew("orden") = 70000000 + CLng(dr("codigo"))
                        drNew("contribucion") = dr("suma_monto")
                        _contribucion = _contribucion + CDec(dr("suma_monto"))

                    Case 9

                        drNew("orden") = 80000000 + CLng(dr("codigo"))
                        drNew("provision_sac") = dr("suma_monto")
                        _provision_sac = _provision_sac + CDec(dr("suma_monto"))

                End Select

                dtx.Rows.Add(drNew)

            Next

            Dim bsx As New BindingSource
            bsx.DataSource = dtx
            ' Sorting happens in the BindingSource view, so the grid shows rows by ORDEN while dtx
            ' keeps them in query order.
            bsx.Sort = "ORDEN"

            ' Columns are not generated from dtx, so the grid shows only the columns already
            ' defined on the control.
            dgTotal.AutoGenerateColumns = False
            dgTotal.DataSource = bsx

            'remunerativo
            txtTotal_remunerativo.Text = Format(_remunerativo - _remunerativo_r, "#,###,##0.00")

            'sac
            txtTotal_sac.Text = Format(_sac, "#,###,##0.00")

            'no_remunerativo
            txtTotal_no_remunerativo.Text = Format(_no_remunerativo + _no_remunerativo_r, "#,###,##0.00")

            'asignacion familair
            txtTotal_asignacion_familiar.Text = Format(_asignacionfamiliar, "#,###,##0.00")

            'retencion
            txtTotal_retencion.Text = Format(_retencion, "#,###,##0.00")

            'contribucion
            txtTotal_contribucion.Text = Format(_contribucion, "#,###,##0.00")

            ' Net is the remunerativo balance plus SAC, both non-remunerative sums and family
            ' allowance, minus retentions. For example, remunerativo 1000, type 2 100,
            ' no_remunerativo 50, allowance 20 and retention 170 give 800.00. Provision SAC takes
            ' no part.
            txtTotal_neto.Text = Format(_remunerativo - _remunerativo_r + _sac + _no_remunerativo + _no_remunerativo_r + _asignacionfamiliar - _retencion, "#,###,##0.00")
            ' Same base as the net figure, but contributions are added and retentions are left
            ' out. With the numbers above and contributions of 200, this gives 1,170.00.
            txtTotal_compromiso.Text = Format(_remunerativo - _remunerativo_r + _sac + _no_remunerativo + _no_remunerativo_r + _asignacionfamiliar + _contribucion, "#,###,##0.00")

            'provision_sac
            txtTotal_provision_sac.Text = Format(_provision_sac, "#,###,##0.00")

        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the per-area grid and totals for the first selected area. The event also fires when
    ''' the selection is cleared, which is handled just below.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' Everything from the previous selection is cleared first, so an empty selection never
        ' leaves stale figures on screen.
        dgAgrupado.DataSource = Nothing

        'totales agrupados
        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""
        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""

        ' With nothing selected the status shows zero records and the query is skipped.
        If lv.SelectedItems.Count = 0 Then
            RegistrosToolStripStatusLabel.Text = "Registros: 0"
            Exit Sub
        End If

        Dim dtxs As New DataTable

        dtxs.Columns.Add("ORDEN", GetType(Integer))
        dtxs.Columns.Add("CODIGO", GetType(Integer))
        dtxs.Columns.Add("DESCRIPCION", GetType(String))
        dtxs.Columns.Add("CANTIDAD", GetType(Decimal))
        dtxs.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtxs.Columns.Add("SAC", GetType(Decimal))
        dtxs.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtxs.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtxs.Columns.Add("RETENCION", GetType(Decimal))
        dtxs.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtxs.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim dt As New DataTable

        ' Only the first selected item is used. Its second column holds the area code bound to
        ' @area.
        Dim o As ListViewItem = lv.SelectedItems(0)

        Dim cSQL As String

        cSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO "
        cSQL = cSQL & "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS "
        ' Only concepts whose code has a row in SJ_TABLA_CONCEPTOS are summed, unlike the load
        ' query, which has no such join.
        cSQL = cSQL & "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO "
        cSQL = cSQL & "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO "
        ' Same period and type filters as the load query, restricted to a single area. No
        ' description column is selected here; each row's description is fetched separately below.
        cSQL = cSQL & "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @area AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        Cursor = Cursors.WaitCursor

        Using da As New System.Data.SqlClient.SqlDataAdapter(cSQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@desde", GalteMex.Module1.GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GalteMex.Module1.GetPeriodoYYYYMM(hasta))
            da.SelectCommand.Parameters.AddWithValue("@area", o.SubItems(1).Text)
            da.Fill(dt)
        End Using

        Cursor = Cursors.Default

        Dim dr As DataRow

        Dim _remunerativo As Decimal = 0
        Dim _remunerativo_r As Decimal = 0
        Dim _sac As Decimal = 0
        Dim _no_remunerativo As Decimal = 0
        Dim _no_remunerativo_r As Decimal = 0
        Dim _asignacionfamiliar As Decimal = 0
        Dim _retencion As Decimal = 0
        Dim _contribucion As Decimal = 0
        Dim _provision_sac As Decimal = 0

        For Each dr In dt.Rows
            Dim drNew As DataRow
            Dim tipo_concepto As UShort

            drNew = dtxs.NewRow()
            drNew("codigo") = dr("codigo")
            ' SELECT_DESCRIPCION is called once for each result row, with the unconverted desde
            ' and hasta strings and the code.
            drNew("descripcion") = GalteMex.oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.SELECT_DESCRIPCION(desde, hasta, CLng(dr("codigo")))
            drNew("cantidad") = dr("suma_cantidad")
            ' Same ORDEN bands and TIPO-to-column mapping as in the load handler, so both grids
            ' sort and split amounts the same way.
            drNew("orden") = (10000000 * CInt(dr("tipo"))) + CLng(dr("codigo"))

            tipo_concepto = dr("tipo")

            Select Case tipo_concepto
                Case 1
                    drNew("remunerativo") = dr("suma_monto")
                    _remunerativo = _remunerativo + CDec(dr("suma_monto"))

                Case 2

                    drNew("remunerativo") = -CDec(dr("suma_monto"))
                    _remunerativo_r = _remunerativo_r + CDec(dr("suma_monto"))

                Case 3

                    drNew("orden") = 20000000 + CLng(dr("codigo"))
                    drNew("sac") = dr("suma_monto")
                    _sac = _sac + CDec(dr("suma_monto"))

                Case 4

                    drNew("orden") = 30000000 + CLng(dr("codigo"))
                    drNew("no_remunerativo") = dr("suma_monto")
                    _no_remunerativo = _no_remunerativo + CDec(dr("suma_monto"))

                Case 5

                    drNew("orden") = 40000000 + CLng(dr("codigo"))
                    drNew("no_remunerativo") = dr("suma_monto")
                    _no_remunerativo_r = _no_remunerativo_r + CDec(dr("suma_monto"))


                Case 6

                    drNew("orden") = 50000000 + CLng(dr("codigo"))
                    drNew("asignacion_familiar") = dr("suma_monto")
                    _asignacionfamiliar = _asignacionfamiliar + CDec(dr("suma_monto"))

                Case 7

                    drNew("orden") = 60000000 + CLng(dr("codigo"))
                    drNew("retencion") = dr("suma_monto")
                    _retencion = _retencion + CDec(dr("suma_monto"))

                Case 8

                    drNew("orden") = 70000000 + CLng(dr("codigo"))
                    drNew("contribucion") = dr("suma_monto")
                    _contribucion = _contribucion + CDec(dr("suma_monto"))

                Case 9

                    drNew("orden") = 80000000 + CLng(dr("codigo"))
                    drNew("provision_sac") = dr("suma_monto")
                    _provision_sac = _provision_sac + CDec(dr("suma_monto"))

            End Select

            dtxs.Rows.Add(drNew)

        Next

        Dim bsx As New BindingSource
        bsx.DataSource = dtxs
        ' Sorts the view by ORDEN without reordering dtxs itself.
        bsx.Sort = "ORDEN"

        dgAgrupado.AutoGenerateColumns = False
        dgAgrupado.DataSource = bsx

        'remunerativo
        txtTotal_agrupado_remunerativo.Text = Format(_remunerativo - _remunerativo_r, "#,###,##0.00")

        'sac
        txtTotal_agrupado_sac.Text = Format(_sac, "#,###,##0.00")

        'no_remunerativo
        txtTotal_agrupado_no_remunerativo.Text = Format(_no_remunerativo + _no_remunerativo_r, "#,###,##0.00")

        'asignacion familair
        txtTotal_agrupado_asignacion_familiar.Text = Format(_asignacionfamiliar, "#,###,##0.00")

        'retencion
        txtTotal_agrupado_retencion.Text = Format(_retencion, "#,###,##0.00")

        'contribucion
        txtTotal_agrupado_contribucion.Text = Format(_contribucion, "#,###,##0.00")

        ' Net and cost figures use the same formulas as the all-areas totals, applied to this
        ' area's sums.
        txtTotal_agrupado_neto.Text = Format(_remunerativo - _remunerativo_r + _sac + _no_remunerativo + _no_remunerativo_r + _asignacionfamiliar - _retencion, "#,###,##0.00")
        txtTotal_agrupado_compromiso.Text = Format(_remunerativo - _remunerativo_r + _sac + _no_remunerativo + _no_remunerativo_r + _asignacionfamiliar + _contribucion, "#,###,##0.00")

        'provision_sac
        txtTotal_agrupado_provision_sac.Text = Format(_provision_sac, "#,###,##0.00")

        ' Counts grouped code and TIPO rows, not the individual receipt lines behind them.
        RegistrosToolStripStatusLabel.Text = "Registros: " & dtxs.Rows.Count.ToString

    End Sub

End Class
