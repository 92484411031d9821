' Shows the pay receipts of one employee file (LEGAJO) between two periods, with column totals,
' and the concept lines of whichever receipt row the user enters. The caller must set LEGAJO,
' desde and hasta before the form loads, because Load reads them once to run the receipts query
' into dt and bind it to dg. RowEnter then takes the period and liquidación cells of the entered
' row and queries that receipt's concepts into dsRECIBO, shown in dgRecibo. Both queries are
' scoped by the module-level REGISTRO_CUIT and use the connection string
' CADENA_CONEXION_SQLSERVER.
Imports System.Linq
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmListados_movimientos_legajos_recibos_pantalla

    ''' <summary>
    ''' Read by Load to filter the receipts and again by every RowEnter to fetch concepts, so it
    ''' must stay unchanged while the form is open.
    ''' </summary>
    Public LEGAJO As Long
    ''' <summary>
    ''' desde and hasta go through GetPeriodoYYYYMM before being compared as text against the
    ''' query's YYYY/MM key; a Nothing result is sent as String.Empty.
    ''' </summary>
    Public desde As String
    Public hasta As String

    ''' <summary>
    ''' Receipt rows of the header grid; the totals loop reads this table directly, not the sorted
    ''' view in bs.
    ''' </summary>
    Dim dt As New DataTable
    Dim bs As New BindingSource
    ''' <summary>
    ''' Concept lines of the currently entered receipt only; cleared and refilled on every row
    ''' change.
    ''' </summary>
    Dim dsRECIBO As New DataSetListados_movimientos_legajos_recibos
    Dim bsRecibo As New BindingSource


    ''' <summary>
    ''' Resets the totals, loads the receipts for LEGAJO within desde..hasta, binds them to dg, then
    ''' sums each money column into the total boxes.
    ''' </summary>
    Private Sub frmListadosMovimientosLegajosLiquidacionesLegajo_pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Zeroed first so the boxes already show 0.00 if the query fails or returns no rows.
        txtTotal_neto.Text = Format(0, "0.00")
        txtTotal_compromiso.Text = Format(0, "0.00")
        txtTotal_remunerativo.Text = Format(0, "0.00")
        txtTotal_sac.Text = Format(0, "0.00")
        txtTotal_noremunerativo.Text = Format(0, "0.00")
        txtTotal_asignacionfamiliar.Text = Format(0, "0.00")
        txtTotal_retencion.Text = Format(0, "0.00")
        txtTotal_contribucion.Text = Format(0, "0.00")
        txtTotal_provisionsac.Text = Format(0, "0.00")

        ' Clearing rows keeps the columns; without it Fill would append to rows already in the
        ' table.
        dt.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' YYYYMM is the year, a slash and the month padded to two digits (year 2023, month 3
            ' gives 2023/03) and PERIODO is the same the other way round (03/2023). Padding makes
            ' text comparison follow date order: 2023/03 <= 2023/11 holds, while unpadded 2023/3
            ' would sort after 2023/11. Each subquery sums the receipt's concepts by TIPO:
            ' REMUNERATIVO is TIPO 1 minus TIPO 2, NOREMUNERATIVO is TIPO 4 plus 5, the rest one
            ' TIPO each. A receipt with no concepts of a kind gets NULL, not 0. The inner join
            ' drops receipts with no matching SJ_LIQUIDACIONES row.
            Dim SQL As String = "SELECT LTRIM(SJ_LIQUIDACIONES_RECIBOS.ANIO) + '/' + " &
                                "RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) AS YYYYMM, " &
                                "RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) + '/' + " &
                                "LTRIM(SJ_LIQUIDACIONES_RECIBOS.ANIO) AS PERIODO, " &
                                "SJ_LIQUIDACIONES.LIQUIDACION, " &
                                "SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " &
                                "SJ_LIQUIDACIONES_RECIBOS.FECHA_INGRESO, " &
                                "SJ_LIQUIDACIONES_RECIBOS.FECHA_EGRESO, " &
                                "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " &
                                "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " &
                                "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " &
                                "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " &
                                "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " &
                                "SJ_LIQUIDACIONES_RECIBOS.NETO, " &
                                "SJ_LIQUIDACIONES_RECIBOS.COMPROMISO, " &
                                "(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -MONTO ELSE 0 END) " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS REMUNERATIVO, " &
                                "(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS SAC, " &
                                "(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS NOREMUNERATIVO, " &
                                "(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS ASIGNACIONFAMILIAR, " &
                                "(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS RETENCION, " &
                                "(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS CONTRIBUCION, " &
                                "(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS PROVISIONSAC " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS " &
                                "INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                                "SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                                "SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                                "SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
                                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND " &
                                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @legajo AND " &
                                "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + " &
                                "RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) >= @desde AND " &
                                "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + " &
                                "RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)),2) <= @hasta " &
                                "ORDER BY " &
                                "SJ_LIQUIDACIONES_RECIBOS.ANIO, " &
                                "SJ_LIQUIDACIONES_RECIBOS.MES, " &
                                "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION"
            ' The adapter opens and closes the unopened connection itself around Fill.
            Using da As New SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@legajo", LEGAJO)
                ' If(…, String.Empty) turns a Nothing period into an empty string, because
                ' AddWithValue cannot take Nothing as a value.
                da.SelectCommand.Parameters.AddWithValue("@desde", If(GetPeriodoYYYYMM(desde), String.Empty))
                da.SelectCommand.Parameters.AddWithValue("@hasta", If(GetPeriodoYYYYMM(hasta), String.Empty))
                da.Fill(dt)
                bs.DataSource = dt
                ' The view sorts by the text key YYYYMM and then LIQUIDACION, matching
                ' chronological order because the month is zero-padded.
                bs.Sort = "YYYYMM, LIQUIDACION"
                ' Only the designer-defined columns are shown; RowEnter depends on two of them,
                ' dgcPeriodo and dgcLiquidacion, being bound.
                dg.AutoGenerateColumns = False
                dg.DataSource = bs
            End Using
        End Using

        Dim total_neto As Decimal = 0
        Dim total_compromiso As Decimal = 0
        Dim total_remunerativo As Decimal = 0
        Dim total_sac As Decimal = 0
        Dim total_noremunerativo As Decimal = 0
        Dim total_asignacionfamiliar As Decimal = 0
        Dim total_retencion As Decimal = 0
        Dim total_contribucion As Decimal = 0
        Dim total_provisionsac As Decimal = 0


        ' Column lookup by name is case-insensitive, so "neto" finds the query's NETO column.
        ' DBNull values, such as a subquery sum over no concepts, are skipped: rows with NETO
        ' 1000.50 and NULL give a total of 1000.50.
        For Each r As DataRow In dt.Rows
            If r("neto") IsNot DBNull.Value Then
                total_neto += CDec(r("neto"))
            End If
            If r("compromiso") IsNot DBNull.Value Then
                total_compromiso += CDec(r("compromiso"))
            End If
            If r("remunerativo") IsNot DBNull.Value Then
                total_remunerativo += CDec(r("remunerativo"))
            End If
            If r("sac") IsNot DBNull.Value Then
                total_sac += CDec(r("sac"))
            End If
            If r("noremunerativo") IsNot DBNull.Value Then
                total_noremunerativo += CDec(r("noremunerativo"))
            End If
            If r("asignacionfamiliar") IsNot DBNull.Value Then
                total_asignacionfamiliar += CDec(r("asignacionfamiliar"))
            End If
            If r("retencion") IsNot DBNull.Value Then
                total_retencion += CDec(r("retencion"))
            End If
            If r("contribucion") IsNot DBNull.Value Then
                total_contribucion += CDec(r("contribucion"))
            End If
            If r("provisionsac") IsNot DBNull.Value Then
                total_provisionsac += CDec(r("provisionsac"))
            End If
        Next


        ' Grouped with two decimals using the current culture's separators, so 1234567.5 shows as
        ' 1,234,567.50 and 0 still shows as 0.00.
        txtTotal_neto.Text = Format(total_neto, "#,###,##0.00")
        txtTotal_compromiso.Text = Format(total_compromiso, "#,###,##0.00")
        txtTotal_remunerativo.Text = Format(total_remunerativo, "#,###,##0.00")
        txtTotal_sac.Text = Format(total_sac, "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(total_noremunerativo, "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(total_asignacionfamiliar, "#,###,##0.00")
        txtTotal_retencion.Text = Format(total_retencion, "#,###,##0.00")
        txtTotal_contribucion.Text = Format(total_contribucion, "#,###,##0.00")
        txtTotal_provisionsac.Text = Format(total_provisionsac, "#,###,##0.00")

    End Sub


    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the concept grid for the row being entered: clears the previous lines, reads the
    ''' receipt's concepts and binds them sorted by ORDEN.
    ''' </summary>
    Private Sub dg_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.RowEnter

        ' Cleared before the row check so the detail grid ends up empty when the header grid has
        ' no rows.
        dsRECIBO.RECIBO.Rows.Clear()

        If dg.Rows.Count > 0 Then
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                ' Unlike the adapter in Load, ExecuteReader needs the connection opened
                ' explicitly.
                cn.Open()
                Dim SQL As String = "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                    "WHERE REGISTRO_CUIT = @registro_cuit" &
                                    " AND LEGAJO = @legajo" &
                                    " AND ANIO = @anio" &
                                    " AND MES = @mes" &
                                    " AND LIQUIDACION = @liquidacion"
                Using cmd As New SqlCommand(SQL, cn)
                    cmd.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@legajo", LEGAJO)
                    ' Year and month come back from the displayed MM/YYYY period text through
                    ' GetAnioPeriodo and GetMesPeriodo; the dgcPeriodo cell must hold a value,
                    ' since .Value.ToString is called on it directly.
                    cmd.Parameters.AddWithValue("@anio", CInt(GetAnioPeriodo(dg.Rows(e.RowIndex).Cells("dgcPeriodo").Value.ToString)))
                    cmd.Parameters.AddWithValue("@mes", CInt(GetMesPeriodo(dg.Rows(e.RowIndex).Cells("dgcPeriodo").Value.ToString)))
                    ' The liquidación is sent as the cell's text, whatever type the column has in
                    ' the grid.
                    cmd.Parameters.AddWithValue("@liquidacion", dg.Rows(e.RowIndex).Cells("dgcLiquidacion").Value.ToString)

                    Dim dr As SqlDataReader = cmd.ExecuteReader()

                    'si hay 
                    While dr.Read


                        'cargo conceptos
                        Dim rw As DataSetListados_movimientos_legajos_recibos.RECIBORow
                        ' Rows are created from the typed table so unset amount columns remain
                        ' null instead of zero.
                        rw = dsRECIBO.RECIBO.NewRECIBORow
                        ' ORDEN sorts lines by TIPO first and then by code: TIPO 2 with code 150
                        ' gives 2,000,150, which comes after any TIPO 1 line while codes stay
                        ' below 1,000,000. CByte requires TIPO to fit in 0-255.
                        rw.ORDEN = (CByte(dr("tipo")) * 1000000) + CLng(dr("codigo"))
                        rw.CODIGO = CInt(dr("codigo"))
                        rw.DESCRIPCION = dr("descripcion").ToString
                        ' Quantity takes priority over percentage for the printed amount; with
                        ' neither flag set, CANTIDAD_IMPRESA is left null.
                        If CBool(dr("print_cantidad")) Then
                            rw.CANTIDAD_IMPRESA = CDec(dr("cantidad"))
                        ElseIf CBool(dr("print_porcentaje")) Then
                            rw.CANTIDAD_IMPRESA = CDec(dr("porcentaje"))
                        End If
                        If CBool(dr("print_precio")) Then rw.PRECIO_IMPRESO = CDec(dr("precio"))
                        ' Each line's MONTO lands in one column, using the same TIPO grouping as
                        ' Load's subqueries, with TIPO 2 negated into REMUNERATIVO. TIPO 10 and 11
                        ' go to OTRO, which Load does not total, and any other TIPO leaves every
                        ' amount column null.
                        Select Case CUShort(dr("tipo"))
                            Case 1
                                rw.REMUNERATIVO = CDec(dr("monto"))
                            Case 3
                                rw.SAC = CDec(dr("monto"))
                            Case 2
                                rw.REMUNERATIVO = -CDec(dr("monto"))
                            Case 4, 5
                                rw.NO_REMUNERATIVO = CDec(dr("monto"))
                            Case 6
                                rw.ASIGNACION_FAMILIAR = CDec(dr("monto"))
                            Case 7
                                rw.RETENCION = CDec(dr("monto"))
                            Case 8
                                rw.CONTRIBUCION = CDec(dr("monto"))
                            Case 9
                                rw.PROVISION_SAC = CDec(dr("monto"))
                            Case 10, 11
                                rw.OTRO = CDec(dr("monto"))

                        End Select
                        ' The raw values are copied whatever the print flags say; CDec throws on
                        ' DBNull, so these columns must hold values on every concept line.
                        rw.IMPORTE = CDec(dr("importe"))
                        rw.PORCENTAJE = CDec(dr("porcentaje"))
                        rw.PRECIO = CDec(dr("precio"))
                        rw.CANTIDAD = CDec(dr("cantidad"))
                        dsRECIBO.RECIBO.Rows.Add(rw)

                    End While

                    ' Closes the reader before the command and connection are disposed at the End
                    ' Using blocks.
                    dr.Close()

                End Using
            End Using
            ' The binding is repeated on every row change; the sort on ORDEN, not the query, sets
            ' line order, since the concepts query has no ORDER BY.
            bsRecibo.DataSource = dsRECIBO.RECIBO
            bsRecibo.Sort = "ORDEN"
            dgRecibo.AutoGenerateColumns = False
            dgRecibo.DataSource = bsRecibo

        End If

    End Sub


End Class
