' Lists every receipt line for one payroll concept code in a given year and month, for the
' liquidation picked in the list view, and totals its columns. The caller sets the three public
' parameters before the form is used. Each selection change then queries SQL Server, binds the
' rows to the grid and sums importe, cantidad and monto into the total boxes. REGISTRO_CUIT and
' the connection string are not declared in this class and are read from outside the form.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmListados_movimientos_mensual_listado_conceptos_pantalla_liquidacion
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Public PARAMETRO_CODIGO As Integer

    ''' <summary>
    ''' Totals, counter and grid are cleared first, so a moment with no selection (as while
    ''' switching items) leaves the form blank instead of showing stale figures.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        txtTotal_importe.Text = ""
        txtTotal_cantidad.Text = ""
        txtTotal_monto.Text = ""
        RegistrosToolStripStatusLabel.Text = "REGISTROS: "
        ' The grid shows only the columns it already defines, filled from query fields by name.
        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing
        If lv.SelectedItems.Count = 0 Then Exit Sub
        Dim lvi As ListViewItem = lv.SelectedItems(0)
        ' The join matches on all five key columns, so name, CUIL and category come from the same
        ' employee's receipt in that liquidation.
        Dim Sql As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, " &
                                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " &
                                "SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " &
                                "SJ_LIQUIDACIONES_RECIBOS.CUIL, " &
                                "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, " &
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " &
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " &
                                "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " &
                                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " &
                                    "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " &
                                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " &
                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                               "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                                     "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " &
                                     "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " &
                                     "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " &
                                     "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " &
                               "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
        Dim dt As New DataTable
        Me.Cursor = Cursors.WaitCursor
        Using da As New SqlDataAdapter(Sql, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            ' The liquidation number is taken as text from the selected item's second column.
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", lvi.SubItems(1).Text)
            da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
            da.Fill(dt)
        End Using
        Me.Cursor = Cursors.Default
        dg.DataSource = dt

        Dim totalImporte As Decimal = 0@
        Dim totalMonto As Decimal = 0@
        Dim totalMonto_cantidad As Decimal = 0@
        ' Example: rows with importe 100.50 and 200 give a total importe of 300.50. Cantidad and
        ' monto are summed the same way.
        For Each dr As DataRow In dt.Rows
            totalImporte += CDec(dr("importe"))
            totalMonto_cantidad += CDec(dr("cantidad"))
            totalMonto += CDec(dr("monto"))
        Next
        ' Under a culture using commas for grouping, 1234567.5 is shown as "1,234,567.50".
        txtTotal_importe.Text = Format(totalImporte, "#,###,#0.00")
        txtTotal_cantidad.Text = Format(totalMonto_cantidad, "#,###,#0.00")
        txtTotal_monto.Text = Format(totalMonto, "#,###,#0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString()
    End Sub


    ''' <summary>
    ''' Closes the form and discards the loaded rows.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
