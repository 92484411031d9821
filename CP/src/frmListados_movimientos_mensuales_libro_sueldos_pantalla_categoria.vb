Imports System.Data.SqlClient
Imports GalteMex

''' <summary>
''' Shows, for the year and month in PARAMETRO_ANIO and PARAMETRO_MES, the pay receipts of the
''' category picked in lv in dg1. It then shows the pay items of the selected receipt in dg2, with
''' per-kind totals in the text boxes.
''' </summary>
Public Class frmListados_movimientos_mensuales_libro_sueldos_pantalla_categoria

    ''' <summary>
    ''' Set both before the list is used, because every query filters on them.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short

    ''' <summary>
    ''' Gets one category code from the selected list item and queries the receipts of REGISTRO_CUIT
    ''' for that year, month and category. It binds the result to dg1, which in turn drives
    ''' dg1_CurrentCellChanged.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' With column generation off, only the designer columns of dg1 appear, even though SELECT
        ' * returns every column of both joined tables.
        dg1.AutoGenerateColumns = False
        ' The grid is cleared before the selection check because a change of list selection can
        ' raise this event while nothing is selected.
        dg1.DataSource = Nothing
        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        ' With nothing selected, the grid stays empty and the label keeps "REGISTROS: " with no
        ' count.
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' Only the first selected item is read, so with several selected the rest are ignored.
        Dim lvi As ListViewItem = lv.SelectedItems(0)

        Dim SQL_SELECT As String

        ' The alias gives the header's DESCRIPCION its own column name next to the receipt
        ' columns. The EXISTS filter drops receipts with no item of tipo 7 or lower, the same
        ' filter dg1_CurrentCellChanged applies, so each listed receipt has items to show. Rows
        ' come sorted by name, then by settlement number.
        SQL_SELECT = "SELECT *, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION " &
                     "FROM SJ_LIQUIDACIONES_RECIBOS " &
                     "INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
                     "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CODIGO_CATEGORIA " &
                     "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " &
                     "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION"

        Dim dt As New DataTable
        ' The flag lets the cursor be restored after the Try on both paths before the method
        ' leaves on failure.
        Dim hubo_error As Boolean = False
        Cursor = Cursors.WaitCursor

        Try
            ' Built from a connection string, the adapter opens and closes its own connection
            ' inside Fill.
            Using da As New SqlDataAdapter(SQL_SELECT, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                ' SubItems(1) is the CODIGO column of the list.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", lvi.SubItems(1).Text)
                da.Fill(dt)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            hubo_error = True
        End Try

        ' Because the Catch does not rethrow, the cursor is reset here whether or not the query
        ' failed.
        Cursor = Cursors.Default

        If hubo_error Then
            Exit Sub
        End If

        ' Binding can move the current cell and raise dg1_CurrentCellChanged, which reloads the
        ' items and totals for the new row.
        dg1.DataSource = dt

        ' The count is that of the receipts returned, one grid row each.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Reloads the items of the current receipt and rebuilds the totals. Moving between cells of
    ''' the same row also raises this event and repeats the query.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged

        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing

        ' Totals are cleared before any exit, so values from the previous receipt never remain
        ' beside an empty or failed load.
        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        ' CurrentRow is Nothing after dg1 is cleared in lv_SelectedIndexChanged or when it holds
        ' no rows.
        If IsNothing(dg1.CurrentRow) Then
            Exit Sub
        End If

        Dim SQL_SELECT As String

        SQL_SELECT = "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO <= 7"

        Dim dt As New DataTable
        Dim hubo_error As Boolean = False
        Cursor = Cursors.WaitCursor


        Try

            ' The connection is opened here, so Fill leaves it open and the Using block closes it.
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlDataAdapter(SQL_SELECT, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' Cells are read by column Name, so renaming dgcLegajo or dgcLiquidacion
                    ' breaks this lookup. An empty cell throws here and is shown by the Catch
                    ' below.
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.CurrentRow.Cells.Item("dgcLegajo").Value.ToString)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                    da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", dg1.CurrentRow.Cells("dgcLiquidacion").Value.ToString)
                    da.Fill(dt)
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            hubo_error = True
        End Try

        Cursor = Cursors.Default

        ' On error the items grid and totals stay blank.
        If hubo_error Then
            Exit Sub
        End If

        ' Each accumulator sums monto for one tipo. They feed the totals and the net at the end.
        Dim remunerativo As Decimal = 0
        Dim remunerativo_descuento As Decimal = 0
        Dim sac As Decimal = 0
        Dim no_remunerativo As Decimal = 0
        Dim no_remunerativo_descuento As Decimal = 0
        Dim asignacion_familiar As Decimal = 0
        Dim retencion As Decimal = 0

        ' dtRubr is built by hand as the display source for dg2. The loop addresses its columns in
        ' lower case, which works because DataTable column lookup ignores case when only one
        ' column matches.
        Dim dtRubr As New DataTable

        dtRubr.Columns.Add("ORDEN", GetType(Integer))
        dtRubr.Columns.Add("CODIGO", GetType(Integer))
        dtRubr.Columns.Add("DESCRIPCION", GetType(String))
        dtRubr.Columns.Add("CANTIDAD", GetType(Decimal))
        dtRubr.Columns.Add("UNITARIO", GetType(Decimal))
        dtRubr.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dtRubr.Columns.Add("SAC", GetType(Decimal))
        dtRubr.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dtRubr.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dtRubr.Columns.Add("RETENCION", GetType(Decimal))
        dtRubr.Columns.Add("CONTRIBUCION", GetType(Decimal))
        ' The loop never fills CONTRIBUCION or PROVISION_SAC, so they stay DBNull in every row.
        dtRubr.Columns.Add("PROVISION_SAC", GetType(Decimal))

        For Each drD As DataRow In dt.Rows

            ' Each concept row from the query yields exactly one display row.
            Dim drH As DataRow = dtRubr.NewRow

            drH.Item("codigo") = drD.Item("codigo")
            drH.Item("descripcion") = drD.Item("descripcion")

            ' When print_cantidad is false, CANTIDAD shows porcentaje instead. A DBNull flag
            ' throws when converted to Boolean.
            If drD.Item("print_cantidad") Then
                drH.Item("cantidad") = drD.Item("cantidad")
            Else
                drH.Item("cantidad") = drD.Item("porcentaje")
            End If

            ' When print_precio is false, UNITARIO is left DBNull and shows blank.
            If drD.Item("print_precio") Then
                drH.Item("unitario") = drD.Item("precio")
            End If

            ' For tipo 1 and 2 the sort key is (tipo - 1) times 10,000,000 plus codigo, so tipo 2
            ' with codigo 45 gives 10000045; tipo 3 to 7 overwrite it below. Kinds stay grouped
            ' only while codigo stays under 10,000,000.
            drH.Item("orden") = 10000000 * (CInt(drD.Item("tipo")) - 1) + CLng(drD.Item("codigo"))

            ' A tipo of 0 matches no Case. Its row is still added, with orden from the formula
            ' above and no amount. A negative tipo throws on conversion to an unsigned value.
            Select Case CUShort(drD.Item("tipo"))
                Case 1
                    drH.Item("remunerativo") = drD.Item("monto")
                    remunerativo += CDec(drD.Item("monto"))
                Case 2
                    ' The row shows monto negated, and the total adds monto.
                    drH.Item("remunerativo") = -CDec(drD.Item("monto"))
                    remunerativo_descuento += CDec(drD.Item("monto"))
                Case 3
                    ' This yields the same value as the formula above; for example, codigo 12
                    ' gives 20000012.
                    drH.Item("orden") = 20000000 + CLng(drD.Item("codigo"))
                    drH.Item("sac") = drD.Item("monto")
                    sac += CDec(drD.Item("monto"))
                Case 4
                    drH.Item("orden") = 30000000 + CLng(drD.Item("codigo"))
                    drH.Item("no_remunerativo") = drD.Item("monto")
                    no_remunerativo += CDec(drD.Item("monto"))
                Case 5
                    drH.Item("orden") = 40000000 + CLng(drD.Item("codigo"))
                    ' Tipo 5 amounts display in the same NO_REMUNERATIVO column as tipo 4 but are
                    ' summed separately. The total on that box adds both back together.
                    drH.Item("no_remunerativo") = drD.Item("monto")
                    no_remunerativo_descuento += CDec(drD.Item("monto"))
                Case 6
                    drH.Item("orden") = 50000000 + CLng(drD.Item("codigo"))
                    drH.Item("asignacion_familiar") = drD.Item("monto")
                    asignacion_familiar += CDec(drD.Item("monto"))
                Case 7
                    drH.Item("orden") = 60000000 + CLng(drD.Item("codigo"))
                    drH.Item("retencion") = drD.Item("monto")
                    retencion += CDec(drD.Item("monto"))
            End Select

            dtRubr.Rows.Add(drH)

        Next

        ' The BindingSource sorts through its view, so dtRubr keeps its insertion order while dg2
        ' shows rows in ORDEN order.
        Dim bs As New BindingSource
        bs.DataSource = dtRubr
        dg2.AutoGenerateColumns = False
        dg2.DataSource = bs
        ' ORDEN has no grid column and only sets the row order.
        bs.Sort = "ORDEN"

        ' The pattern gives group separators and two decimals in the current culture's symbols.
        ' For example, 1234567.5 shows as 1,234,567.50, and zero shows as 0.00.
        txtTotal_remunerativo.Text = Format(remunerativo - remunerativo_descuento, "#,###,##0.00")
        txtTotal_sac.Text = Format(sac, "#,###,##0.00")
        ' Tipo 4 and tipo 5 sums are added here, so the box shows their combined amount.
        txtTotal_noremunerativo.Text = Format(no_remunerativo + no_remunerativo_descuento, "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(asignacion_familiar, "#,###,##0.00")
        txtTotal_retencion.Text = Format(retencion, "#,###,##0.00")
        ' Net adds both non-contributory sums and subtracts the tipo 2 total and deductions. For
        ' example 100,000 contributory, 5,000 non-contributory, 2,000 family allowance and 17,000
        ' deductions give 90,000.00.
        txtTotal_neto.Text = Format(remunerativo - remunerativo_descuento + sac + no_remunerativo + no_remunerativo_descuento + asignacion_familiar - retencion, "#,###,##0.00")

    End Sub

    ''' <summary>
    ''' Closing only this form leaves the values in PARAMETRO_ANIO and PARAMETRO_MES unused.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub
End Class
