' Shows the receipts of one payroll run for a given year and month, and breaks the selected
' employee's receipt down into its concepts with totals. The caller sets PARAMETRO_ANIO and
' PARAMETRO_MES before the user picks a run in lv. That pick loads dg1 with receipts, and each
' move of dg1's current cell loads dg2 and the total boxes for that row. Both queries are keyed by
' REGISTRO_CUIT, the two period fields and the run number. Both also keep only concepts of type 7
' or below, so the two grids agree on which receipts have content.
Imports System.Data.SqlClient
Imports GalteMex
Public Class frmListados_movimientos_mensuales_libro_sueldos_pantalla_liquidacion
    ''' <summary>
    ''' Period filters used by both queries. They must be set before lv is used, or both stay at 0.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebinds dg1 to the receipts of the selected run. Clearing the source first also clears dg1's
    ''' current cell, which makes dg1_CurrentCellChanged wipe dg2 and the totals. When nothing is
    ''' selected, the grid stays empty and the label shows no count.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing

        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        If lv.SelectedItems.Count <> 0 Then
            With lv.SelectedItems(0)
                ' The EXISTS clause drops receipts that have no concept of type 7 or below, the
                ' same filter dg2's query uses, so no listed employee opens to an empty breakdown.
                ' Rows are sorted by employee name, then run number. The aliased
                ' DESCRIPCION_LIQUIDACION column keeps the run's description apart from any
                ' same-named receipt column.
                Dim SQL As String = "SELECT *, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION " &
                    "FROM SJ_LIQUIDACIONES_RECIBOS " &
                    "INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " &
                    "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " &
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " &
                    "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " &
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION"
                Dim dt As New DataTable
                Cursor = Cursors.WaitCursor
                Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                    da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                    ' The run number is read from the selected item's second column.
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", .SubItems(1).Text)
                    da.Fill(dt)
                End Using
                Cursor = Cursors.Default

                ' AutoGenerateColumns is off, so only designer columns whose DataPropertyName
                ' matches a query column show data.
                dg1.DataSource = dt

                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString
            End With
        End If
    End Sub
    ''' <summary>
    ''' Fires on every cell move, even within the same row, so the concept query reruns each time.
    ''' The boxes are blanked first so that a cleared or empty dg1 leaves no stale totals.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing

        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""

        txtTotal_neto.Text = ""


        If Not IsNothing(dg1.CurrentRow) Then
            Dim SQL As String
            SQL = "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO <= 7"
            Dim dt As New DataTable
            Cursor = Cursors.WaitCursor
            Using da As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The legajo and run number come from dg1's dgcLegajo and dgcLiquidacion cells,
                ' while the year and month come from the form's fields rather than the row.
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.CurrentRow.Cells("dgcLegajo").Value.ToString)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", dg1.CurrentRow.Cells("dgcLiquidacion").Value.ToString)
                da.Fill(dt)
            End Using
            Cursor = Cursors.Default

            ' Running sums per concept type, filled in the loop and combined into the boxes at the
            ' end.
            Dim Remunerativo_CON_APORTES_positivo As Decimal = 0
            Dim Remunerativo_CON_APORTES_negativo As Decimal = 0
            Dim Remunerativo_SAC As Decimal = 0
            Dim Remunerativo_SIN_APORTES As Decimal = 0
            Dim Remunerativo_SIN_APORTES_PATRONALES As Decimal = 0
            Dim Remunerativo_ASIGNACION_FAMILIAR As Decimal = 0
            Dim Total_retencion As Decimal = 0

            ' Display table built by hand so each amount lands in the column of its type. The
            ' lookups below use lower-case names, which DataTable resolves against these
            ' upper-case columns without regard to case.
            Dim cdt As New DataTable
            cdt.Columns.Add("ORDEN", GetType(Integer))
            cdt.Columns.Add("CODIGO", GetType(Integer))
            cdt.Columns.Add("DESCRIPCION", GetType(String))
            cdt.Columns.Add("CANTIDAD", GetType(Decimal))
            cdt.Columns.Add("UNITARIO", GetType(Decimal))
            cdt.Columns.Add("REMUNERATIVO", GetType(Decimal))
            cdt.Columns.Add("SAC", GetType(Decimal))
            cdt.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
            cdt.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
            cdt.Columns.Add("RETENCION", GetType(Decimal))
            cdt.Columns.Add("CONTRIBUCION", GetType(Decimal))
            cdt.Columns.Add("PROVISION_SAC", GetType(Decimal))

            For Each drt As DataRow In dt.Rows
                Dim dr As DataRow
                dr = cdt.NewRow

                dr("codigo") = drt("codigo")
                dr("descripcion") = drt("descripcion")

                ' When the quantity is not meant to be printed, the percentage is shown in the
                ' quantity column instead. The unit price stays null unless print_precio is set.
                If CBool(drt("print_cantidad")) = True Then
                    dr("cantidad") = drt("cantidad")
                Else
                    dr("cantidad") = drt("porcentaje")
                End If

                If CBool(drt("print_precio")) = True Then
                    dr("unitario") = drt("precio")
                End If

                ' Sort key puts items in type order, then code. Type 2, code 45 gives 10000045.
                ' Types 3 to 7 replace it below with a fixed base per type. A code of 10000000 or
                ' more would run into the next group's range.
                dr("orden") = 10000000 * (CInt(drt("tipo")) - 1) + CLng(drt("codigo"))

                ' Each type fills one amount column and one running sum. Types 4 and 5 share the
                ' no_remunerativo column but keep separate sums, which are added together for the
                ' non-remunerative box.
                Select Case CUShort(drt("tipo"))
                    Case 1 'REMUNERATIVO CON APORTES
                        dr("remunerativo") = drt("monto")
                        Remunerativo_CON_APORTES_positivo += CDec(drt("monto"))
                    Case 2 'REMUNERATIVO CON APORTES en negativo
                        ' The grid shows this item as negated monto. The total adds monto
                        ' too, and the sum is subtracted from the taxed total at the end.
                        dr("remunerativo") = -CDec(drt("monto"))
                        Remunerativo_CON_APORTES_negativo += CDec(drt("monto"))
                    Case 3 'SAC
                        dr("orden") = 20000000 + CLng(drt("codigo"))
                        dr("sac") = drt("monto")
                        Remunerativo_SAC += CDec(drt("monto"))
                    Case 4 'NO REMUNERATIVO CON APORTES
                        dr("orden") = 30000000 + CLng(drt("codigo"))
                        dr("no_remunerativo") = drt("monto")
                        Remunerativo_SIN_APORTES += CDec(drt("monto"))
                    Case 5 'NO REMUNERATIVO SIN APORTES
                        dr("orden") = 40000000 + CLng(drt("codigo"))
                        dr("no_remunerativo") = drt("monto")
                        Remunerativo_SIN_APORTES_PATRONALES += CDec(drt("monto"))
                    Case 6 'ASIGNACION FAMILIAR
                        dr("orden") = 50000000 + CLng(drt("codigo"))
                        dr("asignacion_familiar") = drt("monto")
                        Remunerativo_ASIGNACION_FAMILIAR += CDec(drt("monto"))
                    Case 7 'RETENCION
                        dr("orden") = 60000000 + CLng(drt("codigo"))
                        dr("retencion") = drt("monto")
                        Total_retencion += CDec(drt("monto"))
                End Select

                cdt.Rows.Add(dr)
            Next

            Dim bs As New BindingSource
            bs.DataSource = cdt

            dg2.AutoGenerateColumns = False
            dg2.DataSource = bs

            ' Sorting the BindingSource orders dg2 by ORDEN without reordering the rows of cdt
            ' itself.
            bs.Sort = "ORDEN"

            ' Format gives two decimals and group separators per the current culture, so 1234.5
            ' becomes 1,234.50 and 0 becomes 0.00.
            txtTotal_remunerativo.Text = Format(Remunerativo_CON_APORTES_positivo - Remunerativo_CON_APORTES_negativo, "#,###,##0.00")
            txtTotal_sac.Text = Format(Remunerativo_SAC, "#,###,##0.00")
            txtTotal_noremunerativo.Text = Format(Remunerativo_SIN_APORTES + Remunerativo_SIN_APORTES_PATRONALES, "#,###,##0.00")
            txtTotal_asignacionfamiliar.Text = Format(Remunerativo_ASIGNACION_FAMILIAR, "#,###,##0.00")
            txtTotal_retencion.Text = Format(Total_retencion, "#,###,##0.00")
            ' Net is the remunerative total minus its negatives, plus SAC, both non-remunerative
            ' sums and family allowance, minus retentions. For example, type 1 of 1000, type 2 of
            ' 100, type 4 of 200, type 6 of 50 and type 7 of 170 give 900 + 200 + 50 - 170 = 980.
            txtTotal_neto.Text = Format((Remunerativo_CON_APORTES_positivo - Remunerativo_CON_APORTES_negativo) + Remunerativo_SAC + Remunerativo_SIN_APORTES + Remunerativo_SIN_APORTES_PATRONALES + Remunerativo_ASIGNACION_FAMILIAR - Total_retencion, "#,###,##0.00")
        End If
    End Sub
End Class
