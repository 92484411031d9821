' Lists the employees whose pay receipts in a period range carry the situation code chosen in
' `lv`, and shows the selected employee's pay concepts summed over that range. Selecting an item
' in `lv` fills `dg1` with one row per employee. Entering a row of `dg1` queries that employee's
' concepts, builds an in-memory table for `dg2` and fills the total boxes. Both queries use the
' same filters: `REGISTRO_CUIT`, the `desde`/`hasta` range and the situation code in `SubItems(1)`
' of the first selected `lv` item. The caller must set `desde` and `hasta` before the user selects
' anything.
Imports System.data.sqlclient
Imports GalteMex

Public Class frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_situacion
    ''' <summary>
    ''' Both limits go through `GetPeriodoYYYYMM` and are compared as text against a "YYYY/MM"
    ''' string built in SQL. They must have that same zero-padded shape for the text comparison to
    ''' order periods correctly.
    ''' </summary>
    Public desde As String
    Public hasta As String
 
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears `dg1` and the record count first, so an empty selection or a failed query leaves an
    ''' empty grid rather than rows from the previous situation code.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        Dim consulta_sql As String
        Dim hubo_error As Boolean
        Dim tabla As New DataTable

        'LIMPIA EL DATAGRID
        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing
        RegistrosToolStripStatusLabel.Text = "Registros: "

        ' `SelectedIndexChanged` also fires when an item is deselected, so it can run with nothing
        ' selected.
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' Only the first selected item is used; its second subitem holds the situation code bound
        ' below.
        Dim elemento As ListViewItem = lv.SelectedItems.Item(0)

        ' `GROUP BY` collapses an employee's many receipts (months, liquidations) into one row.
        ' `EXISTS` keeps only receipts with at least one concept of `TIPO` 1 to 7, the same filter
        ' the detail query uses. The period text is built like this: `ANIO` 2023 and `MES` 3 give
        ' `STR` values padded with spaces; `LTRIM` strips them, '00'+'3' gives '003', and `RIGHT`
        ' 2 gives '03', so the result is '2023/03'.
        consulta_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                            "SJ_TABLA_LEGAJOS.NOMBRE, " & _
                            "SJ_TABLA_LEGAJOS.CUIL, " & _
                            "SJ_TABLA_LEGAJOS.FECHA_INGRESO, " & _
                            "SJ_TABLA_LEGAJOS.FECHA_EGRESO " & _
                       "FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " & _
                       "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit AND " & _
                            "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde AND " & _
                            "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @codigo_situacion AND " & _
                            "EXISTS " & _
                                "(SELECT * " & _
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " & _
                                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7" & _
                                ") " & _
                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, SJ_TABLA_LEGAJOS.FECHA_INGRESO, SJ_TABLA_LEGAJOS.FECHA_EGRESO " & _
                        "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"
        ' The flag lets the cursor be restored before leaving, so an error still returns the
        ' default cursor.
        hubo_error = False
        Cursor = Cursors.WaitCursor
        Try
        ' `Fill` opens and closes the connection itself; `Using` disposes the adapter when done.
        Using adaptador As New SqlDataAdapter(consulta_sql, CADENA_CONEXION_SQLSERVER)
            adaptador.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            adaptador.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            adaptador.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            adaptador.SelectCommand.Parameters.AddWithValue("@codigo_situacion", elemento.SubItems(1).Text)
            adaptador.Fill(tabla)
        End Using
        Catch ex As Exception
            hubo_error = True
            MessageBox.Show(ex.Message)
        End Try
        Cursor = Cursors.Default

        If hubo_error Then
            Exit Sub
        End If

        ' With `AutoGenerateColumns` off, only designer columns appear, matched by column name.
        ' This includes `dgcLegajo`, which `dg1_RowEnter` reads.
        dg1.DataSource = tabla
        RegistrosToolStripStatusLabel.Text = "Registros: " & tabla.Rows.Count.ToString()

    End Sub

    ''' <summary>
    ''' Runs whenever a `dg1` row gains focus, including when binding selects the first row. The
    ''' detail grid and every total are cleared before the early exits.
    ''' </summary>
    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        Dim elemento As ListViewItem
        Dim consulta_sql As String
        Dim hubo_error As Boolean
        Dim tabla As New DataTable

        'LIMPIA EL DATAGRID
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing

        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        ' A negative index means no real data row, so the cleared state is left showing.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' Assumes an item is still selected in `lv`; the `dg1` rows came from that selection.
        elemento = lv.SelectedItems.Item(0)

        ' Sums `IMPORTE`, `CANTIDAD` and `MONTO` per concept code and type across every receipt in
        ' the range for one employee. The join to `SJ_LIQUIDACIONES_RECIBOS` is needed because
        ' `CODIGO_SITUACION` lives on the receipt, not on the concept row.
        consulta_sql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                                "SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, " & _
                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                            "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @legajo AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @codigo_situacion AND " & _
                                "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) >= @desde AND " & _
                                "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) <= @hasta AND " & _
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7 " & _
                            "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        hubo_error = False
        Cursor = Cursors.WaitCursor
        Try
        Using adaptador As New SqlDataAdapter(consulta_sql, CADENA_CONEXION_SQLSERVER)
            adaptador.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            ' The employee comes from the entered row of `dg1`, not from a stored field, so it
            ' always matches the row the user is on.
            adaptador.SelectCommand.Parameters.AddWithValue("@legajo", dg1.Rows(e.RowIndex).Cells("dgcLegajo").Value.ToString)
            adaptador.SelectCommand.Parameters.AddWithValue("@codigo_situacion", elemento.SubItems(1).Text)
            adaptador.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            adaptador.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            adaptador.Fill(tabla)
        End Using
        Catch ex As Exception
            hubo_error = True
            MessageBox.Show(ex.Message)
        End Try
        Cursor = Cursors.Default

        If hubo_error Then
            Exit Sub
        End If

        ' `suma_noremunerativo` collects the type 2 (descuentos) amounts as positive values. They
        ' are subtracted when the totals are shown.
        Dim suma_remunerativo As Decimal = 0
        Dim suma_noremunerativo As Decimal = 0
        Dim suma_sac As Decimal = 0
        Dim suma_noremunerativosap As Decimal = 0
        Dim suma_noremunerativoconap As Decimal = 0
        Dim suma_asignacionfamiliar As Decimal = 0
        Dim suma_retencion As Decimal = 0

        ' A table shaped for `dg2`'s columns. `DataRow.Item` lookups below use lowercase names,
        ' which `DataTable` resolves case-insensitively when there is no exact match.
        Dim detalle As New DataTable
        detalle.Columns.Add("ORDEN", GetType(Integer))
        detalle.Columns.Add("CODIGO", GetType(Integer))
        detalle.Columns.Add("DESCRIPCION", GetType(String))
        detalle.Columns.Add("CANTIDAD", GetType(Decimal))
        detalle.Columns.Add("UNITARIO", GetType(Decimal))
        detalle.Columns.Add("REMUNERATIVO", GetType(Decimal))
        detalle.Columns.Add("SAC", GetType(Decimal))
        detalle.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        detalle.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        detalle.Columns.Add("RETENCION", GetType(Decimal))
        detalle.Columns.Add("CONTRIBUCION", GetType(Decimal))
        detalle.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim detalleRow As DataRow

        For Each row As DataRow In tabla.Rows
            detalleRow = detalle.NewRow
            detalleRow.Item("codigo") = row.Item("codigo")
            detalleRow.Item("descripcion") = row.Item("descripcion")
            detalleRow.Item("cantidad") = row.Item("suma_cantidad")

            ' Default sort key is type times 10,000,000 plus code. For example, type 1 with code
            ' 150 gives 10000150, so rows group by type and then by code while codes stay below
            ' 10,000,000.
            detalleRow.Item("orden") = 10000000 * CInt(row.Item("tipo")) + CLng(row.Item("codigo"))

            ' Types 3 to 7 override the key with one block lower than the default. So type 3
            ' shares the 20,000,000 block with type 2, and type 7 uses 60,000,000. Any other type
            ' adds a row with no amount column set and adds nothing to the totals.
            Select Case CType(row.Item("tipo"), UInt16)
                Case 1 'remunerativo
                    detalleRow.Item("remunerativo") = row.Item("suma_monto")
                    suma_remunerativo += CDec(row.Item("suma_monto"))
                Case 2 'descuentos
                    ' Descuentos are shown negative in the remunerative column, while the
                    ' accumulator stays positive.
                    detalleRow.Item("remunerativo") = -CDec(row.Item("suma_monto"))
                    suma_noremunerativo += CDec(row.Item("suma_monto"))
                Case 3 'SAC
                    detalleRow.Item("orden") = 20000000 + CLng(row.Item("codigo"))
                    detalleRow.Item("sac") = row.Item("suma_monto")
                    suma_sac += CDec(row.Item("suma_monto"))
                Case 4 'no_remunerativos que entran en el neto y no tiene "con ap"
                    detalleRow.Item("orden") = 30000000 + CLng(row.Item("codigo"))
                    detalleRow.Item("no_remunerativo") = row.Item("suma_monto")
                    suma_noremunerativosap += CDec(row.Item("suma_monto"))
                Case 5 'no_remunerativos que entran en el neto y tienen "con ap" 
                    detalleRow.Item("orden") = 40000000 + CLng(row.Item("codigo"))
                    detalleRow.Item("no_remunerativo") = row.Item("suma_monto")
                    suma_noremunerativoconap += CDec(row.Item("suma_monto"))
                Case 6 'asignacion familiar
                    detalleRow.Item("orden") = 50000000 + CLng(row.Item("codigo"))
                    detalleRow.Item("asignacion_familiar") = row.Item("suma_monto")
                    suma_asignacionfamiliar += CDec(row.Item("suma_monto"))
                Case 7 'retenciones
                    detalleRow.Item("orden") = 60000000 + CLng(row.Item("codigo"))
                    detalleRow.Item("retencion") = row.Item("suma_monto")
                    suma_retencion += CDec(row.Item("suma_monto"))
                Case Else

            End Select
            detalle.Rows.Add(detalleRow)
        Next

        ' A `BindingSource` is used so `Sort` can order the grid by the integer `ORDEN` column
        ' without reordering `detalle` itself.
        Dim bindingSource As New BindingSource

        bindingSource.DataSource = detalle

        dg2.AutoGenerateColumns = False
        dg2.DataSource = bindingSource
        bindingSource.Sort = "ORDEN"

        ' The remunerative total is net of descuentos. For example, remunerative 100000 minus
        ' descuentos 11000 shows 89,000.00; separators follow the current culture.
        txtTotal_remunerativo.Text = Format(suma_remunerativo - suma_noremunerativo, "#,###,##0.00")
        txtTotal_sac.Text = Format(suma_sac, "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(suma_noremunerativosap + suma_noremunerativoconap, "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(suma_asignacionfamiliar, "#,###,##0.00")
        txtTotal_retencion.Text = Format(suma_retencion, "#,###,##0.00")
        ' Neto adds SAC, both non-remunerative types and family allowance to the net remunerative
        ' amount, then subtracts retentions. Example: 89000 + 0 + 5000 + 0 − 2000 = 92,000.00.
        txtTotal_neto.Text = Format(suma_remunerativo - suma_noremunerativo + suma_sac + suma_noremunerativosap + suma_noremunerativoconap + suma_asignacionfamiliar - suma_retencion, "#,###,##0.00")

    End Sub
End Class
