' Sums quantities and amounts per concept code over the period range desde..hasta and shows them
' in two grids with per-category totals. When the form loads it aggregates all situation codes
' listed in lv (or every situation when lv is empty) into dgTotal and the general total boxes.
' Selecting an item in lv repeats the aggregation for that single situation code into dgAgrupado
' and the grouped boxes. Both paths fill a DataTable through a SqlDataAdapter, copy each grouped
' row into a display table with one amount column per concept type, sort it by a computed ORDEN
' key and derive net and commitment totals from the per-category sums.
Imports System.Data.SqlClient

Imports GalteMex
Imports GalteMex.Module1

Public Class frmSJ_Listados_movimientos_periodos_totales_generales_pantalla_situacion
    Public desde, hasta As String

    ''' <summary>
    ''' Runs once when the form opens and builds the general totals over whatever items lv holds at
    ''' that moment.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGenerales_pantalla_situacion_Load(sender As Object, e As EventArgs) Handles Me.Load
        '***********
        Dim dtbTotal As New DataTable()

        ' Display table: ORDEN holds the sort key and each amount column is filled only for its
        ' concept type, so a row normally carries one amount and DBNull in the rest; the table
        ' built in lv_SelectedIndexChanged has the same layout.
        dtbTotal.Columns.Add("ORDEN", GetType(Integer))
        dtbTotal.Columns.Add("CODIGO", GetType(Integer))
        dtbTotal.Columns.Add("DESCRIPCION", GetType(String))
        dtbTotal.Columns.Add("CANTIDAD", GetType(Decimal))
        dtbTotal.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtbTotal.Columns.Add("SAC", GetType(Decimal))
        dtbTotal.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtbTotal.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtbTotal.Columns.Add("RETENCION", GetType(Decimal))
        dtbTotal.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dtbTotal.Columns.Add("PROVISION_SAC", GetType(Decimal))

        '*************
        'TOTALES GENERALES 
        Dim dtbConceptos As New DataTable

        '*************
        Dim cadena As String
        Dim filtro_situacion As String
        Dim valores_situacion As New List(Of String)

        ' The situation filter is an OR chain of parameter placeholders, one per lv item, so no
        ' situation text is concatenated into the SQL.
        filtro_situacion = "("

        filtro_situacion = "("

        For Each lvl As ListViewItem In lv.Items
            ' The placeholder number is taken from valores_situacion.Count before the Add below,
            ' so the first item gets @situacion0 and the second @situacion1, matching the indexes
            ' used when the parameters are added; with two items the filter becomes "(...=
            ' @situacion0 OR ...= @situacion1)".
            filtro_situacion = filtro_situacion & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @situacion" & valores_situacion.Count & " OR "
            ' The situation code is read from the item's second column; an item without a second
            ' subitem makes this indexer throw.
            valores_situacion.Add(lvl.SubItems(1).Text)
        Next

        ' Drops the trailing " OR " (4 characters) and closes the group. With no items in lv the
        ' filter is left empty and the query below runs without a situation filter.
        filtro_situacion = If(valores_situacion.Count = 0, "", Strings.Left(filtro_situacion, filtro_situacion.Length - 4) & ")")

        '*******
        cadena = ""
        ' The two query texts differ only in the situation condition, which is wrapped in another
        ' pair of parentheses so its ORs cannot mix with the surrounding ANDs.
        If filtro_situacion <> "" Then
            ' Periods are compared as text: year, a slash, then the month padded to two digits, so
            ' month 5 becomes "05" and equal-width strings order like periods; @desde and @hasta
            ' must arrive in that same shape. Rows are joined on the five receipt keys, limited to
            ' TIPO up to 9 and grouped so each code and type pair gives one row with summed
            ' CANTIDAD and MONTO.
            cadena = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                    "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta) AS DESCRIPCION, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " &
                    "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND  " &
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND " &
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND " &
                    "(" & filtro_situacion & ") AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        Else
            ' Used when lv is empty: no situation condition, so receipts of every situation in the
            ' period are summed.
            cadena = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                    "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)), 2) <= @hasta) AS DESCRIPCION, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " &
                    "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                    "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT  = @registro_cuit AND " &
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND " &
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        End If

        '***********
        Refresh()
        ' The wait cursor covers the blocking Fill below; Refresh above repaints the form first so
        ' it is drawn before the query runs.
        Cursor = Cursors.WaitCursor
        Dim seError As Boolean = False
        '***********
        Using dAdaptador As New SqlDataAdapter(cadena, CADENA_CONEXION_SQLSERVER)
            ' AddWithValue infers each parameter's SQL type from the .NET value it receives.
            dAdaptador.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            dAdaptador.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            dAdaptador.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            For indice As Integer = 0 To valores_situacion.Count - 1
                ' One parameter per collected code, named with the same indexes used while
                ' building filtro_situacion.
                dAdaptador.SelectCommand.Parameters.AddWithValue("@situacion" & indice, valores_situacion(indice))
            Next
            ' Fill opens and closes the connection itself and adds a row to dtbConceptos for each
            ' grouped result.
            dAdaptador.Fill(dtbConceptos)
        End Using
        Cursor = Cursors.Default
        '********************************************************
        If Not seError Then
            '********************************************************
            Dim sumaRe_Gral, sumaDe_Gral, sumaSa_Gral, sumaNo_Gral, sumaND_Gral, sumaAs_Gral, sumaRt_Gral, sumaCo_Gral, sumaPS_Gral As Decimal
            ' One accumulator per concept category; the displayed totals at the end combine them.
            sumaRe_Gral = 0 : sumaDe_Gral = 0 : sumaSa_Gral = 0 : sumaNo_Gral = 0 : sumaND_Gral = 0 : sumaAs_Gral = 0 : sumaRt_Gral = 0 : sumaCo_Gral = 0 : sumaPS_Gral = 0
            '********************************************************
            For Each dtrConcepto As DataRow In dtbConceptos.Rows
                ' Each grouped row from the query becomes exactly one display row.
                Dim dtrTotal As DataRow = dtbTotal.NewRow()

                dtrTotal.Item("codigo") = dtrConcepto.Item("CODIGO")
                ' The description comes from one SELECT_DESCRIPCION call per row, using the same
                ' period bounds and the concept code.
                dtrTotal.Item("descripcion") = oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.SELECT_DESCRIPCION(desde, hasta, CLng(dtrConcepto.Item("CODIGO")))
                dtrTotal.Item("cantidad") = dtrConcepto.Item("SUMA_CANTIDAD")
                ' Default key is 10000000 times TIPO plus the code, e.g. TIPO 1 with code 150
                ' gives 10000150; codes must stay below 10000000 to keep each type in its own
                ' block.
                dtrTotal.Item("orden") = 10000000 * CInt(dtrConcepto.Item("TIPO")) + CLng(dtrConcepto.Item("CODIGO"))

                ' Every case except REMUNERATIVO and DESCUENTO overwrites ORDEN with a fixed base
                ' plus the code. A TIPO matching no case keeps the default key, gets no amount
                ' column and adds to no total.
                Select Case CType(CByte(dtrConcepto.Item("TIPO")), mSJ_TIPOS.SJ_TiposConceptoENUM)
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.REMUNERATIVO
                        dtrTotal.Item("REMUNERATIVO") = dtrConcepto.Item("SUMA_MONTO") : sumaRe_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.DESCUENTO
                        ' Discounts are shown negated in the REMUNERATIVO column but accumulated
                        ' as positive values in sumaDe_Gral, which the totals subtract.
                        dtrTotal.Item("remunerativo") = -CDec(dtrConcepto.Item("SUMA_MONTO")) : sumaDe_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                        ' A SAC row with code 150 gets ORDEN 20000150.
                        dtrTotal.Item("orden") = 20000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("SAC") = dtrConcepto.Item("SUMA_MONTO") : sumaSa_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                        dtrTotal.Item("orden") = 30000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("NO_REMUNERATIVO") = dtrConcepto.Item("SUMA_MONTO") : sumaNo_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
                        dtrTotal.Item("orden") = 40000000 + CLng(dtrConcepto.Item("CODIGO"))
                        ' Rounding rows share the NO_REMUNERATIVO column but keep their own sum,
                        ' merged with sumaNo_Gral only in the displayed totals.
                        dtrTotal.Item("NO_REMUNERATIVO") = dtrConcepto.Item("SUMA_MONTO") : sumaND_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
                        dtrTotal.Item("orden") = 50000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("ASIGNACION_FAMILIAR") = dtrConcepto.Item("SUMA_MONTO") : sumaAs_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.RETENCION
                        dtrTotal.Item("orden") = 60000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("RETENCION") = dtrConcepto.Item("SUMA_MONTO") : sumaRt_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.CONTRIBUCION
                        dtrTotal.Item("orden") = 70000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("CONTRIBUCION") = dtrConcepto.Item("SUMA_MONTO") : sumaCo_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
                        dtrTotal.Item("orden") = 80000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("PROVISION_SAC") = dtrConcepto.Item("SUMA_MONTO") : sumaPS_Gral += CDec(dtrConcepto.Item("SUMA_MONTO"))
                End Select

                dtbTotal.Rows.Add(dtrTotal)
            Next
            '********************************************************
            Dim bdtTotal As New BindingSource
            ' Sort on a BindingSource over a DataTable sorts its default view; ORDEN is Integer,
            ' so rows are ordered numerically in ascending order.
            bdtTotal.DataSource = dtbTotal
            bdtTotal.Sort = "ORDEN"
            '*****
            dgTotal.AutoGenerateColumns = False
            dgTotal.DataSource = bdtTotal
            '********************************************************
            txtTotal_remunerativo.Text = Format((sumaRe_Gral - sumaDe_Gral), "#,###,##0.00")
            txtTotal_sac.Text = Format(sumaSa_Gral, "#,###,##0.00")
            txtTotal_no_remunerativo.Text = Format(sumaNo_Gral + sumaND_Gral, "#,###,##0.00")
            txtTotal_asignacion_familiar.Text = Format(sumaAs_Gral, "#,###,##0.00")
            txtTotal_retencion.Text = Format(sumaRt_Gral, "#,###,##0.00")
            txtTotal_contribucion.Text = Format(sumaCo_Gral, "#,###,##0.00")
            ' Net adds every earning category and subtracts discounts and retentions: with Re
            ' 1000, De 100, No 50, As 20 and Rt 170 it is 1000 - 100 + 50 + 20 - 170 = 800.
            txtTotal_neto.Text = Format(sumaRe_Gral - sumaDe_Gral + sumaSa_Gral + sumaNo_Gral + sumaND_Gral + sumaAs_Gral - sumaRt_Gral, "#,###,##0.00")
            ' Commitment uses the same earnings but adds contributions instead of subtracting
            ' retentions: the same values with Co 230 give 1000 - 100 + 50 + 20 + 230 = 1200.
            txtTotal_compromiso.Text = Format(sumaRe_Gral - sumaDe_Gral + sumaSa_Gral + sumaNo_Gral + sumaND_Gral + sumaAs_Gral + sumaCo_Gral, "#,###,##0.00")

            ' The SAC provision is shown by itself and enters neither the net nor the commitment
            ' total.
            txtTotal_provision_sac.Text = Format(sumaPS_Gral, "#,###,##0.00")
        End If

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Closing the form leaves the caller's desde and hasta untouched.
        Close()
    End Sub

    ''' <summary>
    ''' ListView raises this on deselection as well as on selection, so switching items runs it
    ''' twice. The grid and the labels are cleared first, so a deselection leaves them empty.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' Unbinding first keeps the grid from showing the previous situation's rows if the query
        ' below fails.
        dgAgrupado.DataSource = Nothing

        '*****
        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""
        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""
        ' The counter is reset together with the boxes, so a deselection shows zero records.
        RegistrosToolStripStatusLabel.Text = "Registros: 0"

        ' Only the first selected item is used, whatever the ListView's multi-selection setting.
        If lv.SelectedItems.Count <> 0 Then
            Dim lvl As ListViewItem = lv.SelectedItems(0)

            '********************************************************
            Dim dtbTotal As New DataTable

            dtbTotal.Columns.Add("ORDEN", GetType(Integer))
            dtbTotal.Columns.Add("CODIGO", GetType(Integer))
            dtbTotal.Columns.Add("DESCRIPCION", GetType(String))
            dtbTotal.Columns.Add("CANTIDAD", GetType(Decimal))
            dtbTotal.Columns.Add("REMUNERATIVO", GetType(Decimal))
            dtbTotal.Columns.Add("SAC", GetType(Decimal))
            dtbTotal.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
            dtbTotal.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
            dtbTotal.Columns.Add("RETENCION", GetType(Decimal))
            dtbTotal.Columns.Add("CONTRIBUCION", GetType(Decimal))
            dtbTotal.Columns.Add("PROVISION_SAC", GetType(Decimal))

            '********************************************************
            Dim sql_string = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                            "INNER JOIN SJ_TABLA_CONCEPTOS " &
                            "ON " &
                            "SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " &
                            "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
                            "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                            "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
                            "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                            "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                            "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND " &
                            "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND " &
                            "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND " &
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @situacion AND " &
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                            "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            '***********
            Dim dtbConceptos As New DataTable
            '***********
            Cursor = Cursors.WaitCursor
            Using dAdaptador As New SqlDataAdapter(sql_string, CADENA_CONEXION_SQLSERVER)
                dAdaptador.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
                dAdaptador.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
                dAdaptador.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
                ' The situation code comes from the second column of the selected item, the same
                ' column Load reads for its filter.
                dAdaptador.SelectCommand.Parameters.AddWithValue("@situacion", lvl.SubItems(1).Text)
                dAdaptador.Fill(dtbConceptos)
            End Using
            Cursor = Cursors.Default

            '*****
            Dim sumaRe_Agrupado, sumaDe_Agrupado, sumaSa_Agrupado, sumaNo_Agrupado, sumaND_Agrupado, sumaAs_Agrupado, sumaRt_Agrupado, sumaCo_Agrupado, sumaPS_Agrupado As Decimal
            sumaRe_Agrupado = 0 : sumaDe_Agrupado = 0 : sumaSa_Agrupado = 0 : sumaNo_Agrupado = 0 : sumaND_Agrupado = 0 : sumaAs_Agrupado = 0 : sumaRt_Agrupado = 0 : sumaCo_Agrupado = 0 : sumaPS_Agrupado = 0
            '*****
            For Each dtrConcepto As DataRow In dtbConceptos.Rows
                Dim dtrTotal As DataRow = dtbTotal.NewRow()

                dtrTotal.Item("codigo") = dtrConcepto.Item("CODIGO")
                dtrTotal.Item("descripcion") = oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.SELECT_DESCRIPCION(desde, hasta, CLng(dtrConcepto.Item("CODIGO")))
                dtrTotal.Item("cantidad") = dtrConcepto.Item("SUMA_CANTIDAD")
                ' Same default key as in Load: 10000000 times TIPO plus the code.
                dtrTotal.Item("orden") = 10000000 * CInt(dtrConcepto.Item("TIPO")) + CLng(dtrConcepto.Item("CODIGO"))

                ' Here the types are matched by their numbers 1 to 9 instead of enum members; a
                ' TIPO of 0 matches no case and keeps only the default key.
                Select Case CUShort(dtrConcepto.Item("TIPO"))
                    Case 1
                        dtrTotal.Item("remunerativo") = dtrConcepto.Item("SUMA_MONTO") : sumaRe_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case 2
                        ' Type 2 is negated in the remunerative column but summed positive, as in
                        ' Load.
                        dtrTotal.Item("remunerativo") = -CDec(dtrConcepto.Item("SUMA_MONTO")) : sumaDe_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case 3
                        ' Type 3 is moved from 30000000 to the 20000000 block, e.g. code 150 goes
                        ' from 30000150 to 20000150, so it shares that block with type 2 rows and
                        ' the two sort together by code.
                        dtrTotal.Item("orden") = 20000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("sac") = dtrConcepto.Item("SUMA_MONTO") : sumaSa_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case 4
                        dtrTotal.Item("orden") = 30000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("no_remunerativo") = dtrConcepto.Item("SUMA_MONTO") : sumaNo_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case 5
                        dtrTotal.Item("orden") = 40000000 + CLng(dtrConcepto.Item("CODIGO"))
                        ' Type 5 also fills no_remunerativo but is summed separately in
                        ' sumaND_Agrupado.
                        dtrTotal.Item("no_remunerativo") = dtrConcepto.Item("SUMA_MONTO") : sumaND_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case 6
                        dtrTotal.Item("orden") = 50000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("asignacion_familiar") = dtrConcepto.Item("SUMA_MONTO") : sumaAs_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case 7
                        dtrTotal.Item("orden") = 60000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("retencion") = dtrConcepto.Item("SUMA_MONTO") : sumaRt_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case 8
                        dtrTotal.Item("orden") = 70000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("contribucion") = dtrConcepto.Item("SUMA_MONTO") : sumaCo_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                    Case 9
                        dtrTotal.Item("orden") = 80000000 + CLng(dtrConcepto.Item("CODIGO"))
                        dtrTotal.Item("provision_sac") = dtrConcepto.Item("SUMA_MONTO") : sumaPS_Agrupado += CDec(dtrConcepto.Item("SUMA_MONTO"))
                End Select

                dtbTotal.Rows.Add(dtrTotal)
            Next
            '********************************************************
            Dim bdtTotal As New BindingSource
            bdtTotal.DataSource = dtbTotal
            ' Sorting by the Integer ORDEN column gives the same ascending order as the general
            ' grid.
            bdtTotal.Sort = "ORDEN"
            '*****
            dgAgrupado.AutoGenerateColumns = False
            dgAgrupado.DataSource = bdtTotal
            '********************************************************
            txtTotal_agrupado_remunerativo.Text = Format((sumaRe_Agrupado - sumaDe_Agrupado), "#,###,##0.00")
            txtTotal_agrupado_sac.Text = Format(sumaSa_Agrupado, "#,###,##0.00")
            txtTotal_agrupado_no_remunerativo.Text = Format(sumaNo_Agrupado + sumaND_Agrupado, "#,###,##0.00")
            txtTotal_agrupado_asignacion_familiar.Text = Format(sumaAs_Agrupado, "#,###,##0.00")
            txtTotal_agrupado_retencion.Text = Format(sumaRt_Agrupado, "#,###,##0.00")
            txtTotal_agrupado_contribucion.Text = Format(sumaCo_Agrupado, "#,###,##0.00")
            ' Net subtracts retentions; contributions and the SAC provision are left out.
            txtTotal_agrupado_neto.Text = Format(sumaRe_Agrupado - sumaDe_Agrupado + sumaSa_Agrupado + sumaNo_Agrupado + sumaND_Agrupado + sumaAs_Agrupado - sumaRt_Agrupado, "#,###,##0.00")
            ' Commitment adds contributions instead of subtracting retentions.
            txtTotal_agrupado_compromiso.Text = Format(sumaRe_Agrupado - sumaDe_Agrupado + sumaSa_Agrupado + sumaNo_Agrupado + sumaND_Agrupado + sumaAs_Agrupado + sumaCo_Agrupado, "#,###,##0.00")
            txtTotal_agrupado_provision_sac.Text = Format(sumaPS_Agrupado, "#,###,##0.00")
            '************************************************************
            RegistrosToolStripStatusLabel.Text = "Registros: " & dtbTotal.Rows.Count.ToString
            '********************************************************
        End If
    End Sub
End Class
