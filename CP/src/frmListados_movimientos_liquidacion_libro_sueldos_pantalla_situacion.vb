' Shows the pay receipts of one payroll run, set by the caller in the three public fields,
' filtered by the status picked in lv, and then the concept lines and totals of the receipt
' selected in dg1. Control flows one way: a pick in lv fills dg1, and moving the current cell in
' dg1 fills dg2 and the total boxes. Both queries embed the three public fields, so they must be
' set before the form raises these events. Each handler opens its own connection and shows any
' database error in a message box. On an error the grid stays empty.
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_libro_sueldos_pantalla_situacion

    ''' <summary>
    ''' Year, month and run number of the payroll being viewed, concatenated into both queries
    ''' below.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Public PARAMETRO_LIQUIDACION As Int16

    Private Sub lv_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lv.SelectedIndexChanged
        'CARGO LOS RECIBOS DE LA SITUACION SELECCIONADA
        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing
        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        'BUSCANDO EL CODIGO SELECCIONADO
        If lv.SelectedItems.Count = 0 Then Exit Sub
        ' Only the first selected item is used, and its status code is read from its second column
        ' when the parameter is added.
        Dim lvi As ListViewItem = lv.SelectedItems(0)

        ' Joins each receipt to its run header on the four key columns and gives the header's
        ' description its own column name. The EXISTS clause keeps only receipts with at least one
        ' concept of type 7 or below, the same filter the detail query uses, so no listed receipt
        ' opens to an empty detail.
        Dim SQL As String = "SELECT *, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION " &
            "FROM SJ_LIQUIDACIONES_RECIBOS " &
            "INNER JOIN SJ_LIQUIDACIONES " &
            "ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
            "AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " &
            "AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
            "AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
            "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " " &
            "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & PARAMETRO_ANIO & " " &
            "AND SJ_LIQUIDACIONES_RECIBOS.MES = " & PARAMETRO_MES & " " &
            "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & " " &
            "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @CODIGO_SITUACION " &
            "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE " &
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " &
            "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " &
            "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

        Dim DT As New DataTable
        ' The flag lets the cursor be reset on both paths while binding the grid only after a
        ' successful fill.
        Dim ERROR_DE_BASE As Boolean = False
        Cursor = Cursors.WaitCursor
        Try
            Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                CN.Open()
                Using DA As New SqlClient.SqlDataAdapter(SQL, CN)
                    DA.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", lvi.SubItems(1).Text)
                    DA.Fill(DT)
                End Using
            End Using
        Catch EX As Exception
            MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ERROR_DE_BASE = True
        End Try
        Cursor = Cursors.Default
        ' After a failed fill the grid stays cleared and the counter shows "REGISTROS: " with no
        ' number.
        If Not ERROR_DE_BASE Then
            dg1.DataSource = DT
            RegistrosToolStripStatusLabel.Text = "REGISTROS: " & DT.Rows.Count.ToString
        End If

    End Sub

    Private Sub dg1_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dg1.CurrentCellChanged
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing
        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        ' CurrentRow is Nothing when dg1 has no rows, and the total boxes then stay blank.
        If Not IsNothing(dg1.CurrentRow) Then
            'CARGANDO DETALLE DE CONCEPTOS
            'CARGO EL GRILLADO DE CONCEPTOS DEL RECIBO
            Dim SQL As String = "SELECT * " & _
    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
    "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
    "AND LEGAJO = @LEGAJO " & _
    "AND ANIO = " & PARAMETRO_ANIO & " " & _
    "AND MES = " & PARAMETRO_MES & " " & _
    "AND LIQUIDACION = " & PARAMETRO_LIQUIDACION & " " & _
    "AND TIPO <= 7"
            ' The legajo from the current row is passed as a parameter, while the run keys are
            ' concatenated like the receipt query.
            Dim LEGAJO As String = dg1.CurrentRow.Cells("dgcLegajo").Value.ToString

            Dim DT As New DataTable
            Dim ERROR_DE_BASE As Boolean = False
            Cursor = Cursors.WaitCursor
            Try
                Using CN As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CN.Open()
                    Using DA As New SqlClient.SqlDataAdapter(SQL, CN)
                        DA.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                        DA.Fill(DT)
                    End Using
                End Using
            Catch EX As Exception
                MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ERROR_DE_BASE = True
            End Try
            Cursor = Cursors.Default
            If Not ERROR_DE_BASE Then
                Dim TOTAL_REMUNERATIVO As Decimal = 0
                Dim TOTAL_REMUNERATIVO_DESCUENTOS As Decimal = 0
                Dim TOTAL_SAC As Decimal = 0
                Dim TOTAL_NO_REMUNERATIVO As Decimal = 0
                Dim TOTAL_NO_REMUNERATIVO_DESCUENTOS As Decimal = 0
                Dim TOTAL_ASIGNACION_FAMILIAR As Decimal = 0
                Dim TOTAL_RETENCION As Decimal = 0

                ' Each fetched concept is copied into a row of the typed table that dg2 displays,
                ' with its amount placed in the column of its type.
                Dim REPORTE_DS As New DataSetSJ_Listados_movimientos_libro_sueldos.DATA_GRID_CONCEPTOSDataTable
                For Each DR As DataRow In DT.Rows
                    Dim DR_NUEVO As DataSetSJ_Listados_movimientos_libro_sueldos.DATA_GRID_CONCEPTOSRow = REPORTE_DS.NewDATA_GRID_CONCEPTOSRow
                    DR_NUEVO.CODIGO = CInt(DR("codigo"))
                    DR_NUEVO.DESCRIPCION = DR("descripcion").ToString
                    ' print_cantidad decides whether the quantity column shows the quantity or the
                    ' percentage. Precio is set only when print_precio is true and is otherwise
                    ' left unset.
                    If CBool(DR("print_cantidad")) Then
                        DR_NUEVO.CANTIDAD = CDec(DR("cantidad"))
                    Else
                        DR_NUEVO.CANTIDAD = CDec(DR("porcentaje"))
                    End If
                    If CBool(DR("print_precio")) Then DR_NUEVO.PRECIO = CDec(DR("precio"))
                    ' Sort key of 10,000,000 × tipo + codigo, so type 1 code 45 gives 10,000,045.
                    ' Cases 3 to 7 replace it with (tipo − 1) × 10,000,000 + codigo, so type 3
                    ' code 12 gives 20,000,012 and sorts among type 2 rows by code.
                    DR_NUEVO.ORDEN = 10000000 * CInt(DR("tipo")) + CLng(DR("codigo"))
                    ' The query keeps only types 1 to 7, so every fetched row matches one case.
                    Select Case CUShort(DR("tipo"))
                        Case 1
                            DR_NUEVO.REMUNERATIVO = CDec(DR("monto"))
                            TOTAL_REMUNERATIVO = TOTAL_REMUNERATIVO + CDec(DR("monto"))
                        Case 2
                            ' Type 2 shows as negative in the remunerative column but adds a
                            ' positive amount to its own total, which is subtracted when the
                            ' totals are shown.
                            DR_NUEVO.REMUNERATIVO = -CDec(DR("monto"))
                            TOTAL_REMUNERATIVO_DESCUENTOS = TOTAL_REMUNERATIVO_DESCUENTOS + CDec(DR("monto"))
                        Case 3
                            DR_NUEVO.ORDEN = 20000000L + CLng(DR("codigo"))
                            DR_NUEVO.SAC = CDec(DR("monto"))
                            TOTAL_SAC = TOTAL_SAC + CDec(DR("monto"))
                        Case 4
                            DR_NUEVO.ORDEN = 30000000L + CLng(DR("codigo"))
                            DR_NUEVO.NO_REMUNERATIVO = CDec(DR("monto"))
                            TOTAL_NO_REMUNERATIVO = TOTAL_NO_REMUNERATIVO + CDec(DR("monto"))
                        Case 5
                            DR_NUEVO.ORDEN = 40000000L + CLng(DR("codigo"))
                            ' Type 5 shares the non-remunerative column with type 4, and its total
                            ' is later added rather than subtracted, so the stored sign of monto
                            ' carries through.
                            DR_NUEVO.NO_REMUNERATIVO = CDec(DR("monto"))
                            TOTAL_NO_REMUNERATIVO_DESCUENTOS = TOTAL_NO_REMUNERATIVO_DESCUENTOS + CDec(DR("monto"))
                        Case 6
                            DR_NUEVO.ORDEN = 50000000L + CLng(DR("codigo"))
                            DR_NUEVO.ASIGNACION_FAMILIAR = CDec(DR("monto"))
                            TOTAL_ASIGNACION_FAMILIAR = TOTAL_ASIGNACION_FAMILIAR + CDec(DR("monto"))
                        Case 7
                            DR_NUEVO.ORDEN = 60000000L + CLng(DR("codigo"))
                            DR_NUEVO.RETENCION = CDec(DR("monto"))
                            TOTAL_RETENCION = TOTAL_RETENCION + CDec(DR("monto"))
                    End Select
                    REPORTE_DS.Rows.Add(DR_NUEVO)
                Next

                'CARGO EN EL DATA GRID
                Dim BS_AUXILIAR As New BindingSource
                BS_AUXILIAR.DataSource = REPORTE_DS
                dg2.AutoGenerateColumns = False
                dg2.DataSource = BS_AUXILIAR
                ' Sorting on ORDEN through the BindingSource orders the displayed rows by type
                ' band and then by code, whatever order the query returned.
                BS_AUXILIAR.Sort = "ORDEN"

                'CARGO TOTALES
                txtTotal_remunerativo.Text = Format(TOTAL_REMUNERATIVO - TOTAL_REMUNERATIVO_DESCUENTOS, "#,###,##0.00")
                txtTotal_sac.Text = Format(TOTAL_SAC, "#,###,##0.00")
                txtTotal_noremunerativo.Text = Format(TOTAL_NO_REMUNERATIVO + TOTAL_NO_REMUNERATIVO_DESCUENTOS, "#,###,##0.00")
                txtTotal_asignacionfamiliar.Text = Format(TOTAL_ASIGNACION_FAMILIAR, "#,###,##0.00")
                txtTotal_retencion.Text = Format(TOTAL_RETENCION, "#,###,##0.00")
                ' Net equals remunerative minus discounts, plus SAC, both non-remunerative totals
                ' and family allowance, minus retentions. For example, 100,000 − 5,000 + 0 + 2,000
                ' + 0 + 0 − 11,000 = 86,000.00.
                txtTotal_neto.Text = Format(TOTAL_REMUNERATIVO - TOTAL_REMUNERATIVO_DESCUENTOS + TOTAL_SAC + TOTAL_NO_REMUNERATIVO + TOTAL_NO_REMUNERATIVO_DESCUENTOS + TOTAL_ASIGNACION_FAMILIAR - TOTAL_RETENCION, "#,###,##0.00")
            End If
        End If
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As System.EventArgs) Handles cmdSalir.Click
        ' Closes the form, leaving the public parameter fields as the caller set them.
        Me.Close()
    End Sub
End Class
