' Shows the payroll receipts of one category for a chosen liquidation period, plus the concept
' lines and totals of the selected receipt. Picking a category in lv fills dg1 with its receipts.
' Moving the current cell in dg1 then fills dg2 with that employee's concept lines and the total
' boxes. Both queries build the year, month and liquidation into the SQL text, so the caller must
' set the three PARAMETRO fields before any category is selected.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_libro_sueldos_pantalla_categoria

    ''' <summary>
    ''' The caller sets these to pick the period; both handlers concatenate them into the SQL as
    ''' plain numbers.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Public PARAMETRO_LIQUIDACION As Short

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' dg1 is cleared before anything else, so no selection or a failed query leaves no stale
        ' receipts.
        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing

        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        If lv.SelectedItems.Count = 0 Then Exit Sub
        Dim itmx As ListViewItem = lv.SelectedItems(0)

        ' Joins each receipt to its liquidation header on the four key columns. It keeps only
        ' receipts that have at least one concept with TIPO up to 7, and sorts them by NOMBRE.
        Dim sql As String = "SELECT *, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION" &
                            " FROM SJ_LIQUIDACIONES_RECIBOS" &
                            " INNER JOIN SJ_LIQUIDACIONES ON" &
                            " SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND" &
                            " SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND" &
                            " SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND" &
                            " SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" &
                            " WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT" &
                            " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & PARAMETRO_ANIO &
                            " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & PARAMETRO_MES &
                            " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION &
                            " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CODIGO_CATEGORIA" &
                            " AND EXISTS (SELECT *" &
                            " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE" &
                            " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND" &
                            " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND" &
                            " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND" &
                            " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND" &
                            " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND" &
                            " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7)" &
                            " ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

        Dim dt As New DataTable
        Dim hay_error As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlDataAdapter(sql, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' The category code comes from the second column of the selected list item.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", itmx.SubItems(1).Text)
                    da.Fill(dt)
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            hay_error = True
        End Try
        Me.Cursor = Cursors.Default

        ' After an error the grid stays empty and the label shows only the prefix.
        If hay_error = True Then Exit Sub

        dg1.DataSource = dt

        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString

    End Sub

    ''' <summary>
    ''' Rebuilds the concept grid and totals for the employee in dg1's current row.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(sender As Object, e As EventArgs) Handles dg1.CurrentCellChanged

        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing

        ' The totals are blanked first so they stay empty when there is no current row or the
        ' query fails.
        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        If IsNothing(dg1.CurrentRow) = True Then Exit Sub

        Dim sql As String = "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" &
                            " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                            " AND LEGAJO = @LEGAJO" &
                            " AND ANIO = " & PARAMETRO_ANIO &
                            " AND MES = " & PARAMETRO_MES &
                            " AND LIQUIDACION = " & PARAMETRO_LIQUIDACION &
                            " AND TIPO <= 7"
        ' The legajo of the current receipt selects which employee's concepts are loaded.
        Dim legajo As String = dg1.CurrentRow.Cells("dgcLegajo").Value.ToString

        Dim dt As New DataTable
        Dim hay_error As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlDataAdapter(sql, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", legajo)
                    da.Fill(dt)
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            hay_error = True
        End Try
        Me.Cursor = Cursors.Default

        If hay_error = True Then Exit Sub

        ' t1 to t7 accumulate the amount of each TIPO 1 to 7 respectively.
        Dim t1 As Decimal = 0
        Dim t2 As Decimal = 0
        Dim t3 As Decimal = 0
        Dim t4 As Decimal = 0
        Dim t5 As Decimal = 0
        Dim t6 As Decimal = 0
        Dim t7 As Decimal = 0

        Dim tabla As New DataSetSJ_Listados_movimientos_libro_sueldos.DATA_GRID_CONCEPTOSDataTable
        For Each row_x As DataRow In dt.Rows
            Dim fila As DataSetSJ_Listados_movimientos_libro_sueldos.DATA_GRID_CONCEPTOSRow = tabla.NewDATA_GRID_CONCEPTOSRow

            fila.CODIGO = CInt(row_x!codigo)
            fila.DESCRIPCION = row_x!descripcion.ToString

            ' The CANTIDAD column shows either the quantity or the percentage, depending on the
            ' row's print_cantidad flag.
            If CBool(row_x!print_cantidad) = True Then
                fila.CANTIDAD = CDec(row_x!cantidad)
            Else
                fila.CANTIDAD = CDec(row_x!porcentaje)
            End If

            ' PRECIO is left unset when print_precio is false.
            If CBool(row_x!print_precio) = True Then
                fila.PRECIO = CDec(row_x!precio)
            End If

            ' Builds the sort key as a band per type plus the concept code. For example, tipo 1
            ' with code 15 gives 10000015. Types 3 to 7 override this below with bands 20, 30, 40,
            ' 50 and 60 million. Type 3 therefore shares the 20-million band with type 2, and
            ' their rows interleave by code. A TIPO of 0 or less matches no case and gets no
            ' amount column.
            fila.ORDEN = CInt(row_x!tipo) * 10000000 + CLng(row_x!codigo)
            Select Case CUShort(row_x!tipo)
                Case 1
                    fila.REMUNERATIVO = CDec((row_x!monto))
                    t1 += CDec((row_x!monto))
                Case 2
                    ' Type 2 amounts are shown negated and later subtracted from the remunerative
                    ' total.
                    fila.REMUNERATIVO = -CDec((row_x!monto))
                    t2 += CDec((row_x!monto))
                Case 3
                    fila.ORDEN = 20000000 + CLng(row_x!codigo)
                    fila.SAC = CDec((row_x!monto))
                    t3 += CDec((row_x!monto))
                Case 4
                    fila.ORDEN = 30000000 + CLng(row_x!codigo)
                    fila.NO_REMUNERATIVO = CDec((row_x!monto))
                    t4 += CDec((row_x!monto))
                Case 5
                    fila.ORDEN = 40000000 + CLng(row_x!codigo)
                    fila.NO_REMUNERATIVO = CDec((row_x!monto))
                    t5 += CDec((row_x!monto))
                Case 6
                    fila.ORDEN = 50000000 + CLng(row_x!codigo)
                    fila.ASIGNACION_FAMILIAR = CDec((row_x!monto))
                    t6 += CDec((row_x!monto))
                Case 7
                    fila.ORDEN = 60000000 + CLng(row_x!codigo)
                    fila.RETENCION = CDec((row_x!monto))
                    t7 += CDec((row_x!monto))
            End Select

            tabla.Rows.Add(fila)
        Next


        ' Sorting through the BindingSource orders dg2 by ORDEN, whatever order the query
        ' returned.
        Dim bsx As New BindingSource
        bsx.DataSource = tabla

        dg2.AutoGenerateColumns = False
        dg2.DataSource = bsx
        bsx.Sort = "ORDEN"

        ' Format groups thousands and always shows two decimals. For example, 1234.5 is displayed
        ' as 1,234.50 under the current culture's separators.
        txtTotal_remunerativo.Text = Format(t1 - t2, "#,###,##0.00")
        txtTotal_sac.Text = Format(t3, "#,###,##0.00")
        txtTotal_noremunerativo.Text = Format(t4 + t5, "#,###,##0.00")
        txtTotal_asignacionfamiliar.Text = Format(t6, "#,###,##0.00")
        txtTotal_retencion.Text = Format(t7, "#,###,##0.00")
        ' The net is the remunerative total (t1 - t2) plus SAC, both non-remunerative types and
        ' family allowance, minus retentions. For example, t1=1000, t2=100, t3=50, t4=20, t5=30,
        ' t6=10 and t7=200 give 810.00.
        txtTotal_neto.Text = Format(t1 - t2 + t3 + t4 + t5 + t6 - t7, "#,###,##0.00")

    End Sub

End Class
