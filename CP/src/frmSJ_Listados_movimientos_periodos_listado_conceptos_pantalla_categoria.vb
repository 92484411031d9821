' Shows, for one concept code and a period range, per-employee sums of amount, quantity and value
' within the category picked in the list view. Selecting a row in lv runs the query, binds the
' result to dg, then fills the three total boxes and the record count. Callers must set desde,
' hasta and codigo before any selection. The shared REGISTRO_CUIT and CADENA_CONEXION_SQLSERVER
' scope the query.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmSJ_Listados_movimientos_periodos_listado_conceptos_pantalla_categoria
    ''' <summary>
    ''' Passed through GetPeriodoYYYYMM and compared as text against a zero-padded 'YYYY/MM' string,
    ''' so the result must have that same shape for the range test to hold.
    ''' </summary>
    Public desde As String
    Public hasta As String
    Public codigo As Integer

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' Totals and grid are cleared first, so they stay empty when the selection becomes empty.
        txtTotal_importe.Text = ""
        txtTotal_cantidad.Text = ""
        txtTotal_monto.Text = ""
        RegistrosToolStripStatusLabel.Text = "Registros: "

        ' Only the columns defined on dg are shown; the query's column names must match their
        ' DataPropertyName values.
        dg.AutoGenerateColumns = False

        dg.DataSource = Nothing

        Dim reg As ListViewItem

        ' The event also fires when the selection is cleared, so there may be no item to read.
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        reg = lv.SelectedItems.Item(0)

        Dim consulta_sql As String

        ' Builds each receipt's period as text, e.g. ANIO 2023, MES 4 gives '2023/04'. The month
        ' is padded so that '2023/04' sorts before '2023/10'.
        consulta_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
            "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @categoria" & _
                " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @codigo " & _
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL " & _
            "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"

        Dim tabla As DataTable = New DataTable()
        Dim hay_error As Boolean = False

        Cursor = Cursors.WaitCursor

        Using adaptador As SqlDataAdapter = New SqlDataAdapter(consulta_sql, CADENA_CONEXION_SQLSERVER)
            adaptador.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            adaptador.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            adaptador.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            ' The category code is read from the item's second column.
            adaptador.SelectCommand.Parameters.AddWithValue("@categoria", reg.SubItems(1).Text)
            adaptador.SelectCommand.Parameters.AddWithValue("@codigo", codigo)
            adaptador.Fill(tabla)
        End Using

        Cursor = Cursors.Default

        If hay_error = True Then
            Exit Sub
        End If

        dg.DataSource = tabla

        Dim Total_importe As Decimal = 0
        Dim total_monto As Decimal = 0
        Dim total_cantidad As Decimal = 0

        ' Adds the per-employee sums, e.g. rows with 100.50 and 200 give an amount total of
        ' 300.50.
        For Each r As DataRow In tabla.Rows
            Total_importe += CDec(r.Item("suma_importe"))
            total_cantidad += CDec(r.Item("suma_cantidad"))
            total_monto += CDec(r.Item("suma_monto"))
        Next

        ' Shows two decimals with group separators, e.g. 1234.5 becomes "1,234.50" under a culture
        ' that uses commas for grouping.
        txtTotal_importe.Text = Format(Total_importe, "#,###,#0.00")
        txtTotal_cantidad.Text = Format(total_cantidad, "#,###,#0.00")
        txtTotal_monto.Text = Format(total_monto, "#,###,#0.00")

        RegistrosToolStripStatusLabel.Text = "Registros: " & tabla.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub
End Class
