' Sums quantities and amounts per concept code and type over a period range. It does this first
' for every category listed in lv, then, when one is selected, for that category alone. Load and
' lv_SelectedIndexChanged follow the same path: run a parameterized SQL Server query over concept
' rows joined to their receipts, fill a raw DataTable, and reshape each row into a display table
' whose amount lands in the column chosen by TIPO. Each then keeps per-type running totals, binds
' the table through a BindingSource sorted by ORDEN and writes formatted totals. The public fields
' desde and hasta, together with REGISTRO_CUIT, bound every query, so a caller must set desde and
' hasta before the form loads. Load fills dgTotal and the txtTotal_ boxes, while a selection fills
' dgAgrupado and the txtTotal_agrupado_ boxes.
Imports GalteMex

Public Class frmSJ_Listados_movimientos_periodos_totales_generales_pantalla_pantalla_categoria
    Public desde As String
    Public hasta As String

    ''' <summary>
    ''' Builds the all-categories summary once, when the form loads. It reads lv.Items at that
    ''' moment, so lv must already hold the categories to include.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGeneralesAgrupadoArea_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Display table with one row per concept code and type, whose amount is placed in at most
        ' one of the seven amount columns while the others stay null.
        Dim t As New DataTable

        t.Columns.Add("ORDEN", GetType(Integer))
        t.Columns.Add("CODIGO", GetType(Integer))
        t.Columns.Add("DESCRIPCION", GetType(String))
        t.Columns.Add("CANTIDAD", GetType(Decimal))
        t.Columns.Add("REMUNERATIVO", GetType(Decimal))
        t.Columns.Add("SAC", GetType(Decimal))
        t.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        t.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        t.Columns.Add("RETENCION", GetType(Decimal))
        t.Columns.Add("CONTRIBUCION", GetType(Decimal))
        t.Columns.Add("PROVISION_SAC", GetType(Decimal))

        ' Raw query result holding CODIGO, TIPO, DESCRIPCION, SUMA_CANTIDAD and SUMA_MONTO per
        ' group.
        Dim tp As New DataTable

        Dim where As String

        where = "("

        where = "("

        Dim nCategoria As Integer = 0

        For Each it As ListViewItem In lv.Items

            ' Each listed category gets its own numbered placeholder (@categoria0, @categoria1 and
            ' so on). The parameter loop further down walks lv.Items in the same index order, so
            ' the names match one to one.
            where = where & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @categoria" & nCategoria.ToString() & " OR "
            nCategoria += 1

        Next

        ' Drops the trailing " OR " (4 characters) and closes the parenthesis. For example, "(A OR
        ' B OR " becomes "(A OR B)". With no categories in lv, where is left empty and the query
        ' below runs without a category filter.
        where = If(nCategoria = 0, "", Strings.Left(where, where.Length - 4) & ")")

        Dim SQL As String = ""

        If where <> "" Then
            ' Year and month become text as year, '/', two-digit month (month 3 gives '03' through
            ' RIGHT('00' + '3', 2)) and are compared as text with @desde and @hasta, so those
            ' values need the same layout for the range to hold. REGISTRO_CUIT and CODIGO are
            ' grouped because the correlated DESCRIPCION subquery refers to them, and with a
            ' single @registro_cuit this splits no group.
            SQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta) AS DESCRIPCION, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND (" & where & ")"
            ' Only types up to 9 are fetched, matching the highest case handled below. A type of 0
            ' or less would still pass and get just the default sort key and no amount column.
            SQL &= " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9"
            SQL &= " GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        Else
            ' Same query without the category clause, used when lv is empty.
            SQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta) AS DESCRIPCION, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta"
            SQL &= " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9"
            SQL &= " GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        End If

        ' Repaints before the blocking query so the form is drawn while the wait cursor shows,
        ' since the fill runs on the UI thread.
        Me.Refresh()
        Me.Cursor = Cursors.WaitCursor
        Dim sHayError As Boolean = False

        Using adapter1 As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            ' When GetPeriodoYYYYMM yields Nothing, an empty string is sent instead.
            adapter1.SelectCommand.Parameters.AddWithValue("@desde", If(GetPeriodoYYYYMM(desde), ""))
            adapter1.SelectCommand.Parameters.AddWithValue("@hasta", If(GetPeriodoYYYYMM(hasta), ""))
            adapter1.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            For nCategoria = 0 To lv.Items.Count - 1
                ' SubItems(1) holds the category code compared with CODIGO_CATEGORIA.
                adapter1.SelectCommand.Parameters.AddWithValue("@categoria" & nCategoria.ToString(), lv.Items(nCategoria).SubItems(1).Text)
            Next
            ' Fill opens and closes the connection itself.
            adapter1.Fill(tp)
        End Using

        Me.Cursor = Cursors.Default

        If Not sHayError Then

            ' Running totals per type. Type 2 is kept positive here and subtracted when the boxes
            ' are written.
            Dim total_remunerativo As Decimal = 0
            Dim total_remunerativo_credito As Decimal = 0
            Dim total_sac As Decimal = 0
            Dim total_no_remunerativo As Decimal = 0
            Dim total_no_remunerativo2 As Decimal = 0
            Dim total_asignacion_familiar As Decimal = 0
            Dim total_retencion As Decimal = 0
            Dim total_contribucion As Decimal = 0
            Dim total_provision_sac As Decimal = 0

            For Each tpr As DataRow In tp.Rows
                Dim reg_prim As DataRow = t.NewRow()

                reg_prim("codigo") = tpr("codigo")
                ' The description comes from SELECT_DESCRIPCION with the raw desde and hasta, not
                ' from the query's DESCRIPCION column.
                reg_prim("descripcion") = oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.SELECT_DESCRIPCION(desde, hasta, tpr("codigo"))
                reg_prim("cantidad") = tpr("suma_cantidad")
                ' Default sort key is 10,000,000 × type + code, so rows sort by type first and
                ' then by code. Example: type 1, code 150 gives 10,000,150. The cases below
                ' replace this with 10,000,000 × (type − 1) + code. As a result, type 3 shares the
                ' 20,000,000 band with type 2.
                ' Codes of 10,000,000 or more would spill into the next band.
                reg_prim("orden") = 10000000 * CInt(tpr("tipo")) + CLng(tpr("codigo"))

                ' TIPO decides which amount column receives SUMA_MONTO and which total grows.
                Select Case CUShort(tpr("tipo"))
                    Case 1
                        reg_prim("remunerativo") = tpr("suma_monto")
                        total_remunerativo = total_remunerativo + CDec(tpr("suma_monto"))
                    Case 2
                        ' Type 2 shows as a negative remunerative amount. For example, 1,000 of
                        ' type 1 and 200 of type 2 give a remunerative total of 800.
                        reg_prim("remunerativo") = -CDec(tpr("suma_monto"))
                        total_remunerativo_credito = total_remunerativo_credito + CDec(tpr("suma_monto"))
                    Case 3
                        reg_prim("orden") = 20000000 + CLng(tpr("codigo"))
                        reg_prim("sac") = tpr("suma_monto")
                        total_sac = total_sac + CDec(tpr("suma_monto"))
                    Case 4
                        reg_prim("orden") = 30000000 + CLng(tpr("codigo"))
                        reg_prim("no_remunerativo") = tpr("suma_monto")
                        total_no_remunerativo = total_no_remunerativo + CDec(tpr("suma_monto"))
                    Case 5
                        reg_prim("orden") = 40000000 + CLng(tpr("codigo"))
                        reg_prim("no_remunerativo") = tpr("suma_monto")
                        total_no_remunerativo2 = total_no_remunerativo2 + CDec(tpr("suma_monto"))
                    Case 6
                        reg_prim("orden") = 50000000 + CLng(tpr("codigo"))
                        reg_prim("asignacion_familiar") = tpr("suma_monto")
                        total_asignacion_familiar = total_asignacion_familiar + CDec(tpr("suma_monto"))
                    Case 7
                        reg_prim("orden") = 60000000 + CLng(tpr("codigo"))
                        reg_prim("retencion") = tpr("suma_monto")
                        total_retencion = total_retencion + CDec(tpr("suma_monto"))
                    Case 8
                        reg_prim("orden") = 70000000 + CLng(tpr("codigo"))
                        reg_prim("contribucion") = tpr("suma_monto")
                        total_contribucion = total_contribucion + CDec(tpr("suma_monto"))
                    Case 9
                        reg_prim("orden") = 80000000 + CLng(tpr("codigo"))
                        reg_prim("provision_sac") = tpr("suma_monto")
                        total_provision_sac = total_provision_sac + CDec(tpr("suma_monto"))
                End Select

                t.Rows.Add(reg_prim)
            Next

            ' Sorting happens in the BindingSource view on ORDEN, while t itself keeps query
            ' order.
            Dim bst As New BindingSource
            bst.DataSource = t

            bst.Sort = "ORDEN"

            ' Only columns already defined on dgTotal are shown, each bound by its own data
            ' property name.
            dgTotal.AutoGenerateColumns = False

            dgTotal.DataSource = bst

            ' The pattern gives two decimals with digit grouping, e.g. 1234.5 as 1,234.50, with
            ' separators taken from the current culture.
            txtTotal_remunerativo.Text = Format((total_remunerativo - total_remunerativo_credito), "#,###,##0.00")
            txtTotal_sac.Text = Format((total_sac), "#,###,##0.00")
            txtTotal_no_remunerativo.Text = Format((total_no_remunerativo + total_no_remunerativo2), "#,###,##0.00")
            txtTotal_asignacion_familiar.Text = Format((total_asignacion_familiar), "#,###,##0.00")
            txtTotal_retencion.Text = Format((total_retencion), "#,###,##0.00")
            txtTotal_contribucion.Text = Format((total_contribucion), "#,###,##0.00")
            ' Net adds the remunerative balance, SAC, both non-remunerative totals and family
            ' allowance, then subtracts retentions, leaving contributions and SAC provision out.
            ' Example: 800 + 100 + 50 + 0 − 120 = 830.
            txtTotal_neto.Text = Format((total_remunerativo - total_remunerativo_credito + total_sac + total_no_remunerativo + total_no_remunerativo2 + total_asignacion_familiar - total_retencion), "#,###,##0.00")
            ' Commitment uses the same earnings sum but adds contributions instead of subtracting
            ' retentions. With the figures above and contributions of 200 it is 1,150.
            txtTotal_compromiso.Text = Format((total_remunerativo - total_remunerativo_credito + total_sac + total_no_remunerativo + total_no_remunerativo2 + total_asignacion_familiar + total_contribucion), "#,###,##0.00")
            ' SAC provision is shown alone and enters neither net nor commitment.
            txtTotal_provision_sac.Text = Format((total_provision_sac), "#,###,##0.00")
        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the totals for the single selected category. The grouped grid and boxes are cleared
    ''' first, so a deselection, which also raises this event, leaves them empty with a zero count.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        dgAgrupado.DataSource = Nothing

        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""
        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""

        If lv.SelectedItems.Count = 0 Then
            RegistrosToolStripStatusLabel.Text = "Registros: 0"
            Exit Sub
        End If

        ' With several items selected, only the first one is used.
        Dim il As ListViewItem = lv.SelectedItems.Item(0)

        Dim t As New DataTable

        t.Columns.Add("ORDEN", GetType(Integer))
        t.Columns.Add("CODIGO", GetType(Integer))
        t.Columns.Add("DESCRIPCION", GetType(String))
        t.Columns.Add("CANTIDAD", GetType(Decimal))
        t.Columns.Add("REMUNERATIVO", GetType(Decimal))
        t.Columns.Add("SAC", GetType(Decimal))
        t.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        t.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        t.Columns.Add("RETENCION", GetType(Decimal))
        t.Columns.Add("CONTRIBUCION", GetType(Decimal))
        t.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim tp As New DataTable

        ' Unlike the Load query, this one joins SJ_TABLA_CONCEPTOS on CODIGO, so concepts whose
        ' code has no row there are left out. It has no DESCRIPCION subquery, so REGISTRO_CUIT is
        ' not grouped.
        Dim SQL As String = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @categoria"
        SQL &= " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9"
        SQL &= " GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        Me.Cursor = Cursors.WaitCursor

        Using adapter1 As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            adapter1.SelectCommand.Parameters.AddWithValue("@desde", If(GetPeriodoYYYYMM(desde), ""))
            adapter1.SelectCommand.Parameters.AddWithValue("@hasta", If(GetPeriodoYYYYMM(hasta), ""))
            adapter1.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            ' Same column as in Load, where SubItems(1) is the category code.
            adapter1.SelectCommand.Parameters.AddWithValue("@categoria", il.SubItems(1).Text)
            adapter1.Fill(tp)
        End Using

        Me.Cursor = Cursors.Default

        Dim total_remunerativo As Decimal = 0
        Dim total_remunerativo_credito As Decimal = 0
        Dim total_sac As Decimal = 0
        Dim total_no_remunerativo As Decimal = 0
        Dim total_no_remunerativo2 As Decimal = 0
        Dim total_asignacion_familiar As Decimal = 0
        Dim total_retencion As Decimal = 0
        Dim total_contribucion As Decimal = 0
        Dim total_provision_sac As Decimal = 0

        ' Same reshaping, sort-key and total rules as the Load loop, so the two grids and their
        ' boxes agree only while both loops stay alike.
        For Each tpr As DataRow In tp.Rows
            Dim reg_prim As DataRow = t.NewRow()

            reg_prim("codigo") = tpr("codigo")
            reg_prim("descripcion") = oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.SELECT_DESCRIPCION(desde, hasta, tpr("codigo"))
            reg_prim("cantidad") = tpr("suma_cantidad")
            reg_prim("orden") = 10000000 * CInt(tpr("tipo")) + CLng(tpr("codigo"))

            Select Case CUShort(tpr("tipo"))
                Case 1
                    reg_prim("remunerativo") = tpr("suma_monto")
                    total_remunerativo = total_remunerativo + CDec(tpr("suma_monto"))
                Case 2
                    reg_prim("remunerativo") = -CDec(tpr("suma_monto"))
                    total_remunerativo_credito = total_remunerativo_credito + CDec(tpr("suma_monto"))
                Case 3
                    reg_prim("orden") = 20000000 + CLng(tpr("codigo"))
                    reg_prim("sac") = tpr("suma_monto")
                    total_sac = total_sac + CDec(tpr("suma_monto"))
                Case 4
                    reg_prim("orden") = 30000000 + CLng(tpr("codigo"))
                    reg_prim("no_remunerativo") = tpr("suma_monto")
                    total_no_remunerativo = total_no_remunerativo + CDec(tpr("suma_monto"))
                Case 5
                    reg_prim("orden") = 40000000 + CLng(tpr("codigo"))
                    reg_prim("no_remunerativo") = tpr("suma_monto")
                    total_no_remunerativo2 = total_no_remunerativo2 + CDec(tpr("suma_monto"))
                Case 6
                    reg_prim("orden") = 50000000 + CLng(tpr("codigo"))
                    reg_prim("asignacion_familiar") = tpr("suma_monto")
                    total_asignacion_familiar = total_asignacion_familiar + CDec(tpr("suma_monto"))
                Case 7
                    reg_prim("orden") = 60000000 + CLng(tpr("codigo"))
                    reg_prim("retencion") = tpr("suma_monto")
                    total_retencion = total_retencion + CDec(tpr("suma_monto"))
                Case 8
                    reg_prim("orden") = 70000000 + CLng(tpr("codigo"))
                    reg_prim("contribucion") = tpr("suma_monto")
                    total_contribucion = total_contribucion + CDec(tpr("suma_monto"))
                Case 9
                    reg_prim("orden") = 80000000 + CLng(tpr("codigo"))
                    reg_prim("provision_sac") = tpr("suma_monto")
                    total_provision_sac = total_provision_sac + CDec(tpr("suma_monto"))
            End Select

            t.Rows.Add(reg_prim)
        Next

        Dim bst As New BindingSource
        bst.DataSource = t

        bst.Sort = "ORDEN"

        ' Only columns already defined on dgAgrupado are shown.
        dgAgrupado.AutoGenerateColumns = False

        dgAgrupado.DataSource = bst


        txtTotal_agrupado_remunerativo.Text = Format((total_remunerativo - total_remunerativo_credito), "#,###,##0.00")
        txtTotal_agrupado_sac.Text = Format((total_sac), "#,###,##0.00")
        txtTotal_agrupado_no_remunerativo.Text = Format((total_no_remunerativo + total_no_remunerativo2), "#,###,##0.00")
        txtTotal_agrupado_asignacion_familiar.Text = Format((total_asignacion_familiar), "#,###,##0.00")
        txtTotal_agrupado_retencion.Text = Format((total_retencion), "#,###,##0.00")
        txtTotal_agrupado_contribucion.Text = Format((total_contribucion), "#,###,##0.00")
        txtTotal_agrupado_neto.Text = Format((total_remunerativo - total_remunerativo_credito + total_sac + total_no_remunerativo + total_no_remunerativo2 + total_asignacion_familiar - total_retencion), "#,###,##0.00")
        txtTotal_agrupado_compromiso.Text = Format((total_remunerativo - total_remunerativo_credito + total_sac + total_no_remunerativo + total_no_remunerativo2 + total_asignacion_familiar + total_contribucion), "#,###,##0.00")
        txtTotal_agrupado_provision_sac.Text = Format((total_provision_sac), "#,###,##0.00")

        ' Count of display rows, one per concept code and type returned.
        RegistrosToolStripStatusLabel.Text = "Registros: " & t.Rows.Count.ToString()

    End Sub

End Class
