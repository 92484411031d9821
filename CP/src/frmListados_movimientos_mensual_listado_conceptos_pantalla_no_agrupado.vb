' Loads and shows, one row per receipt line, every line with concept code PARAMETRO_CODIGO for the
' current REGISTRO_CUIT in month PARAMETRO_MES of year PARAMETRO_ANIO. The Load handler runs the
' query, binds the result to the grid, then sums importe, cantidad and monto into the total boxes
' and shows the row count.
Imports GalteMex

Public Class frmListados_movimientos_mensual_listado_conceptos_pantalla_no_agrupado

    ''' <summary>
    ''' The caller must set these three fields before the form loads, because Load reads them as
    ''' query parameters; if they are left unset they stay 0.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Public PARAMETRO_CODIGO As Int32

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmListadosMovimientosMensualListadoConceptos_pantalla_no_agrupado_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Formats with group separators and two decimals, so the boxes read 0.00 until the totals
        ' are computed.
        txtTotal_importe.Text = Format(0, "#,###,#0.00")
        txtTotal_cantidad.Text = Format(0, "#,###,#0.00")
        txtTotal_monto.Text = Format(0, "#,###,#0.00")
        ' Only the columns already defined on the grid are shown; other columns in the query
        ' result stay in the table but are not displayed.
        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing
        Dim dt As New DataTable
        ' The five-column join pairs each concept line with its own receipt, so each result row is
        ' one employee's line, sorted by NOMBRE.
        Dim strCONSULTA As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.CUIL, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
        Using da As New SqlClient.SqlDataAdapter(strCONSULTA, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
            da.Fill(dt)
        End Using
        dg.DataSource = dt

        'CALCULO LOS TOTALES

        Dim totImporte As Decimal = 0
        Dim totMonto As Decimal = 0
        Dim totCatidad As Decimal = 0
        ' Column lookup ignores case, so "importe" matches IMPORTE; a DBNull in any summed column
        ' makes CDec throw. Two rows with monto 100.50 and 20 give a monto total of 120.50.
        For Each ROW As DataRow In dt.Rows
            totImporte = totImporte + CDec(ROW("importe"))
            totCatidad = totCatidad + CDec(ROW("cantidad"))
            totMonto = totMonto + CDec(ROW("monto"))
        Next

        txtTotal_importe.Text = Format(totImporte, "#,###,#0.00")
        txtTotal_cantidad.Text = Format(totCatidad, "#,###,#0.00")
        txtTotal_monto.Text = Format(totMonto, "#,###,#0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString

    End Sub
End Class
