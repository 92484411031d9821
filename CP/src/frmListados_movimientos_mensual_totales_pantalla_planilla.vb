''' <summary>
''' Sums concept amounts from receipts for the company in Module1.REGISTRO_CUIT and the month in
''' PARAMETRO_ANIO and PARAMETRO_MES, and shows them in two grids that each have their own set of
''' total boxes. On load, every item in lv adds a run and sheet pair to one filter. The matching
''' concept lines, summed by code and type, fill dgTotal and the general totals. Selecting an item
''' in lv repeats the sum for that item's run and area code only, filling dgAgrupado, the grouped
''' totals and the record count. Both handlers share one mapping: the concept type picks the grid
''' column, the sort band and the running total, and the net and cost totals are combined from those
''' running totals.
''' </summary>
Public Class frmListados_movimientos_mensual_totales_pantalla_planilla
    ''' <summary>
    ''' Both queries read these, and Load reads them as soon as the form loads, so they must be
    ''' assigned before it is shown.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16

    ''' <summary>
    ''' Builds the general totals from every item in lv, not only the selected ones, so lv must
    ''' already hold its items when the form loads.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGenerales_mostrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each result row fills only one amount column, chosen by its type, so the other amount
        ' columns stay DBNull and show blank in the grid.
        Dim dtt As New DataTable
        dtt.Columns.Add("ORDEN", GetType(Integer))
        dtt.Columns.Add("CODIGO", GetType(Integer))
        dtt.Columns.Add("DESCRIPCION", GetType(String))
        dtt.Columns.Add("CANTIDAD", GetType(Decimal))
        dtt.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtt.Columns.Add("SAC", GetType(Decimal))
        dtt.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtt.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtt.Columns.Add("RETENCION", GetType(Decimal))
        dtt.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtt.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim dt As New DataTable

        ' Builds one AND pair per item, joined by OR. With two items it yields "(... LIQUIDACION =
        ' @liquidacion0 AND ... NUMERO_PLANILLA = @planilla0 OR ... LIQUIDACION = @liquidacion1
        ' AND ... NUMERO_PLANILLA = @planilla1)". Since AND binds tighter than OR, each pair
        ' matches one run and sheet together.
        Dim cadena As String = "("
        Dim parametros As New List(Of SqlClient.SqlParameter)
        Dim indice As Integer = 0
        For Each i As ListViewItem In lv.Items
            cadena = cadena & "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @liquidacion" & indice & " AND SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @planilla" & indice & " OR "
            ' The run comes from the second column and the sheet from the fifth, and both are
            ' passed as text. The index keeps every parameter name unique.
            parametros.Add(New SqlClient.SqlParameter("@liquidacion" & indice, i.SubItems(1).Text))
            parametros.Add(New SqlClient.SqlParameter("@planilla" & indice, i.SubItems(4).Text))
            indice += 1
        Next
        ' Drops the trailing " OR " (four characters) and closes the bracket. This assumes at
        ' least one item was appended. The query wraps the result in another bracket so the ORs
        ' cannot escape the company, year and month filters.
        cadena = Microsoft.VisualBasic.Left(cadena, cadena.Length - 4) & ")"

        Dim texto As String = ""
        ' Rows are grouped by code and type, so a code that appears under two types gives two
        ' rows. The description is taken from any row of that code in the month for this company,
        ' not only from the chosen runs.
        texto = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
            "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X " &
            "WHERE X.REGISTRO_CUIT = @registro_cuit AND CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND ANIO = @anio AND MES = @mes) AS DESCRIPCION, " &
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " &
            "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
            "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
            "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
            "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
            "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes " &
            "AND (" & cadena & ") " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        Me.Cursor = Cursors.WaitCursor
        ' The adapter opens and closes the connection itself during Fill, and Using disposes it
        ' afterwards.
        Using da = New SqlClient.SqlDataAdapter(texto, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@registro_cuit", GalteMex.Module1.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@anio", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@mes", PARAMETRO_MES)
            ' The per-item parameters are added after the three fixed ones, which all three parts
            ' of the query share.
            da.SelectCommand.Parameters.AddRange(parametros.ToArray())
            da.Fill(dt)
        End Using
        Me.Cursor = Cursors.Default

        ' Running totals, one per type, built in the loop below and combined into the total boxes
        ' afterwards.
        Dim TOTAL_REMUNERATIVO As Decimal : TOTAL_REMUNERATIVO = 0
        Dim TOTAL_NO_REMUNERATIVO As Decimal : TOTAL_NO_REMUNERATIVO = 0
        Dim TOTAL_SAC As Decimal : TOTAL_SAC = 0
        Dim TOTAL_NO_REMUNERATIVO_S_AP As Decimal : TOTAL_NO_REMUNERATIVO_S_AP = 0
        Dim TOTAL_NO_REMUNERATIVO_C_AP As Decimal : TOTAL_NO_REMUNERATIVO_C_AP = 0
        Dim TOTAL_ASIGNACION_FAMILIAR As Decimal : TOTAL_ASIGNACION_FAMILIAR = 0
        Dim TOTAL_RETENCION As Decimal : TOTAL_RETENCION = 0
        Dim TOTAL_CONTRIBUCION As Decimal : TOTAL_CONTRIBUCION = 0
        Dim TOTAL_PROVISION_SAC As Decimal : TOTAL_PROVISION_SAC = 0

        For Each r As DataRow In dt.Rows
            Dim row As DataRow = dtt.NewRow
            row("codigo") = r("codigo")
            row("descripcion") = r("descripcion")
            row("cantidad") = r("suma_cantidad")
            ' Default sort key: type times ten million plus code. For example, type 1 code 5 gives
            ' 10000005 and type 2 code 5 gives 20000005. Types 3 to 9 replace it below with (type
            ' − 1) × 10,000,000 + code, so type 3 code 7 gives 20000007.
            row("orden") = 10000000 * CInt(r("tipo")) + CLng(r("codigo"))
            ' The query keeps types up to 9 only. A type of 0 matches no case, so its row has no
            ' amount and sorts by code alone. A negative type fails the conversion to UInt16 and
            ' throws.
            Select Case CType(r("tipo"), UInt16)
                Case 1
                    row("remunerativo") = r("suma_monto")
                    TOTAL_REMUNERATIVO = TOTAL_REMUNERATIVO + CDec(r("suma_monto"))
                Case 2
                    ' Type 2 amounts are shown negated in the remunerative column, but they are
                    ' accumulated positive and subtracted when the totals are shown.
                    row("remunerativo") = -CDec(r("suma_monto"))
                    TOTAL_NO_REMUNERATIVO = TOTAL_NO_REMUNERATIVO + CDec(r("suma_monto"))
                Case 3
                    ' From here on, each type sets its own band, its own column and its own
                    ' running total.
                    row("orden") = 20000000 + CLng(r("codigo"))
                    row("sac") = r("suma_monto")
                    TOTAL_SAC = TOTAL_SAC + CDec(r("suma_monto"))
                Case 4
                    row("orden") = 30000000 + CLng(r("codigo"))
                    row("no_remunerativo") = r("suma_monto")
                    TOTAL_NO_REMUNERATIVO_S_AP = TOTAL_NO_REMUNERATIVO_S_AP + CDec(r("suma_monto"))
                Case 5
                    row("orden") = 40000000 + CLng(r("codigo"))
                    row("no_remunerativo") = r("suma_monto")
                    TOTAL_NO_REMUNERATIVO_C_AP = TOTAL_NO_REMUNERATIVO_C_AP + CDec(r("suma_monto"))
                Case 6
                    row("orden") = 50000000 + CLng(r("codigo"))
                    row("asignacion_familiar") = r("suma_monto")
                    TOTAL_ASIGNACION_FAMILIAR = TOTAL_ASIGNACION_FAMILIAR + CDec(r("suma_monto"))
                Case 7
                    row("orden") = 60000000 + CLng(r("codigo"))
                    row("retencion") = r("suma_monto")
                    TOTAL_RETENCION = TOTAL_RETENCION + CDec(r("suma_monto"))
                Case 8
                    row("orden") = 70000000 + CLng(r("codigo"))
                    row("contribucion") = r("suma_monto")
                    TOTAL_CONTRIBUCION = TOTAL_CONTRIBUCION + CDec(r("suma_monto"))
                Case 9
                    row("orden") = 80000000 + CLng(r("codigo"))
                    row("provision_sac") = r("suma_monto")
                    TOTAL_PROVISION_SAC = TOTAL_PROVISION_SAC + CDec(r("suma_monto"))
            End Select
            dtt.Rows.Add(row)
        Next

        Dim bs As New BindingSource
        bs.DataSource = dtt
        ' Sorting is applied on the BindingSource, so dtt keeps its query order and only the grid
        ' view is ordered by ORDEN.
        bs.Sort = "ORDEN"

        ' With automatic columns off, only the columns already defined on the grid appear. ORDEN
        ' can serve as the sort key without being displayed.
        dgTotal.AutoGenerateColumns = False
        dgTotal.DataSource = bs

        ' Net remunerative equals type 1 minus type 2. For example, 1000 and 150 give 850, shown
        ' with group separators and two decimals, as in "850.00".
        txtTotal_remunerativo.Text = Format(TOTAL_REMUNERATIVO - TOTAL_NO_REMUNERATIVO, "#,###,##0.00")
        txtTotal_sac.Text = Format(TOTAL_SAC, "#,###,##0.00")
        txtTotal_no_remunerativo.Text = Format(TOTAL_NO_REMUNERATIVO_S_AP + TOTAL_NO_REMUNERATIVO_C_AP, "#,###,##0.00")
        txtTotal_asignacion_familiar.Text = Format(TOTAL_ASIGNACION_FAMILIAR, "#,###,##0.00")
        txtTotal_retencion.Text = Format(TOTAL_RETENCION, "#,###,##0.00")
        txtTotal_contribucion.Text = Format(TOTAL_CONTRIBUCION, "#,###,##0.00")
        txtTotal_provision_sac.Text = Format(TOTAL_PROVISION_SAC, "#,###,##0.00")
        ' The net total adds SAC, both non-remunerative types and family allowance to the net
        ' remunerative amount, then subtracts retentions. For example, 850 + 100 + 50 + 0 − 120 =
        ' 880.
        txtTotal_neto.Text = Format((TOTAL_REMUNERATIVO - TOTAL_NO_REMUNERATIVO) + TOTAL_SAC + TOTAL_NO_REMUNERATIVO_S_AP + TOTAL_NO_REMUNERATIVO_C_AP + TOTAL_ASIGNACION_FAMILIAR - TOTAL_RETENCION, "#,###,##0.00")
        ' The commitment total starts from the same sum, but adds contributions and SAC provision
        ' instead of subtracting retentions. For example, 850 + 100 + 50 + 0 + 200 + 70 = 1270.
        txtTotal_compromiso.Text = Format((TOTAL_REMUNERATIVO - TOTAL_NO_REMUNERATIVO) + TOTAL_SAC + TOTAL_NO_REMUNERATIVO_S_AP + TOTAL_NO_REMUNERATIVO_C_AP + TOTAL_ASIGNACION_FAMILIAR + TOTAL_CONTRIBUCION + TOTAL_PROVISION_SAC, "#,###,##0.00")

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recomputes the grouped totals for the first selected lv item only, using its run and area
    ''' code rather than its sheet number.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' The grid is cleared before the empty-selection check. When nothing is selected, the
        ' grouped total boxes keep their previous text.
        dgAgrupado.DataSource = Nothing
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""
        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""
        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""

        Dim dtt As New DataTable
        dtt.Columns.Add("ORDEN", GetType(Integer))
        dtt.Columns.Add("CODIGO", GetType(Integer))
        dtt.Columns.Add("DESCRIPCION", GetType(String))
        dtt.Columns.Add("CANTIDAD", GetType(Decimal))
        dtt.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtt.Columns.Add("SAC", GetType(Decimal))
        dtt.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtt.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtt.Columns.Add("RETENCION", GetType(Decimal))
        dtt.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtt.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim dt As New DataTable

        ' With several items selected, only the first one is used.
        Dim item As ListViewItem : item = lv.SelectedItems(0)

        Dim texto As String = ""
        ' This query differs from the one in Load. It filters by a single run and by CODIGO_AREA
        ' on the receipt. Its description subquery is tied to the outer row's company, year, month
        ' and code. The extra GROUP BY columns are fixed by the WHERE clause, so rows still group
        ' by code and type.
        texto = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
            "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS T " &
            "WHERE T.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
            "AND T.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
            "AND T.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
            "AND T.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " &
            "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
            "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
            "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
            "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
            "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes " &
            "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @liquidacion " &
            "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @codigo_area " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        Me.Cursor = Cursors.WaitCursor
        Using da = New SqlClient.SqlDataAdapter(texto, GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@registro_cuit", GalteMex.Module1.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@anio", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@mes", PARAMETRO_MES)
            ' The run comes from the second column and the area code from the third, both passed
            ' as text.
            da.SelectCommand.Parameters.AddWithValue("@liquidacion", item.SubItems(1).Text)
            da.SelectCommand.Parameters.AddWithValue("@codigo_area", item.SubItems(2).Text)
            da.Fill(dt)
        End Using
        Me.Cursor = Cursors.Default

        Dim TOTAL_REMUNERATIVO As Decimal : TOTAL_REMUNERATIVO = 0
        Dim TOTAL_NO_REMUNERATIVO As Decimal : TOTAL_NO_REMUNERATIVO = 0
        Dim TOTAL_SAC As Decimal : TOTAL_SAC = 0
        Dim TOTAL_NO_REMUNERATIVO_S_AP As Decimal : TOTAL_NO_REMUNERATIVO_S_AP = 0
        Dim TOTAL_NO_REMUNERATIVO_C_AP As Decimal : TOTAL_NO_REMUNERATIVO_C_AP = 0
        Dim TOTAL_ASIGNACION_FAMILIAR As Decimal : TOTAL_ASIGNACION_FAMILIAR = 0
        Dim TOTAL_RETENCION As Decimal : TOTAL_RETENCION = 0
        Dim TOTAL_CONTRIBUCION As Decimal : TOTAL_CONTRIBUCION = 0
        Dim TOTAL_PROVISION_SAC As Decimal : TOTAL_PROVISION_SAC = 0

        For Each r As DataRow In dt.Rows
            Dim row As DataRow = dtt.NewRow
            row("codigo") = r("codigo")
            row("descripcion") = r("descripcion")
            row("cantidad") = r("suma_cantidad")
            ' The same type-to-column, sort-band and total mapping as in Load, so any change to
            ' one copy must be made to both.
            row("orden") = 10000000 * CInt(r("tipo")) + CLng(r("codigo"))
            Select Case CType(r("tipo"), UInt16)
                Case 1
                    row("remunerativo") = r("suma_monto")
                    TOTAL_REMUNERATIVO = TOTAL_REMUNERATIVO + CDec(r("suma_monto"))
                Case 2
                    row("remunerativo") = -CDec(r("suma_monto"))
                    TOTAL_NO_REMUNERATIVO = TOTAL_NO_REMUNERATIVO + CDec(r("suma_monto"))
                Case 3
                    row("orden") = 20000000 + CLng(r("codigo"))
                    row("sac") = r("suma_monto")
                    TOTAL_SAC = TOTAL_SAC + CDec(r("suma_monto"))
                Case 4
                    row("orden") = 30000000 + CLng(r("codigo"))
                    row("no_remunerativo") = r("suma_monto")
                    TOTAL_NO_REMUNERATIVO_S_AP = TOTAL_NO_REMUNERATIVO_S_AP + CDec(r("suma_monto"))
                Case 5
                    row("orden") = 40000000 + CLng(r("codigo"))
                    row("no_remunerativo") = r("suma_monto")
                    TOTAL_NO_REMUNERATIVO_C_AP = TOTAL_NO_REMUNERATIVO_C_AP + CDec(r("suma_monto"))
                Case 6
                    row("orden") = 50000000 + CLng(r("codigo"))
                    row("asignacion_familiar") = r("suma_monto")
                    TOTAL_ASIGNACION_FAMILIAR = TOTAL_ASIGNACION_FAMILIAR + CDec(r("suma_monto"))
                Case 7
                    row("orden") = 60000000 + CLng(r("codigo"))
                    row("retencion") = r("suma_monto")
                    TOTAL_RETENCION = TOTAL_RETENCION + CDec(r("suma_monto"))
                Case 8
                    row("orden") = 70000000 + CLng(r("codigo"))
                    row("contribucion") = r("suma_monto")
                    TOTAL_CONTRIBUCION = TOTAL_CONTRIBUCION + CDec(r("suma_monto"))
                Case 9
                    row("orden") = 80000000 + CLng(r("codigo"))
                    row("provision_sac") = r("suma_monto")
                    TOTAL_PROVISION_SAC = TOTAL_PROVISION_SAC + CDec(r("suma_monto"))
            End Select
            dtt.Rows.Add(row)
        Next

        Dim bs As New BindingSource
        bs.DataSource = dtt
        bs.Sort = "ORDEN"

        dgAgrupado.AutoGenerateColumns = False
        dgAgrupado.DataSource = bs

        ' The same formulas as the general totals, applied to this run and area only.
        txtTotal_agrupado_remunerativo.Text = Format(TOTAL_REMUNERATIVO - TOTAL_NO_REMUNERATIVO, "#,###,##0.00")
        txtTotal_agrupado_sac.Text = Format(TOTAL_SAC, "#,###,##0.00")
        txtTotal_agrupado_no_remunerativo.Text = Format(TOTAL_NO_REMUNERATIVO_S_AP + TOTAL_NO_REMUNERATIVO_C_AP, "#,###,##0.00")
        txtTotal_agrupado_asignacion_familiar.Text = Format(TOTAL_ASIGNACION_FAMILIAR, "#,###,##0.00")
        txtTotal_agrupado_retencion.Text = Format(TOTAL_RETENCION, "#,###,##0.00")
        txtTotal_agrupado_contribucion.Text = Format(TOTAL_CONTRIBUCION, "#,###,##0.00")
        txtTotal_agrupado_provision_sac.Text = Format(TOTAL_PROVISION_SAC, "#,###,##0.00")
        txtTotal_agrupado_neto.Text = Format((TOTAL_REMUNERATIVO - TOTAL_NO_REMUNERATIVO) + TOTAL_SAC + TOTAL_NO_REMUNERATIVO_S_AP + TOTAL_NO_REMUNERATIVO_C_AP + TOTAL_ASIGNACION_FAMILIAR - TOTAL_RETENCION, "#,###,##0.00")
        txtTotal_agrupado_compromiso.Text = Format((TOTAL_REMUNERATIVO - TOTAL_NO_REMUNERATIVO) + TOTAL_SAC + TOTAL_NO_REMUNERATIVO_S_AP + TOTAL_NO_REMUNERATIVO_C_AP + TOTAL_ASIGNACION_FAMILIAR + TOTAL_CONTRIBUCION + TOTAL_PROVISION_SAC, "#,###,##0.00")


        ' Counts code and type rows, not receipts or employees. Only this handler sets the label.
        RegistrosToolStripStatusLabel.Text = "Registros: " & dtt.Rows.Count.ToString

    End Sub
End Class
