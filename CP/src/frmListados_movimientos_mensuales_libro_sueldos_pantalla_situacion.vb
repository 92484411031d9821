Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports GalteMex.Module1

''' <summary>
''' A two-level drill-down. Choosing a situation code in lv fills dg1 with that month's receipts.
''' Moving the current cell in dg1 fills dg2 with that receipt's concept lines and fills the total
''' boxes. Both queries use the same REGISTRO_CUIT, PARAMETRO_ANIO and PARAMETRO_MES, so the receipt
''' and its concepts always come from the same month.
''' </summary>
Public Class frmListados_movimientos_mensuales_libro_sueldos_pantalla_situacion

    ''' <summary>
    ''' The caller sets these before the form is shown. Left at 0, the queries match no month.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16

    ''' <summary>
    ''' Each selection change reloads dg1 from scratch. With MultiSelect on, only the first selected
    ''' item decides the situation code.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' Only the columns defined in the designer are shown. The query aliases
        ' SJ_LIQUIDACIONES.DESCRIPCION as DESCRIPCION_LIQUIDACION so that a column can bind to the
        ' liquidation description by a unique name.
        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing
        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        ' This event also fires when the selection is cleared. The grid was emptied above, so it
        ' stays blank.
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' Only this first item is read, even if more are selected.
        Dim i As ListViewItem = lv.SelectedItems.Item(0)
        '
        Dim SQL As String
        '
        SQL = "SELECT *, " & _
                "SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                "INNER JOIN SJ_LIQUIDACIONES " & _
                "ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
                "AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
                "AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
                "AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " & _
                "AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
                "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @CODIGO_SITUACION " & _
                "AND EXISTS (" & _
                "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " & _
                "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION"
        '
        Dim dt As New DataTable
        '
        Me.Cursor = Cursors.WaitCursor
        ' Only receipts with at least one concept of type 7 or lower are listed, the same filter
        ' dg2 uses. This means every listed receipt has concept lines to show.
        Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            ' The CUIT, year and month scope the receipts. The situation code then narrows them.
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            ' The second column holds the situation code that filters the receipts.
            da.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", i.SubItems(1).Text)
            ' Fill opens and closes the connection itself, so no explicit Open is needed.
            da.Fill(dt)
        End Using
        Me.Cursor = Cursors.Default
        '
        dg1.DataSource = dt
        ' Shows the number of receipts loaded, e.g. 12 rows give "REGISTRO: 12".
        RegistrosToolStripStatusLabel.Text = "REGISTRO: " & dt.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Rebuilds dg2 and the six totals for the receipt in dg1's current row. A receipt is
    ''' identified by CUIT, year, month, LEGAJO and LIQUIDACION, the same key the EXISTS clause in
    ''' the receipt query uses.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged

        ' Everything is cleared first, so an early exit or a receipt with no concepts leaves an
        ' empty grid and blank totals.
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing
        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        ' CurrentRow is Nothing when dg1 is emptied or has no rows. The totals were already
        ' blanked above, so nothing stale remains.
        If IsNothing(dg1.CurrentRow) = True Then
            Exit Sub
        End If

        Dim SQL As String
        '
        SQL = "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                "AND LEGAJO = @LEGAJO " & _
                "AND ANIO = @ANIO " & _
                "AND MES = @MES " & _
                "AND LIQUIDACION = @LIQUIDACION " & _
                "AND TIPO <= 7"


        Dim dt As New DataTable
        '
        Me.Cursor = Cursors.WaitCursor
        ' The TIPO <= 7 filter matches the receipt query, so a listed receipt always returns rows
        ' here.
        Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' The cells are looked up by the designer column names. Renaming dgcLegajo or
            ' dgcLiquidacion breaks this lookup.
            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.CurrentRow.Cells("dgcLegajo").Value)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", dg1.CurrentRow.Cells("dgcLiquidacion").Value)
            da.Fill(dt)
        End Using
        Me.Cursor = Cursors.Default
        '
        Dim REmunerativo_con_ap As Decimal = 0
        ' There is one running sum per concept type. Types 4 and 5 are kept apart but are only
        ' ever added together, both for the column and for the total.
        Dim REmunerativo_sin_ap As Decimal = 0
        Dim SAC As Decimal = 0
        Dim No_REmunerativo1 As Decimal = 0
        Dim No_REmunerativo2 As Decimal = 0
        Dim ASIGNACION As Decimal = 0
        Dim RETENCION As Decimal = 0

        ' An in-memory table shaped for dg2's designer columns. It is filled from the query rows
        ' one at a time, not bound directly. DataRow lookups by name ignore case, so "codigo"
        ' reaches the CODIGO column.
        Dim tablamemoria As New DataTable
        tablamemoria.Columns.Add("ORDEN", GetType(Int32))
        tablamemoria.Columns.Add("CODIGO", GetType(Int32))
        tablamemoria.Columns.Add("DESCRIPCION", GetType(String))
        tablamemoria.Columns.Add("CANTIDAD", GetType(Decimal))
        tablamemoria.Columns.Add("UNITARIO", GetType(Decimal))
        tablamemoria.Columns.Add("REMUNERATIVO", GetType(Decimal))
        tablamemoria.Columns.Add("SAC", GetType(Decimal))
        tablamemoria.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        tablamemoria.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        tablamemoria.Columns.Add("RETENCION", GetType(Decimal))
        tablamemoria.Columns.Add("CONTRIBUCION", GetType(Decimal))
        tablamemoria.Columns.Add("PROVISION_SAC", GetType(Decimal))
        '
        For Each dr As DataRow In dt.Rows
            ' Each concept row produces exactly one display row, whatever its type.
            Dim fila As DataRow = tablamemoria.NewRow
            fila("codigo") = dr("codigo")
            fila("descripcion") = dr("descripcion")
            ' When PRINT_CANTIDAD is false, the quantity column shows PORCENTAJE instead.
            If CBool(dr("print_cantidad")) Then
                fila("cantidad") = dr("cantidad")
            Else
                fila("cantidad") = dr("porcentaje")
            End If
            ' When PRINT_PRECIO is false, UNITARIO stays DBNull and the cell shows blank.
            If CBool(dr("print_precio")) Then
                fila("unitario") = dr("precio")
            End If
            'Magia para ordenar la tabla de memoria
            fila("orden") = 10000000 * (CType(dr("tipo"), Integer) - 1) + CType(dr("codigo"), Long)
            ' A TIPO of 0 matches no Case, so the row keeps its default ORDEN and has no amount in
            ' any column. CUShort raises OverflowException for a negative TIPO.
            Select Case CUShort(dr("tipo"))
                Case 1
                    fila("remunerativo") = dr("monto")
                    REmunerativo_con_ap += CType((dr("monto")), Decimal)
                Case 2
                    ' Type 2 amounts show as negatives in the REMUNERATIVO column, e.g. monto 5000
                    ' shows -5000. They are summed as positives, and the total subtracts them.
                    fila("remunerativo") = -CType((dr("monto")), Decimal)
                    REmunerativo_sin_ap += CType((dr("monto")), Decimal)
                Case 3
                    ' Types 3 to 7 override the band, e.g. type 3 code 45 gives 20000045.
                    fila("orden") = 20000000 + CType(dr("codigo"), Long)
                    fila("sac") = dr("monto")
                    SAC += CType((dr("monto")), Decimal)
                Case 4
                    fila("orden") = 30000000 + CType(dr("codigo"), Long)
                    ' Types 4 and 5 share the NO_REMUNERATIVO column. They differ only in their
                    ' sort band (30000000 vs 40000000) and their accumulator.
                    fila("no_remunerativo") = dr("monto")
                    No_REmunerativo1 += CType((dr("monto")), Decimal)
                Case 5
                    fila("orden") = 40000000 + CType(dr("codigo"), Long)
                    fila("no_remunerativo") = dr("monto")
                    No_REmunerativo2 += CType((dr("monto")), Decimal)
                Case 6
                    fila("orden") = 50000000 + CType(dr("codigo"), Long)
                    ' Family allowance has its own column and total, and it adds to the net.
                    fila("asignacion_familiar") = dr("monto")
                    ASIGNACION += CType((dr("monto")), Decimal)
                Case 7
                    fila("orden") = 60000000 + CType(dr("codigo"), Long)
                    ' Retentions are stored positive here and are subtracted only in the net
                    ' calculation.
                    fila("retencion") = dr("monto")
                    RETENCION += CType((dr("monto")), Decimal)
            End Select
            '
            tablamemoria.Rows.Add(fila)
            '
        Next
        '
        Dim mibingsource As New BindingSource
        ' Binding through a BindingSource is what allows Sort to be set on a plain DataTable.
        mibingsource.DataSource = tablamemoria
        dg2.AutoGenerateColumns = False
        dg2.DataSource = mibingsource
        ' ORDEN is not a grid column. It only drives this sort, so the concept lines appear
        ' grouped by type and then by code.
        mibingsource.Sort = "ORDEN"
        '
        txtTotal_remunerativo.Text = Format(REmunerativo_con_ap - REmunerativo_sin_ap, "#,###,##0.00")
        ' The pattern gives two decimals and group separators, e.g. 1234.5 becomes "1,234.50"
        ' under a culture that uses commas and dots.
        txtTotal_sac.Text = Format(SAC, "#,###,##0.00")
        ' This total is the sum of both non-taxable accumulators.
        txtTotal_noremunerativo.Text = Format(No_REmunerativo1 + No_REmunerativo2, "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(ASIGNACION, "#,###,##0.00")
        txtTotal_retencion.Text = Format(RETENCION, "#,###,##0.00")
        ' Net is (taxable with contributions minus taxable without) + SAC + both non-taxable
        ' groups + family allowance - deductions, e.g. (100000 - 5000) + 0 + 2000 + 1000 - 17000 =
        ' 81000.
        txtTotal_neto.Text = Format((REmunerativo_con_ap - REmunerativo_sin_ap) + SAC + No_REmunerativo1 + No_REmunerativo2 + ASIGNACION - RETENCION, "#,###,##0.00")
        '

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        ' Closing the form releases it. The year and month fields must be set again on any new
        ' instance.
        Me.Close()
    End Sub

End Class
