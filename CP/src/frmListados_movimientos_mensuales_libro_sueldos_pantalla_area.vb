' Shows the monthly payroll receipts of one area and the concept lines of the chosen receipt.
' Selecting an entry in lv loads the receipts for that area into dg1. Moving the current cell in
' dg1 loads that receipt's concepts into dg2, splits each amount into a column by kind, and fills
' the total boxes. PARAMETRO_ANIO and PARAMETRO_MES must be set before lv is used, because both
' queries filter on them. Both handlers clear their outputs first, so an empty selection leaves
' blank grids and totals.
Option Explicit On

Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmListados_movimientos_mensuales_libro_sueldos_pantalla_area
    ''' <summary>
    ''' Year and month filter for both queries. They are Short here and sent to SQL as Integer.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short

    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' The grid is cleared before the early exit. A ListView raises SelectedIndexChanged with
        ' no selected items when the selection moves or is removed, so without this dg1 would keep
        ' the previous area's receipts.
        dg1.AutoGenerateColumns = False
        dg1.DataSource = vbNullString

        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim lvi As ListViewItem = lv.SelectedItems.Item(0)

        ' Only receipts with at least one concept of kind 7 or lower are listed. The join to
        ' SJ_LIQUIDACIONES adds that settlement's description as DESCRIPCION_LIQUIDACION. Rows are
        ' ordered by employee name, then by settlement.
        Dim Sql As String = "SELECT *, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                            "INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " & _
                            "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA " & _
                                "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                            "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION"

        Dim dt As New DataTable()

        Dim cancelado As Boolean = False

        ' The wait cursor covers only the query; it is reset after the adapter is disposed.
        Me.Cursor = Cursors.WaitCursor
        Using da As New SqlDataAdapter(Sql, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
            da.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
            ' The area code is read from the second column of the selected list row, not from its
            ' first text.
            da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvi.SubItems(1).Text)
            da.Fill(dt)
        End Using
        Me.Cursor = Cursors.Default

        If Not cancelado Then
            dg1.DataSource = dt
            ' The status label shows the receipt count for the selected area, for example
            ' "REGISTROS: 12".
            RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString
        End If
    End Sub

    ''' <summary>
    ''' This event fires on every change of the current cell, including moves within the same row,
    ''' so the concept query runs again each time.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        dg2.AutoGenerateColumns = False
        dg2.DataSource = vbNullString

        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        ' CurrentRow is Nothing when dg1 is empty or was just cleared by the area handler, so the
        ' totals stay blank.
        If IsNothing(dg1.CurrentRow) Then Exit Sub

        Dim Sql As String = "SELECT * " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO <= 7"
        Dim dt As New DataTable()

        Using da As New SqlDataAdapter(Sql, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' The legajo and settlement of the chosen receipt come from the dg1 cells dgcLegajo
            ' and dgcLiquidacion and are sent as strings.
            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.CurrentRow.Cells("dgcLegajo").Value.ToString)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
            da.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", dg1.CurrentRow.Cells("dgcLiquidacion").Value.ToString)
            da.Fill(dt)
        End Using
        Me.Cursor = Cursors.Default

        ' There is one running sum per concept kind. Kinds 4 and 5 are summed separately but shown
        ' together in one total.
        Dim imp_remunerativo As Decimal = 0
        Dim imp_descuento As Decimal = 0
        Dim imp_sac As Decimal = 0
        Dim imp_no_remunerativo_4 As Decimal = 0
        Dim imp_no_remunerativo_5 As Decimal = 0
        Dim imp_asignacion_familiar As Decimal = 0

        Dim imp_retencion As Decimal = 0

        ' Local table that feeds dg2. Each concept fills only the amount column of its kind, so
        ' the grid spreads amounts over columns.
        Dim dt2 As New DataTable
        dt2.Columns.Add("ORDEN", GetType(Integer))
        dt2.Columns.Add("CODIGO", GetType(Integer))
        dt2.Columns.Add("DESCRIPCION", GetType(String))
        dt2.Columns.Add("CANTIDAD", GetType(Decimal))
        dt2.Columns.Add("UNITARIO", GetType(Decimal))
        dt2.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dt2.Columns.Add("SAC", GetType(Decimal))
        dt2.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dt2.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dt2.Columns.Add("RETENCION", GetType(Decimal))
        dt2.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dt2.Columns.Add("PROVISION_SAC", GetType(Decimal))

        For Each dr1 As DataRow In dt.Rows
            Dim dr2 As DataRow = dt2.NewRow
            dr2.Item("codigo") = dr1.Item("codigo")
            dr2.Item("descripcion") = dr1.Item("descripcion")

            ' The quantity column shows either the quantity or the percentage, chosen by the
            ' concept's print_cantidad flag.
            If CBool(dr1.Item("print_cantidad")) Then
                dr2.Item("cantidad") = dr1.Item("cantidad")
            Else
                dr2.Item("cantidad") = dr1.Item("porcentaje")
            End If

            ' When print_precio is false, the unit column stays null and shows blank.
            If CBool(dr1.Item("print_precio")) Then
                dr2.Item("unitario") = dr1.Item("precio")
            End If

            ' Sort key groups items by kind, then by code. Kinds 1 and 2 keep this value; kinds 3
            ' to 7 replace it below. Example: kind 1, code 150 gives 150; kind 2, code 150 gives
            ' 10000150. Codes must stay below 10,000,000 or one band spills into the next.
            dr2.Item("orden") = 10000000 * (CInt(dr1.Item("tipo")) - 1) + CLng(dr1.Item("codigo"))

            ' Kind 2 is a deduction. For example, a monto of 500 is shown as -500 under
            ' REMUNERATIVO and adds 500 to imp_descuento. Kinds 3 to 7 set a fixed sort band, for
            ' example kind 4 with code 42 gives 30000042, so it sorts after every kind 3 line.
            Select Case CUShort(dr1.Item("tipo"))
                Case 1
                    dr2.Item("remunerativo") = dr1.Item("monto")
                    imp_remunerativo += CDec(dr1.Item("monto"))
                Case 2
                    dr2.Item("remunerativo") = -CDec(dr1.Item("monto"))
                    imp_descuento += CDec(dr1.Item("monto"))
                Case 3
                    dr2.Item("orden") = 20000000L + CLng(dr1.Item("codigo"))
                    dr2.Item("sac") = dr1.Item("monto")
                    imp_sac += CDec(dr1.Item("monto"))
                Case 4
                    dr2.Item("orden") = 30000000L + CLng(dr1.Item("codigo"))
                    dr2.Item("no_remunerativo") = dr1.Item("monto")
                    imp_no_remunerativo_4 += CDec(dr1.Item("monto"))
                Case 5
                    dr2.Item("orden") = 40000000L + CLng(dr1.Item("codigo"))
                    dr2.Item("no_remunerativo") = dr1.Item("monto")
                    imp_no_remunerativo_5 += CDec(dr1.Item("monto"))
                Case 6
                    dr2.Item("orden") = 50000000L + CLng(dr1.Item("codigo"))
                    dr2.Item("asignacion_familiar") = dr1.Item("monto")
                    imp_asignacion_familiar += CDec(dr1.Item("monto"))
                Case 7
                    dr2.Item("orden") = 60000000L + CLng(dr1.Item("codigo"))
                    dr2.Item("retencion") = dr1.Item("monto")
                    imp_retencion += CDec(dr1.Item("monto"))
            End Select

            dt2.Rows.Add(dr2)
        Next

        Dim bs As New BindingSource
        bs.DataSource = dt2

        dg2.AutoGenerateColumns = False
        dg2.DataSource = bs

        ' Sorting on ORDEN puts dg2 in kind-then-code order, whatever order the query returned.
        bs.Sort = "ORDEN"

        ' The remunerative total is net of deductions. Worked example: remunerative 10000,
        ' deductions 500, SAC 0, non-remunerative 1000 and 200, family allowance 300, withholding
        ' 1500 gives a net of 9500.00. The format adds thousands separators, two decimals and a
        ' leading zero.
        txtTotal_remunerativo.Text = Format(imp_remunerativo - imp_descuento, "#,###,##0.00")
        txtTotal_sac.Text = Format(imp_sac, "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(imp_no_remunerativo_4 + imp_no_remunerativo_5, "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(imp_asignacion_familiar, "#,###,##0.00")
        txtTotal_retencion.Text = Format(imp_retencion, "#,###,##0.00")
        txtTotal_neto.Text = Format(imp_remunerativo - imp_descuento + imp_sac + imp_no_remunerativo_4 + imp_no_remunerativo_5 + imp_asignacion_familiar - imp_retencion, "#,###,##0.00")
    End Sub

    ''' <summary>
    ''' Closes this form.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

End Class
