' Shows, for one category chosen in the list view, the payroll employees and the per-concept
' totals of their payslips within the period range held in desde and hasta. Picking a category in
' lv queries SQL Server for the matching employees and binds them to dg1. Entering a row of dg1
' queries that employee's concept sums for the same category and range, arranges them by type into
' dg2 and fills the totals text boxes. Both queries share REGISTRO_CUIT, the connection string,
' the category code from the selected list item and the two period bounds, so desde and hasta must
' be set before a category is picked.
Imports GalteMex.Module1
Imports System.Data.SqlClient


Public Class frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_categoria
    ' variables
    Public desde As String
    Public hasta As String

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears dg1 and the record count first, so an empty selection or a failed query leaves
    ''' nothing from the previous category on screen.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        Dim _dt As DataTable = New DataTable

        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing
        RegistrosToolStripStatusLabel.Text = "Registros: "

        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' obtengo la clave
        Dim it As ListViewItem = lv.SelectedItems(0)


        ' Returns one row per employee with at least one payslip in the category and range that
        ' holds a concept of type 1 to 7. The GROUP BY collapses several payslips of the same
        ' employee into one row, and rows come back sorted by name.
        Dim strSQL As String = "SELECT " +
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " +
            "SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, SJ_TABLA_LEGAJOS.FECHA_INGRESO AS INGRESO, SJ_TABLA_LEGAJOS.FECHA_EGRESO AS EGRESO " +
            "FROM SJ_LIQUIDACIONES_RECIBOS " +
            "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " +
            "WHERE " +
            "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND " +
            "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND " +
            "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND " +
            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @codigo_categoria " +
            "AND EXISTS " +
            "(SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " +
            "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " +
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " +
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " +
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " +
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " +
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " +
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, SJ_TABLA_LEGAJOS.FECHA_INGRESO, SJ_TABLA_LEGAJOS.FECHA_EGRESO " +
            "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"

        Dim huboerror As Boolean = False


        Me.Cursor = Cursors.WaitCursor
        Try
        ' The adapter opens and closes its own connection during Fill, and Using disposes it even
        ' when Fill throws.
        Using da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(Me.desde))
            da.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(Me.hasta))
            ' The category code comes from the second column of the selected list item, not from
            ' its main text.
            da.SelectCommand.Parameters.AddWithValue("@codigo_categoria", it.SubItems(1).Text)
            da.Fill(_dt)
        End Using
        Catch ex As Exception
            huboerror = True
            MessageBox.Show(ex.Message)
        End Try

        Me.Cursor = Cursors.Default

        ' After an error the grid stays unbound and the label keeps the bare "Registros: " text.
        If huboerror Then
            Exit Sub
        End If


        dg1.DataSource = _dt
        RegistrosToolStripStatusLabel.Text = "Registros: " + _dt.Rows.Count.ToString

    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged

    End Sub

    ''' <summary>
    ''' Recomputes the concept breakdown whenever a dg1 row is entered, first blanking dg2 and all
    ''' totals so a failed or skipped load never shows stale figures.
    ''' </summary>
    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing

        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        If lv.SelectedItems.Count = 0 Then Exit Sub

        ' A negative row index carries no employee row, so there is nothing to query.
        If e.RowIndex < 0 Then Exit Sub

        ' obtengo la clave
        Dim it As ListViewItem = lv.SelectedItems(0)


        Dim _dt As DataTable
        Dim strSQL As String
        Dim huboerror As Boolean
        Dim remunerativo As Decimal
        Dim remunerativo_descuento As Decimal
        Dim sac As Decimal
        Dim norenumerativo As Decimal
        Dim norenumerativo_sinap As Decimal
        Dim asignacion_familiar As Decimal
        Dim retencion As Decimal
        Dim dt1 As DataTable
        Dim bs As BindingSource

        _dt = New DataTable

        ' Sums importe, cantidad and monto per concept over every payslip of this employee in the
        ' category and period range. Only types up to 7 are read, which matches the cases the loop
        ' below handles.
        strSQL = "SELECT " +
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " +
            "SJ_TABLA_CONCEPTOS.DESCRIPCION, " +
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " +
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, " +
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " +
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " +
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " +
            "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " +
            "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " +
            "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " +
            "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " +
            "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " +
                "WHERE " +
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit AND " +
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @legajo AND " +
                "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @codigo_categoria AND " +
                "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) >= @desde AND " +
                "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) <= @hasta AND " +
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7 " +
                "GROUP BY " +
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " +
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " +
                "SJ_TABLA_CONCEPTOS.DESCRIPCION, " +
                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"


        huboerror = False


        Me.Cursor = Cursors.WaitCursor
        Try
        Using adapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
            adapter.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            ' The legajo is read from the dgcLegajo cell of the entered row, so that column must
            ' exist in dg1.
            adapter.SelectCommand.Parameters.AddWithValue("@legajo", Me.dg1.Rows(e.RowIndex).Cells("dgcLegajo").Value.ToString)
            adapter.SelectCommand.Parameters.AddWithValue("@codigo_categoria", it.SubItems(1).Text)
            adapter.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(Me.desde))
            adapter.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(Me.hasta))
            adapter.Fill(_dt)
        End Using
        Catch ex As Exception
            huboerror = True
            MessageBox.Show(ex.Message)
        End Try

        Me.Cursor = Cursors.Default

        If huboerror Then
            Exit Sub
        End If


        remunerativo = 0
        remunerativo_descuento = 0
        sac = 0
        norenumerativo = 0
        norenumerativo_sinap = 0
        asignacion_familiar = 0
        retencion = 0

        ' Each result row fills ORDEN, CODIGO, DESCRIPCION, CANTIDAD and at most one amount column
        ' chosen by TIPO; the other amount columns stay empty.
        dt1 = New DataTable
        dt1.Columns.Add("ORDEN", GetType(Integer))
        dt1.Columns.Add("CODIGO", GetType(Integer))
        dt1.Columns.Add("DESCRIPCION", GetType(String))
        dt1.Columns.Add("CANTIDAD", GetType(Decimal))
        dt1.Columns.Add("UNITARIO", GetType(Decimal))
        dt1.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dt1.Columns.Add("SAC", GetType(Decimal))
        dt1.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dt1.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dt1.Columns.Add("RETENCION", GetType(Decimal))
        dt1.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dt1.Columns.Add("PROVISION_SAC", GetType(Decimal))

        For Each rw As DataRow In _dt.Rows
            Dim row As DataRow = dt1.NewRow
            row.Item("codigo") = rw.Item("codigo")
            row.Item("descripcion") = rw.Item("descripcion")
            row.Item("cantidad") = rw.Item("suma_cantidad")

            ' Sort key puts type first and code second: type 2 with code 150 gives 20000150, which
            ' sorts after every type 1 concept whatever its code.
            row.Item("orden") = (10000000 * CInt(rw.Item("tipo")) + CLng(rw.Item("codigo")))

            ' Maps each type to a display column and a running total; types 4 and 5 share the
            ' non-remunerative column but keep separate totals.
            Select Case CUShort(rw.Item("tipo"))
                Case 1


                    row.Item("remunerativo") = rw.Item("suma_monto")
                    remunerativo += CDec(rw.Item("suma_monto"))

                Case 2

                    ' Discounts show as negative remunerative amounts in the grid but accumulate
                    ' as positive values, and are subtracted when the totals are built.
                    row.Item("remunerativo") = -CDec(rw.Item("suma_monto"))
                    remunerativo_descuento += CDec(rw.Item("suma_monto"))

                Case 3

                    row.Item("sac") = rw.Item("suma_monto")
                    sac += CDec(rw.Item("suma_monto"))

                Case 4

                    row.Item("no_remunerativo") = rw.Item("suma_monto")
                    norenumerativo += CDec(rw.Item("suma_monto"))

                Case 5

                    row.Item("no_remunerativo") = rw.Item("suma_monto")
                    norenumerativo_sinap += CDec(rw.Item("suma_monto"))

                Case 6

                    row.Item("asignacion_familiar") = rw.Item("suma_monto")
                    asignacion_familiar += CDec(rw.Item("suma_monto"))

                Case 7

                    row.Item("retencion") = rw.Item("suma_monto")
                    retencion += CDec(rw.Item("suma_monto"))

            End Select

            dt1.Rows.Add(row)

        Next

        bs = New BindingSource
        bs.DataSource = dt1

        dg2.AutoGenerateColumns = False
        dg2.DataSource = bs
        ' Sorting the binding source orders only the displayed view by ORDEN; dt1 keeps the
        ' query's row order.
        bs.Sort = "ORDEN"

        ' The remunerative total nets type 2 against type 1: 1000 earned and 100 discounted show
        ' as 900.00.
        txtTotal_remunerativo.Text = Format(Decimal.Subtract(remunerativo, remunerativo_descuento), "#,###,##0.00")
        txtTotal_sac.Text = Format(sac, "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(Decimal.Add(norenumerativo, norenumerativo_sinap), "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(asignacion_familiar, "#,###,##0.00")
        txtTotal_retencion.Text = Format(retencion, "#,###,##0.00")
        ' Net pay adds every earning type and subtracts discounts and retentions: type 1 at 1000,
        ' type 2 at 100 and type 7 at 50 give 850.00, formatted with group separators and two
        ' decimals.
        txtTotal_neto.Text = Format(remunerativo - remunerativo_descuento + sac + norenumerativo + norenumerativo_sinap + asignacion_familiar - retencion, "#,###,##0.00")


    End Sub

End Class
