' Lists the receipt concept rows for one LEGAJO and one concept CODIGO within a period range, and
' totals their IMPORTE, CANTIDAD and MONTO. The caller must set the four public PARAMETRO fields
' before the form loads, because the Load handler reads them only once. It runs one parameterised
' query, binds the rows to the grid through a BindingSource, then sums the same DataTable into the
' total boxes and the status bar.
Imports GalteMex

Public Class frmListados_movimientos_legajo_conceptos_pantalla

    ''' <summary>
    ''' These values are read only in Load, so changing them after the form is shown has no effect
    ''' until it is loaded again.
    ''' </summary>
    Public PARAMETRO_LEGAJO As Long
    Public PARAMETRO_DESDE As String
    Public PARAMETRO_HASTA As String
    Public PARAMETRO_CODIGO As Integer

    Private Sub frmListadosMovimientosLegajosListadoConceptos_pantalla_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim _total_importe As Decimal = 0.0
        Dim _total_cantidad As Decimal = 0.0
        Dim _total_monto As Decimal = 0.0

        ' Shows zero totals before the query runs, so an empty result still leaves formatted
        ' values in the boxes.
        txtTotal_importe.Text = Format(0, "0.00")
        txtTotal_cantidad.Text = Format(0, "0.00")
        txtTotal_monto.Text = Format(0, "0.00")

        Dim dt As New DataTable
        Dim bs As New BindingSource
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' PERIODO is text such as 2023/04. For ANIO 2023 and MES 4, '00'+'4' gives '004' and
            ' RIGHT(...,2) gives '04'. The padding makes text comparison and sorting match month
            ' order, so '2023/04' comes before '2023/10'.
            Dim sql As String = "SELECT LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) AS PERIODO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " &
                     "SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN " &
                     "SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " &
                     "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) >= @PERIODO_DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00'+LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) <= @PERIODO_HASTA " &
               "ORDER BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, " &
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION"
            Using da As New SqlClient.SqlDataAdapter(sql, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
                ' The range test compares strings, so these values must be in the same year/month
                ' text shape as PERIODO to select the intended months.
                da.SelectCommand.Parameters.AddWithValue("@PERIODO_DESDE", GetPeriodoYYYYMM(PARAMETRO_DESDE))
                da.SelectCommand.Parameters.AddWithValue("@PERIODO_HASTA", GetPeriodoYYYYMM(PARAMETRO_HASTA))
                da.Fill(dt)
            End Using
        End Using
        bs.DataSource = dt
        ' Sorts the grid by the padded PERIODO text and then LIQUIDACION, which matches the SQL
        ' ORDER BY.
        bs.Sort = "PERIODO, LIQUIDACION"
        ' Only the designer-defined grid columns are shown, bound to the result fields by name.
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        ' The totals read the DataTable itself, so grid sorting has no effect on them.
        For Each row As DataRow In dt.Rows
            _total_importe += CDec(row("importe"))
            _total_cantidad += CDec(row("cantidad"))
            _total_monto += CDec(row("monto"))
        Next

        Status.Items("RegistrosToolStripStatusLabel").Text = "REGISTROS: " + dt.Rows.Count.ToString()

        ' A thousands separator is used here, unlike the plain zero format set before the query.
        txtTotal_importe.Text = Format(_total_importe, "#,###,##0.00")
        txtTotal_cantidad.Text = Format(_total_cantidad, "#,###,##0.00")
        txtTotal_monto.Text = Format(_total_monto, "#,###,##0.00")


    End Sub
End Class
