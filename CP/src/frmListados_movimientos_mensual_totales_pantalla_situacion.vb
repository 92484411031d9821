' Sums concept quantities and amounts per concept code and type for one REGISTRO_CUIT, year and
' month, and shows them in two grids with their totals. Load aggregates across every situation
' code listed in lv and fills dgTotal and the general total boxes. Selecting an item in lv reruns
' the same aggregation for that one situation and fills dgAgrupado, its own total boxes and the
' status-bar record count. Both handlers use the same pattern: an in-memory table with one amount
' column per concept type, a sort key built from type and code, and per-type running sums combined
' into net and commitment totals.
Imports Sylania_Mensajes_Pantalla.Module1
Imports System.Data.SqlClient
Imports GalteMex.Module1
Public Class frmListados_movimientos_mensual_totales_pantalla_situacion
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16

    ''' <summary>
    ''' Builds the all-situations view once. Its WHERE clause is built from every item in lv, not
    ''' only the selected ones, so lv must already be filled when Load runs.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGenerales_pantalla_situacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Rows of this table are built by hand from the query result. Only the amount column that
        ' matches a row's TIPO gets a value; the other amount columns stay null.
        Dim DTpg1 As New DataTable

        DTpg1.Columns.Add("ORDEN", GetType(Integer))
        DTpg1.Columns.Add("CODIGO", GetType(Integer))
        DTpg1.Columns.Add("DESCRIPCION", GetType(String))
        DTpg1.Columns.Add("CANTIDAD", GetType(Decimal))
        DTpg1.Columns.Add("REMUNERATIVO", GetType(Decimal))
        DTpg1.Columns.Add("SAC", GetType(Decimal))
        DTpg1.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        DTpg1.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        DTpg1.Columns.Add("RETENCION", GetType(Decimal))
        DTpg1.Columns.Add("CONTRIBUCION", GetType(Decimal))
        DTpg1.Columns.Add("PROVISION_SAC", GetType(Decimal))

        'agrupado por descripcion - movimientos de liquidación
        Dim dtConcep_mov1 As New DataTable
        Dim STRwhe_AreaMov As String = "("
        Dim situaciones As New List(Of String)
        ' Each situation becomes its own numbered parameter, so the text of the list items never
        ' enters the SQL string.
        STRwhe_AreaMov = "("
        For Each elemento As ListViewItem In lv.Items
            ' The number is read from situaciones.Count before the Add, so the first item gets
            ' @SITUACION0. This matches the 0-based loop that later binds the values.
            STRwhe_AreaMov = STRwhe_AreaMov + "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION" & situaciones.Count.ToString & " OR "
            situaciones.Add(elemento.SubItems(1).Text)
        Next
        ' Drops the trailing " OR " and closes the group. With two items holding "1" and "3", the
        ' result is "(… = @SITUACION0 OR … = @SITUACION1)". If lv has no items, the string is just
        ' "(" and Strings.Left receives a length of -3, which raises an ArgumentException.
        STRwhe_AreaMov = Strings.Left(STRwhe_AreaMov, STRwhe_AreaMov.Length - 4) + ")"

        ' The join to SJ_LIQUIDACIONES_RECIBOS on all five key columns is what makes
        ' CODIGO_SITUACION available for filtering. Grouping by code and type yields one row per
        ' code/type pair. The correlated TOP 1 subquery returns a single description per code even
        ' if the source rows spell it differently. TIPO <= 9 limits the rows to the types handled
        ' by the Select Case below.
        Dim STRsql As String = "SELECT " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
            "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS T " & _
            "WHERE T.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
            " AND T.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO" & _
            " AND T.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES" & _
            " AND T.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, " & _
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO" & _
            " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & _
            " INNER JOIN SJ_LIQUIDACIONES_RECIBOS" & _
            " ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT" & _
            " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO" & _
            " AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES" & _
            " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION" & _
            " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" & _
            " WHERE " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" &
            " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" &
            " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" &
            " AND (" & STRwhe_AreaMov & ")" &
            " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9" &
            " GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        ' AddWithValue infers the SQL types from the .NET values: Int16 for year and month, and
        ' strings for the situation codes. Fill opens and closes the connection itself, and Using
        ' disposes the adapter.
        Using dta1 As New SqlDataAdapter(STRsql, CADENA_CONEXION_SQLSERVER)
            dta1.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            dta1.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            dta1.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            For indice As Integer = 0 To situaciones.Count - 1
                dta1.SelectCommand.Parameters.AddWithValue("@SITUACION" & indice.ToString, situaciones(indice))
            Next
            dta1.Fill(dtConcep_mov1)
        End Using

        ' One running sum per concept type. Types 2 and 5 are kept separate from types 1 and 4
        ' because they enter the totals with different signs.
        Dim sumaremunerativo, sumareintegrableremunerativo, sumasacbruto, sumaprovisionsac, sumanoremunerativo, sumareintegrableno_remunerativo, sumaasignacionfamiliar, sumaretencion, sumacontribucion As Decimal

        sumaremunerativo = 0
        sumareintegrableremunerativo = 0
        sumasacbruto = 0
        sumanoremunerativo = 0
        sumareintegrableno_remunerativo = 0
        sumaasignacionfamiliar = 0
        sumaretencion = 0
        sumacontribucion = 0
        sumaprovisionsac = 0

        For Each filamov As DataRow In dtConcep_mov1.Rows
            Dim drPaso As DataRow = DTpg1.NewRow
            ' DataRow lookups ignore case when there is no exact match, so "codigo" resolves to
            ' the CODIGO column.
            drPaso("codigo") = filamov("codigo")

            drPaso("descripcion") = filamov("descripcion")
            drPaso("cantidad") = filamov("suma_cantidad")
            ' Default sort key is type × 10,000,000 + code; for example, type 1, code 150 gives
            ' 10,000,150. Types 1 and 2 keep this value, and the cases for 3 to 9 overwrite it.
            drPaso("orden") = 10000000 * CType(filamov("tipo"), Integer) + CType(filamov("codigo"), Long)

            ' A TIPO of 0 matches no case, so its row is still added with every amount column
            ' null. A negative TIPO cannot be converted to UInt16 and raises an OverflowException.
            Select Case CType(filamov("tipo"), UInt16)
                Case 1
                    drPaso("remunerativo") = filamov("suma_monto")
                    sumaremunerativo += CType(filamov("suma_monto"), Decimal)
                Case 2
                    ' The grid shows type 2 amounts negated in the remunerativo column, while the
                    ' sum keeps them positive and subtracts them later. For example, 200 shows as
                    ' -200.
                    drPaso("remunerativo") = CType(filamov("suma_monto"), Decimal) * (-1)
                    sumareintegrableremunerativo += CType(filamov("suma_monto"), Decimal)
                Case 3
                    ' The overrides place type n at (n − 1) × 10,000,000 + code. As a result,
                    ' types 2 and 3 both fall in the 20,000,000 band and interleave by code; type
                    ' 4 with code 150 sorts at 30,000,150.
                    drPaso("orden") = 20000000 + CType(filamov("codigo"), Long)
                    drPaso("sac") = filamov("suma_monto")
                    sumasacbruto += CType(filamov("suma_monto"), Decimal)
                Case 4
                    drPaso("orden") = 30000000 + CType(filamov("codigo"), Long)
                    drPaso("no_remunerativo") = filamov("suma_monto")
                    sumanoremunerativo += CType(filamov("suma_monto"), Decimal)
                Case 5
                    drPaso("orden") = 40000000 + CType(filamov("codigo"), Long)
                    ' Type 5 shares the no_remunerativo column with type 4, and both are added to
                    ' the column total.
                    drPaso("no_remunerativo") = filamov("suma_monto")
                    sumareintegrableno_remunerativo += CType(filamov("suma_monto"), Decimal)
                Case 6
                    drPaso("orden") = 50000000 + CType(filamov("codigo"), Long)
                    drPaso("asignacion_familiar") = filamov("suma_monto")
                    sumaasignacionfamiliar += CType(filamov("suma_monto"), Decimal)
                Case 7
                    drPaso("orden") = 60000000 + CType(filamov("codigo"), Long)
                    drPaso("retencion") = filamov("suma_monto")
                    sumaretencion += CType(filamov("suma_monto"), Decimal)
                Case 8
                    drPaso("orden") = 70000000 + CType(filamov("codigo"), Long)
                    drPaso("contribucion") = filamov("suma_monto")
                    sumacontribucion += CType(filamov("suma_monto"), Decimal)
                Case 9
                    drPaso("orden") = 80000000 + CType(filamov("codigo"), Long)
                    drPaso("provision_sac") = filamov("suma_monto")
                    sumaprovisionsac += CType(filamov("suma_monto"), Decimal)
            End Select

            DTpg1.Rows.Add(drPaso)
        Next

        Dim bindsource1 As New BindingSource()

        bindsource1.DataSource = DTpg1
        ' Sorts the grid view by ORDEN ascending, which groups rows into type bands ordered by
        ' code within each band. The underlying table keeps query order.
        bindsource1.Sort = "ORDEN"

        ' With auto-generation off, the grid shows only the columns already defined on it, matched
        ' to table columns by their data property names.
        dgTotal.AutoGenerateColumns = False
        dgTotal.DataSource = bindsource1

        ' Type 2 is subtracted from type 1 here: 1,000 − 200 gives "800.00". The "#,###,##0.00"
        ' pattern always shows two decimals and at least "0.00", using the current culture's
        ' separators.
        txtTotal_remunerativo.Text = Format(sumaremunerativo - sumareintegrableremunerativo, "#,###,##0.00")
        txtTotal_sac.Text = Format(sumasacbruto, "#,###,##0.00")
        txtTotal_no_remunerativo.Text = Format(sumanoremunerativo + sumareintegrableno_remunerativo, "#,###,##0.00")
        txtTotal_asignacion_familiar.Text = Format(sumaasignacionfamiliar, "#,###,##0.00")
        txtTotal_retencion.Text = Format(sumaretencion, "#,###,##0.00")
        txtTotal_contribucion.Text = Format(sumacontribucion, "#,###,##0.00")
        txtTotal_provision_sac.Text = Format(sumaprovisionsac, "#,###,##0.00")

        ' Net adds the earnings types and subtracts withholdings (type 7). Example: type 1 =
        ' 1,000, type 2 = 200, types 3–7 = 500, 100, 50, 30, 170. That gives 800 + 500 + 150 + 30
        ' − 170 = 1,310.
        txtTotal_neto.Text = Format(sumaremunerativo - sumareintegrableremunerativo + sumasacbruto + sumanoremunerativo + sumareintegrableno_remunerativo + sumaasignacionfamiliar - sumaretencion, "#,###,##0.00")

        ' Commitment ignores withholdings and adds types 8 and 9 instead. With the same figures
        ' plus type 8 = 240 and type 9 = 40, it gives 800 + 500 + 150 + 30 + 240 + 40 = 1,760.
        txtTotal_compromiso.Text = Format(sumaremunerativo - sumareintegrableremunerativo + sumasacbruto + sumanoremunerativo + sumareintegrableno_remunerativo + sumaasignacionfamiliar + sumacontribucion + sumaprovisionsac, "#,###,##0.00")

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Rebuilds the grouped grid for the one selected situation, with the same table layout, query,
    ''' type handling and totals as Load.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' The grid is cleared before the selection check. Changing the selection raises this event
        ' first with nothing selected, and that pass just empties the grid.
        dgAgrupado.DataSource = Nothing

        If lv.SelectedItems.Count = 0 Then Exit Sub

        ' These boxes are cleared only when an item is selected. After a plain deselection they
        ' keep the previous situation's totals while the grid is empty.
        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""
        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""
        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""

        Dim DTpg1 As New DataTable

        DTpg1.Columns.Add("ORDEN", GetType(Integer))
        DTpg1.Columns.Add("CODIGO", GetType(Integer))
        DTpg1.Columns.Add("DESCRIPCION", GetType(String))
        DTpg1.Columns.Add("CANTIDAD", GetType(Decimal))
        DTpg1.Columns.Add("REMUNERATIVO", GetType(Decimal))
        DTpg1.Columns.Add("SAC", GetType(Decimal))
        DTpg1.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        DTpg1.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        DTpg1.Columns.Add("RETENCION", GetType(Decimal))
        DTpg1.Columns.Add("CONTRIBUCION", GetType(Decimal))
        DTpg1.Columns.Add("PROVISION_SAC", GetType(Decimal))


        'agrupado por descripcion - movimientos de liquidación
        Dim dtConcep_mov1 As New DataTable

        ' Only the first selected item is used, and its second subitem supplies the situation
        ' code, the same column Load reads.
        Dim lvItem As ListViewItem = lv.SelectedItems(0)

        ' Same aggregation as in Load, except the situation filter is a single equality on one
        ' parameter instead of an OR group.
        Dim STRsql As String = "SELECT " & _
        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
        "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS T " &
        "WHERE T.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " &
        "AND T.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " &
        "AND T.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " &
        "AND T.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, " &
        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " &
        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO" &
        " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" &
        " INNER JOIN SJ_LIQUIDACIONES_RECIBOS" &
        " ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT" &
        " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO" &
        " AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES" &
        " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION" &
        " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" &
        " WHERE " &
        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" &
        " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" &
        " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" &
        " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @SITUACION" &
        " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9" &
        " GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, " &
        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        ' The wait cursor covers only the database round trip and is restored right after Fill.
        Me.Cursor = Cursors.WaitCursor
        Using dta1 As New SqlDataAdapter(STRsql, CADENA_CONEXION_SQLSERVER)
            dta1.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            dta1.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            dta1.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            dta1.SelectCommand.Parameters.AddWithValue("@SITUACION", lvItem.SubItems(1).Text)
            dta1.Fill(dtConcep_mov1)
        End Using
        Me.Cursor = Cursors.Default

        Dim sumaremunerativo, sumareintegrableremunerativo, sumasacbruto, sumanoremunerativo, sumareintegrableno_remunerativo, sumaasignacionfamiliar, sumaretencion, sumacontribucion As Decimal
        Dim sumaprovisionsac As Decimal

        sumaremunerativo = 0
        sumareintegrableremunerativo = 0
        sumasacbruto = 0
        sumanoremunerativo = 0
        sumareintegrableno_remunerativo = 0
        sumaasignacionfamiliar = 0
        sumaretencion = 0
        sumacontribucion = 0
        sumaprovisionsac = 0

        For Each fila1 As DataRow In dtConcep_mov1.Rows
            Dim drPaso As DataRow = DTpg1.NewRow
            drPaso("codigo") = fila1("codigo")

            drPaso("descripcion") = fila1("descripcion")
            drPaso("cantidad") = fila1("suma_cantidad")
            drPaso("orden") = 10000000 * CType(fila1("tipo"), Integer) + CType(fila1("codigo"), Long)

            Select Case CType(fila1("tipo"), UInt16)
                Case 1
                    drPaso("remunerativo") = fila1("suma_monto")
                    sumaremunerativo += CType(fila1("suma_monto"), Decimal)
                Case 2
                    drPaso("remunerativo") = CType(fila1("suma_monto"), Decimal) * (-1)
                    sumareintegrableremunerativo += CType(fila1("suma_monto"), Decimal)
                Case 3
                    drPaso("orden") = 20000000 + CType(fila1("codigo"), Long)
                    drPaso("sac") = fila1("suma_monto")
                    sumasacbruto += CType(fila1("suma_monto"), Decimal)
                Case 4
                    drPaso("orden") = 30000000 + CType(fila1("codigo"), Long)
                    drPaso("no_remunerativo") = fila1("suma_monto")
                    sumanoremunerativo += CType(fila1("suma_monto"), Decimal)
                Case 5
                    drPaso("orden") = 40000000 + CType(fila1("codigo"), Long)
                    drPaso("no_remunerativo") = fila1("suma_monto")
                    sumareintegrableno_remunerativo += CType(fila1("suma_monto"), Decimal)
                Case 6
                    drPaso("orden") = 50000000 + CType(fila1("codigo"), Long)
                    drPaso("asignacion_familiar") = fila1("suma_monto")
                    sumaasignacionfamiliar += CType(fila1("suma_monto"), Decimal)
                Case 7
                    drPaso("orden") = 60000000 + CType(fila1("codigo"), Long)
                    drPaso("retencion") = fila1("suma_monto")
                    sumaretencion += CType(fila1("suma_monto"), Decimal)
                Case 8
                    drPaso("orden") = 70000000 + CType(fila1("codigo"), Long)
                    drPaso("contribucion") = fila1("suma_monto")
                    sumacontribucion += CType(fila1("suma_monto"), Decimal)
                Case 9
                    drPaso("orden") = 80000000 + CType(fila1("codigo"), Long)
                    drPaso("provision_sac") = fila1("suma_monto")
                    sumaprovisionsac += CType(fila1("suma_monto"), Decimal)
            End Select

            DTpg1.Rows.Add(drPaso)
        Next

        Dim bindsource1 As New BindingSource()

        bindsource1.DataSource = DTpg1
        bindsource1.Sort = "ORDEN"

        dgAgrupado.AutoGenerateColumns = False
        dgAgrupado.DataSource = bindsource1


        txtTotal_agrupado_remunerativo.Text = Format(sumaremunerativo - sumareintegrableremunerativo, "#,###,##0.00")
        txtTotal_agrupado_sac.Text = Format(sumasacbruto, "#,###,##0.00")
        txtTotal_agrupado_no_remunerativo.Text = Format(sumanoremunerativo + sumareintegrableno_remunerativo, "#,###,##0.00")
        txtTotal_agrupado_asignacion_familiar.Text = Format(sumaasignacionfamiliar, "#,###,##0.00")
        txtTotal_agrupado_retencion.Text = Format(sumaretencion, "#,###,##0.00")
        txtTotal_agrupado_contribucion.Text = Format(sumacontribucion, "#,###,##0.00")
        txtTotal_agrupado_provision_sac.Text = Format(sumaprovisionsac, "#,###,##0.00")

        txtTotal_agrupado_neto.Text = Format(sumaremunerativo - sumareintegrableremunerativo + sumasacbruto + sumanoremunerativo + sumareintegrableno_remunerativo + sumaasignacionfamiliar - sumaretencion, "#,###,##0.00")

        txtTotal_agrupado_compromiso.Text = Format(sumaremunerativo - sumareintegrableremunerativo + sumasacbruto + sumanoremunerativo + sumareintegrableno_remunerativo + sumaasignacionfamiliar + sumacontribucion + sumaprovisionsac, "#,###,##0.00")

        ' Counts the aggregated code/type rows of the selected situation, not individual receipts.
        RegistrosToolStripStatusLabel.Text = "Registros: " & DTpg1.Rows.Count.ToString
    End Sub
End Class
