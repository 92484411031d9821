' Shows the payroll concepts of one employer registration for a given year and month, first summed
' over every area listed in lv and then, when an lv row is selected, for that single area. Load
' and the lv selection handler take the same path. Each builds a SQL Server query and fills a
' DataTable with one row per concept code and type. It copies each row into a typed table, where
' the concept type picks the amount column and the ORDEN key, and adds up per-type sums. It then
' binds the sorted table to a grid and writes formatted totals to text boxes. The caller must set
' PARAMETRO_ANIO and PARAMETRO_MES, and lv must already hold the area rows, before the form loads.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmListados_movimientos_mensual_totales_pantalla_area
    ''' <summary>
    ''' Year and month of the summary; both handlers concatenate them into the SQL text as plain
    ''' numbers, so Load sees only the values present when the form is first shown.
    ''' </summary>
    Public PARAMETRO_ANIO, PARAMETRO_MES As Short

    ''' <summary>
    ''' Builds the combined grid (dgTotal) and its totals for all areas in lv at once; it fills the
    ''' same column layout and uses the same type rules as lv_SelectedIndexChanged, so a change to
    ''' one usually has to be mirrored in the other.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGeneralesAgrupadoArea_pantalla_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim fila As ListViewItem
        Dim f As DataRow
        Dim t As New DataTable
        ' Column names here must match the DataPropertyName of the grid's designer columns,
        ' because AutoGenerateColumns is turned off below and unmatched columns are simply not
        ' shown.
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

        Dim tds As New System.Data.DataTable
        Dim s As String
        Dim parametros_area As New List(Of SqlParameter)
        Dim sub_where_area As String = "("
        sub_where_area = "("
        ' Each lv row adds one OR term with its own parameter, named from the list count before
        ' the Add; two areas give "(... = @CODIGO_AREA0 OR ... = @CODIGO_AREA1 OR " and parameters
        ' @CODIGO_AREA0 and @CODIGO_AREA1 taken from SubItems(1).
        For Each fila In lv.Items
            sub_where_area = sub_where_area & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA" & parametros_area.Count & " OR "
            parametros_area.Add(New SqlParameter("@CODIGO_AREA" & parametros_area.Count, fila.SubItems(1).Text))
        Next
        ' Drops the trailing " OR " (four characters) and closes the parenthesis; this relies on
        ' lv holding at least one item, otherwise the length passed to Strings.Left would be
        ' negative.
        sub_where_area = Strings.Left(sub_where_area, sub_where_area.Length - 4) & ")"
        s = ""
        ' Groups concept lines by registration, year, month, code and type and sums quantity and
        ' amount, joined to the receipts so that the area filter on
        ' SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA applies. The correlated TOP 1 subquery supplies one
        ' description per code. TIPO <= 9 limits rows to the types the Select Case below handles.
        s = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                              "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                              "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS T " &
                                "WHERE T.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT  " &
                                    "AND T.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                                    "AND T.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
                                    "AND T.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                              ") AS DESCRIPCION, " &
                              "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                              "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                       "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
                                "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                                "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
                                "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                                "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
            "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & PARAMETRO_ANIO & " AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & PARAMETRO_MES & " AND " &
                    "(" & sub_where_area & ") AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        ' The wait cursor covers only the database fetch; the loop and binding below run with the
        ' default cursor.
        Me.Cursor = Cursors.WaitCursor
        ' The adapter opens and closes its own connection during Fill, and Using disposes it even
        ' if Fill throws.
        Using adaptador As New SqlDataAdapter(s, CADENA_CONEXION_SQLSERVER)
            adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adaptador.SelectCommand.Parameters.AddRange(parametros_area.ToArray())
            adaptador.Fill(tds)
        End Using
        Me.Cursor = Cursors.Default

        ' One running sum per concept type 1 to 9; types 4 and 5 are kept apart here but are
        ' merged again in the no-remunerative total.
        Dim sumatoria_remunerativo, sumatoria_no_remunerativo_con_ap, sumatoria_sac, sumatoria_no_remunerativo_sin_ap, sumatoria_no_remunerativo_sin_ap_o_co As Decimal
        Dim sumatoria_asignacion_familiar, sumatoria_retencion, sumatoria_contribucion, sumatoria_provision_sac As Decimal
        sumatoria_remunerativo = 0
        sumatoria_no_remunerativo_con_ap = 0
        sumatoria_sac = 0
        sumatoria_no_remunerativo_sin_ap = 0
        sumatoria_no_remunerativo_sin_ap_o_co = 0
        sumatoria_asignacion_familiar = 0
        sumatoria_retencion = 0
        sumatoria_contribucion = 0
        sumatoria_provision_sac = 0
        For Each f In tds.Rows
            '|
            '| Añadimos los valores (conceptos)
            '|
            Dim nrr As System.Data.DataRow = t.NewRow
            ' DataRow lookups by name fall back to a case-insensitive match, so lowercase keys
            ' such as "codigo" and "suma_monto" reach the uppercase columns of both tables.
            nrr.Item("codigo") = f.Item("codigo")
            ' ToString turns a DBNull description into an empty string instead of storing DBNull.
            nrr.Item("descripcion") = f.Item("descripcion").ToString
            nrr.Item("cantidad") = f.Item("suma_cantidad")

            ' Default sort key puts the type in the tens of millions and the code below it, e.g.
            ' type 1, code 45 gives 10000045. Types 1 and 2 keep this value, so type 2, code 7
            ' gives 20000007.
            nrr.Item("orden") = (10000000 * CInt(f.Item("tipo"))) + CLng(f.Item("codigo"))
            ' Types outside 1 to 9 match no Case, so their row is still added with code,
            ' description, quantity and the default ORDEN but with no amount in any column.
            Select Case CUShort(f.Item("tipo"))
                Case 1 'remunerativo
                    nrr.Item("remunerativo") = f.Item("suma_monto")
                    sumatoria_remunerativo = sumatoria_remunerativo + CType(f.Item("suma_monto"), Decimal)
                Case 2 'no remunerativo con aportes y/o contribuciones 
                    ' Type 2 amounts are shown negated in the remunerative column and summed
                    ' positive, so the remunerative total below subtracts them.
                    nrr.Item("remunerativo") = -CDec(f.Item("suma_monto"))
                    sumatoria_no_remunerativo_con_ap = sumatoria_no_remunerativo_con_ap + CDec(f.Item("suma_monto"))
                Case 3 'sac
                    ' From type 3 on, the key is one band lower than the default. Type 3 therefore
                    ' shares the 20000000 band with type 2 and sorts among it by code; type 4,
                    ' code 15 becomes 30000015 rather than 40000015.
                    nrr.Item("orden") = 20000000 + CLng(f.Item("codigo"))
                    nrr.Item("sac") = f.Item("suma_monto")
                    sumatoria_sac = sumatoria_sac + CDec(f.Item("suma_monto"))
                Case 4 'no remunerativo sin ap y sin co
                    nrr.Item("orden") = 30000000 + CLng(f.Item("codigo"))
                    nrr.Item("no_remunerativo") = f.Item("suma_monto")
                    sumatoria_no_remunerativo_sin_ap = sumatoria_no_remunerativo_sin_ap + CDec(f.Item("suma_monto"))
                Case 5 'no remunerativo sin aportes y/o sin contribuciones
                    nrr.Item("orden") = 40000000 + CLng(f.Item("codigo"))
                    nrr.Item("no_remunerativo") = f.Item("suma_monto")
                    sumatoria_no_remunerativo_sin_ap_o_co = sumatoria_no_remunerativo_sin_ap_o_co + CDec(f.Item("suma_monto"))
                Case 6 'asignación familiar
                    nrr.Item("orden") = 50000000 + CLng(f.Item("codigo"))
                    nrr.Item("asignacion_familiar") = f.Item("suma_monto")
                    sumatoria_asignacion_familiar = sumatoria_asignacion_familiar + CDec(f.Item("suma_monto"))
                Case 7 'retención
                    nrr.Item("orden") = 60000000 + CLng(f.Item("codigo"))
                    nrr.Item("retencion") = f.Item("suma_monto")
                    sumatoria_retencion = sumatoria_retencion + CDec(f.Item("suma_monto"))
                Case 8 'contribución
                    nrr.Item("orden") = 70000000 + CLng(f.Item("codigo"))
                    nrr.Item("contribucion") = f.Item("suma_monto")
                    sumatoria_contribucion = sumatoria_contribucion + CDec(f.Item("suma_monto"))
                Case 9 'provision de sac
                    nrr.Item("orden") = 80000000 + CLng(f.Item("codigo"))
                    nrr.Item("provision_sac") = f.Item("suma_monto")
                    sumatoria_provision_sac = sumatoria_provision_sac + CDec(f.Item("suma_monto"))
            End Select

            ' Rows are appended in query order; display order comes only from the ORDEN sort on
            ' the BindingSource.
            t.Rows.Add(nrr)
        Next
        '|
        '| Grilla
        '|
        Dim vista As New BindingSource
        vista.DataSource = t
        ' The sort is applied through the BindingSource view, so t itself stays in insertion
        ' order.
        vista.Sort = "ORDEN"

        dgTotal.AutoGenerateColumns = False
        dgTotal.DataSource = vista
        ' Remunerative total is type 1 minus type 2, e.g. 1000 and 150 give 850.00. The format
        ' uses group separators and two decimals under the current culture.
        txtTotal_remunerativo.Text = Format(CDec(sumatoria_remunerativo - sumatoria_no_remunerativo_con_ap), "#,###,##0.00")
        txtTotal_sac.Text = Format(CDec(sumatoria_sac), "#,###,##0.00")
        ' No-remunerative total joins types 4 and 5, which share the NO_REMUNERATIVO grid column.
        txtTotal_no_remunerativo.Text = Format(CDec(sumatoria_no_remunerativo_sin_ap + sumatoria_no_remunerativo_sin_ap_o_co), "#,###,##0.00")
        txtTotal_asignacion_familiar.Text = Format(CDec(sumatoria_asignacion_familiar), "#,###,##0.00")
        txtTotal_retencion.Text = Format(CDec(sumatoria_retencion), "#,###,##0.00")
        txtTotal_contribucion.Text = Format(CDec(sumatoria_contribucion), "#,###,##0.00")
        txtTotal_provision_sac.Text = Format(CDec(sumatoria_provision_sac), "#,###,##0.00")
        ' Net adds the remunerative result, SAC, types 4 and 5 and family allowance, then
        ' subtracts retentions. For example, 850 + 100 + 50 + 0 + 30 - 200 gives 830.00.
        ' Contributions and SAC provision are left out.
        txtTotal_neto.Text = Format(CDec(sumatoria_remunerativo - sumatoria_no_remunerativo_con_ap + sumatoria_sac + sumatoria_no_remunerativo_sin_ap + sumatoria_no_remunerativo_sin_ap_o_co + sumatoria_asignacion_familiar - sumatoria_retencion), "#,###,##0.00")
        ' Compromiso uses the same base as the net but adds contributions and SAC provision
        ' instead of subtracting retentions; with the net example plus 180 of contributions and 70
        ' of provision it gives 1280.00.
        txtTotal_compromiso.Text = Format(CDec(sumatoria_remunerativo - sumatoria_no_remunerativo_con_ap + sumatoria_sac + sumatoria_no_remunerativo_sin_ap + sumatoria_no_remunerativo_sin_ap_o_co + sumatoria_asignacion_familiar + sumatoria_contribucion + sumatoria_provision_sac), "#,###,##0.00")
    End Sub

    ''' <summary>
    ''' Only closes the form; nothing here is saved.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the second grid (dgAgrupado) and its totals for the single area of the selected lv
    ''' row, using the same table layout, ORDEN keys and total formulas as Load.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' The grid is unbound first so that a selection change that ends with nothing selected
        ' leaves it empty before the early return.
        dgAgrupado.DataSource = Nothing
        ' SelectedIndexChanged also fires when a row is deselected, so an empty selection stops
        ' here before any query runs.
        If lv.SelectedItems.Count = 0 Then Return

        ' Total boxes are blanked only once a row is selected; each one is rewritten at the end of
        ' the handler.
        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""
        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""
        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""

        ' Same columns and names as in Load, because dgAgrupado also relies on designer columns
        ' with AutoGenerateColumns turned off.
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


        Dim tds As New System.Data.DataTable
        Dim f As DataRow
        Dim s As String
        Dim fila As ListViewItem
        ' Only the first selected row is used, and its area code comes from SubItems(1), the same
        ' sub-item Load reads for every row.
        fila = Me.lv.SelectedItems(0)
        ' Same grouping and TIPO <= 9 limit as the query in Load, but the area condition is a
        ' single @CODIGO_AREA comparison instead of the OR list.
        s = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                     "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS T " &
                                "WHERE T.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
                                    "AND T.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                                    "AND T.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
                                    "AND T.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                              ") AS DESCRIPCION, " &
                     "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
                     "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                     "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                 "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
                      "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
                      "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
                      "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                      "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                 "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & PARAMETRO_ANIO & " AND " &
                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & PARAMETRO_MES & " AND " &
                       "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND " &
                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " &
                 "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " &
                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, " &
                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, " &
                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        Me.Cursor = Cursors.WaitCursor
        Using adaptador As New SqlDataAdapter(s, CADENA_CONEXION_SQLSERVER)
            adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' The area code is passed as the text shown in lv, so the database compares it with
            ' CODIGO_AREA after its own type conversion.
            adaptador.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", fila.SubItems(1).Text)
            adaptador.Fill(tds)
        End Using
        Me.Cursor = Cursors.Default
        Dim sumatoria_remunerativo, sumatoria_no_remunerativo_con_ap, sumatoria_sac, sumatoria_no_remunerativo_sin_ap, sumatoria_no_remunerativo_sin_ap_o_co As Decimal
        Dim sumatoria_asignacion_familiar, sumatoria_retencion, sumatoria_contribucion, sumatoria_provision_sac As Decimal
        sumatoria_remunerativo = 0
        sumatoria_no_remunerativo_con_ap = 0
        sumatoria_sac = 0
        sumatoria_no_remunerativo_sin_ap = 0
        sumatoria_no_remunerativo_sin_ap_o_co = 0
        sumatoria_asignacion_familiar = 0
        sumatoria_retencion = 0
        sumatoria_contribucion = 0
        sumatoria_provision_sac = 0

        ' Same per-type mapping as in Load; the only difference is that the description below is
        ' copied as is, so a DBNull description stays DBNull.
        For Each f In tds.Rows
            '|
            '| Añadimos los valores (conceptos)
            '|
            Dim nrr As System.Data.DataRow = t.NewRow
            nrr.Item("codigo") = f.Item("codigo")
            nrr.Item("descripcion") = f.Item("descripcion")
            nrr.Item("cantidad") = f.Item("suma_cantidad")

            ' Same keys as in Load: the default type band first, then overwritten with one band
            ' lower for types 3 to 9.
            nrr.Item("orden") = (10000000 * CInt(f.Item("tipo"))) + CLng(f.Item("codigo"))
            Select Case CUShort(f.Item("tipo"))
                Case 1 'remunerativo
                    nrr.Item("remunerativo") = f.Item("suma_monto")
                    sumatoria_remunerativo = sumatoria_remunerativo + CType(f.Item("suma_monto"), Decimal)
                Case 2 'no remunerativo con aportes y/o contribuciones 
                    nrr.Item("remunerativo") = -CDec(f.Item("suma_monto"))
                    sumatoria_no_remunerativo_con_ap = sumatoria_no_remunerativo_con_ap + CDec(f.Item("suma_monto"))
                Case 3 'sac
                    nrr.Item("orden") = 20000000 + CLng(f.Item("codigo"))
                    nrr.Item("sac") = f.Item("suma_monto")
                    sumatoria_sac = sumatoria_sac + CDec(f.Item("suma_monto"))
                Case 4 'no remunerativo sin ap y sin co
                    nrr.Item("orden") = 30000000 + CLng(f.Item("codigo"))
                    nrr.Item("no_remunerativo") = f.Item("suma_monto")
                    sumatoria_no_remunerativo_sin_ap = sumatoria_no_remunerativo_sin_ap + CDec(f.Item("suma_monto"))
                Case 5 'no remunerativo sin aportes y sin contribuciones
                    nrr.Item("orden") = 40000000 + CLng(f.Item("codigo"))
                    nrr.Item("no_remunerativo") = f.Item("suma_monto")
                    sumatoria_no_remunerativo_sin_ap_o_co = sumatoria_no_remunerativo_sin_ap_o_co + CDec(f.Item("suma_monto"))
                Case 6 'asignación familiar
                    nrr.Item("orden") = 50000000 + CLng(f.Item("codigo"))
                    nrr.Item("asignacion_familiar") = f.Item("suma_monto")
                    sumatoria_asignacion_familiar = sumatoria_asignacion_familiar + CDec(f.Item("suma_monto"))
                Case 7 'retención
                    nrr.Item("orden") = 60000000 + CLng(f.Item("codigo"))
                    nrr.Item("retencion") = f.Item("suma_monto")
                    sumatoria_retencion = sumatoria_retencion + CDec(f.Item("suma_monto"))
                Case 8 'contribución
                    nrr.Item("orden") = 70000000 + CLng(f.Item("codigo"))
                    nrr.Item("contribucion") = f.Item("suma_monto")
                    sumatoria_contribucion = sumatoria_contribucion + CDec(f.Item("suma_monto"))
                Case 9 'provision de sac
                    nrr.Item("orden") = 80000000 + CLng(f.Item("codigo"))
                    nrr.Item("provision_sac") = f.Item("suma_monto")
                    sumatoria_provision_sac = sumatoria_provision_sac + CDec(f.Item("suma_monto"))
            End Select

            t.Rows.Add(nrr)
        Next
        '|
        '| Grilla
        '|
        Dim vista As New BindingSource
        vista.DataSource = t
        vista.Sort = "ORDEN"

        dgAgrupado.AutoGenerateColumns = False
        dgAgrupado.DataSource = vista
        ' Area totals follow the same formulas as the combined totals, e.g. type 1 of 500 and type
        ' 2 of 40 show 460.00.
        txtTotal_agrupado_remunerativo.Text = Format(CDec(sumatoria_remunerativo - sumatoria_no_remunerativo_con_ap), "#,###,##0.00")
        txtTotal_agrupado_sac.Text = Format(CDec(sumatoria_sac), "#,###,##0.00")
        txtTotal_agrupado_no_remunerativo.Text = Format(CDec(sumatoria_no_remunerativo_sin_ap + sumatoria_no_remunerativo_sin_ap_o_co), "#,###,##0.00")
        txtTotal_agrupado_asignacion_familiar.Text = Format(CDec(sumatoria_asignacion_familiar), "#,###,##0.00")
        txtTotal_agrupado_retencion.Text = Format(CDec(sumatoria_retencion), "#,###,##0.00")
        txtTotal_agrupado_contribucion.Text = Format(CDec(sumatoria_contribucion), "#,###,##0.00")
        txtTotal_agrupado_provision_sac.Text = Format(CDec(sumatoria_provision_sac), "#,###,##0.00")
        ' Net for the area: remunerative result plus SAC, types 4 and 5 and family allowance,
        ' minus retentions.
        txtTotal_agrupado_neto.Text = Format(CDec(sumatoria_remunerativo - sumatoria_no_remunerativo_con_ap + sumatoria_sac + sumatoria_no_remunerativo_sin_ap + sumatoria_no_remunerativo_sin_ap_o_co + sumatoria_asignacion_familiar - sumatoria_retencion), "#,###,##0.00")
        ' Compromiso for the area adds contributions and SAC provision instead of subtracting
        ' retentions.
        txtTotal_agrupado_compromiso.Text = Format(CDec(sumatoria_remunerativo - sumatoria_no_remunerativo_con_ap + sumatoria_sac + sumatoria_no_remunerativo_sin_ap + sumatoria_no_remunerativo_sin_ap_o_co + sumatoria_asignacion_familiar + sumatoria_contribucion + sumatoria_provision_sac), "#,###,##0.00")

        ' Counts the grouped concept rows shown for the selected area, one per code and type, not
        ' the underlying receipt lines.
        RegistrosToolStripStatusLabel.Text = "Registros: " & t.Rows.Count.ToString
    End Sub

End Class
