' Shows the payroll receipts of one area for a fixed year, month and liquidation, and the concept
' lines of the employee picked among them. Choosing an item in lv queries the receipts for the
' area code in that item's second column and fills dg1. Moving the current cell of dg1 re-queries
' that employee's concept lines, rebuilds them into a typed table for dg2, and fills the totals
' boxes. PARAMETRO_ANIO, PARAMETRO_MES and PARAMETRO_LIQUIDACION are read by both queries,
' together with the shared REGISTRO_CUIT, so they should be set before the list is used. Each
' handler opens and disposes its own connection.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_libro_sueldos_pantalla_area

    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Public PARAMETRO_LIQUIDACION As Short

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        ' Both grid and counter are cleared first, so a deselection or a failed read leaves an
        ' empty grid and a bare "REGISTROS: " label.
        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing
        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        ' SelectedIndexChanged also fires when the previous item is deselected; with nothing
        ' selected the grid simply stays empty.
        If lv.SelectedItems.Count <> 0 Then

            Dim I As ListViewItem
            I = lv.SelectedItems(0)

            Dim cadenaSQL As String

            ' Receipts are joined to their liquidation header on the four-part key (CUIT, year,
            ' month, liquidation), and only receipts with at least one concept of TIPO up to 7 are
            ' kept. The alias separates the header's description from the other columns brought in
            ' by SELECT *. Rows come sorted by employee name.
            cadenaSQL = "SELECT *, SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

            Dim DATOS As New DataTable
            Dim ERROR_LECTURA As Boolean = False

            Me.Cursor = Cursors.WaitCursor

            Try
                Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CONEXION.Open()
                    Using ADAPTADOR As New SqlDataAdapter(cadenaSQL, CONEXION)
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' CInt widens the Short fields, so these parameters are sent as int
                        ' values.
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(PARAMETRO_LIQUIDACION))
                        ' The area code is taken as text from the selected item's second column.
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", I.SubItems(1).Text)
                        ADAPTADOR.Fill(DATOS)
                    End Using
                End Using
            Catch EX As Exception
                MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The error is shown and the flag stops the empty table from being bound, so the
                ' cleared grid and label remain.
                ERROR_LECTURA = True
            End Try

            ' Reached after success or a handled error alike, since the Catch does not rethrow.
            Me.Cursor = Cursors.Default

            If ERROR_LECTURA = False Then
                dg1.DataSource = DATOS
                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & DATOS.Rows.Count.ToString
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on every current-cell move, even within the same row, so the lines and totals are
    ''' re-read each time.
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

        ' With no current row, for example after dg1 was cleared, the totals keep the blank text
        ' set above.
        If Not IsNothing(dg1.CurrentRow) Then

            Dim cadenaSQL As String

            ' Uses the same TIPO up to 7 filter as the EXISTS test in the receipts query, so the
            ' lines shown match the receipts listed.
            cadenaSQL = "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND TIPO <= 7"

            Dim DATOS As New DataTable
            Dim ERROR_LECTURA As Boolean = False

            Me.Cursor = Cursors.WaitCursor

            Try
                Using CONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    CONEXION.Open()
                    Using ADAPTADOR As New SqlDataAdapter(cadenaSQL, CONEXION)
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The employee key is the dgcLegajo cell of the current row, passed as
                        ' text.
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.CurrentRow.Cells("dgcLegajo").Value.ToString)
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
                        ADAPTADOR.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(PARAMETRO_LIQUIDACION))
                        ADAPTADOR.Fill(DATOS)
                    End Using
                End Using
            Catch EX As Exception
                MessageBox.Show(EX.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ERROR_LECTURA = True
            End Try

            Me.Cursor = Cursors.Default

            If ERROR_LECTURA = False Then

                Dim TOTAL_REMUNERATIVO As Decimal = 0
                Dim TOTAL_REMUNERATIVO_DESCUENTOS As Decimal = 0
                Dim TOTAL_SAC As Decimal = 0
                Dim TOTAL_NO_REMUNERATIVO_AP As Decimal = 0
                Dim TOTAL_NO_REMUNERATIVO_SIN_AP As Decimal = 0
                Dim TOTAL_ASIGNACION_FAMILIAR As Decimal = 0
                Dim TOTAL_RETENCION As Decimal = 0

                Dim TABLA As New DataSetSJ_Listados_movimientos_libro_sueldos.DATA_GRID_CONCEPTOSDataTable

                For Each FILA As DataRow In DATOS.Rows
                    Dim FILA_NUEVA As DataSetSJ_Listados_movimientos_libro_sueldos.DATA_GRID_CONCEPTOSRow
                    FILA_NUEVA = TABLA.NewDATA_GRID_CONCEPTOSRow
                    FILA_NUEVA.CODIGO = CType(FILA.Item("codigo"), Integer)
                    FILA_NUEVA.DESCRIPCION = FILA.Item("descripcion").ToString
                    ' The quantity column shows the amount when print_cantidad is set, and the
                    ' percentage otherwise.
                    If CType(FILA.Item("print_cantidad"), Boolean) = True Then
                        FILA_NUEVA.CANTIDAD = CType(FILA.Item("cantidad"), Decimal)
                    Else
                        FILA_NUEVA.CANTIDAD = CType(FILA.Item("porcentaje"), Decimal)
                    End If
                    ' Price is filled only when print_precio is set; otherwise it stays unset in
                    ' the new row.
                    If CType(FILA.Item("print_precio"), Boolean) = True Then
                        FILA_NUEVA.PRECIO = CType(FILA.Item("precio"), Decimal)
                    End If
                    ' The default sort key is TIPO times 10,000,000 plus the code, so TIPO 1 code
                    ' 25 gives 10,000,025 and TIPO 2 code 3 gives 20,000,003. Cases 3 to 7 replace
                    ' it with their own base: 3 gives 20,000,000 plus code, sharing TIPO 2's band,
                    ' and 4 to 7 give 30, 40, 50 and 60 million.
                    FILA_NUEVA.ORDEN = 10000000 * CType(FILA.Item("tipo"), Integer) + CType(FILA.Item("codigo"), Long)
                    ' A TIPO matching no case, such as 0, still adds a row, but with no amount in
                    ' any column and nothing added to the totals.
                    Select Case CType(FILA.Item("tipo"), UInt16)
                        Case 1
                            FILA_NUEVA.REMUNERATIVO = CType(FILA.Item("monto"), Decimal)
                            TOTAL_REMUNERATIVO = TOTAL_REMUNERATIVO + CType(FILA.Item("monto"), Decimal)
                        Case 2
                            ' Deductions appear negated in the remunerative column but are
                            ' accumulated as positive values, to be subtracted in the totals.
                            FILA_NUEVA.REMUNERATIVO = -CType(FILA.Item("monto"), Decimal)
                            TOTAL_REMUNERATIVO_DESCUENTOS = TOTAL_REMUNERATIVO_DESCUENTOS + CType(FILA.Item("monto"), Decimal)
                        Case 3
                            FILA_NUEVA.ORDEN = 20000000 + CType(FILA.Item("codigo"), Long)
                            FILA_NUEVA.SAC = CType(FILA.Item("monto"), Decimal)
                            TOTAL_SAC = TOTAL_SAC + CType(FILA.Item("monto"), Decimal)
                        Case 4
                            FILA_NUEVA.ORDEN = 30000000 + CType(FILA.Item("codigo"), Long)
                            FILA_NUEVA.NO_REMUNERATIVO = CType(FILA.Item("monto"), Decimal)
                            TOTAL_NO_REMUNERATIVO_AP = TOTAL_NO_REMUNERATIVO_AP + CType(FILA.Item("monto"), Decimal)
                        Case 5
                            FILA_NUEVA.ORDEN = 40000000 + CType(FILA.Item("codigo"), Long)
                            ' TIPO 4 and 5 share the non-remunerative column and are summed
                            ' together for its total box, but are kept in separate accumulators.
                            FILA_NUEVA.NO_REMUNERATIVO = CType(FILA.Item("monto"), Decimal)
                            TOTAL_NO_REMUNERATIVO_SIN_AP = TOTAL_NO_REMUNERATIVO_SIN_AP + CType(FILA.Item("monto"), Decimal)
                        Case 6
                            FILA_NUEVA.ORDEN = 50000000 + CType(FILA.Item("codigo"), Long)
                            FILA_NUEVA.ASIGNACION_FAMILIAR = CType(FILA.Item("monto"), Decimal)
                            TOTAL_ASIGNACION_FAMILIAR = TOTAL_ASIGNACION_FAMILIAR + CType(FILA.Item("monto"), Decimal)
                        Case 7
                            FILA_NUEVA.ORDEN = 60000000 + CType(FILA.Item("codigo"), Long)
                            FILA_NUEVA.RETENCION = CType(FILA.Item("monto"), Decimal)
                            TOTAL_RETENCION = TOTAL_RETENCION + CType(FILA.Item("monto"), Decimal)
                    End Select
                    TABLA.Rows.Add(FILA_NUEVA)
                Next

                Dim BINDING As New BindingSource
                BINDING.DataSource = TABLA

                dg2.AutoGenerateColumns = False
                dg2.DataSource = BINDING

                ' The binding sorts ascending on the composite ORDEN key, grouping lines by kind
                ' and then by code.
                BINDING.Sort = "ORDEN"

                ' The box shows the net remunerative amount: 100,000 earned less 5,000 deducted
                ' displays as 95,000.00. Every box uses grouping and two decimals, so a zero total
                ' shows 0.00.
                txtTotal_remunerativo.Text = Format(TOTAL_REMUNERATIVO - TOTAL_REMUNERATIVO_DESCUENTOS, "#,###,##0.00")
                txtTotal_sac.Text = Format(TOTAL_SAC, "#,###,##0.00")
                txtTotal_noremunerativo.Text = Format(TOTAL_NO_REMUNERATIVO_AP + TOTAL_NO_REMUNERATIVO_SIN_AP, "#,###,##0.00")
                txtTotal_asignacionfamiliar.Text = Format(TOTAL_ASIGNACION_FAMILIAR, "#,###,##0.00")
                txtTotal_retencion.Text = Format(TOTAL_RETENCION, "#,###,##0.00")
                ' Net pay equals remunerative less deductions, plus SAC, both non-remunerative
                ' kinds and family allowance, less retentions. For example, 95,000 + 0 + 10,000 +
                ' 2,000 − 17,000 gives 90,000.00.
                txtTotal_neto.Text = Format(TOTAL_REMUNERATIVO - TOTAL_REMUNERATIVO_DESCUENTOS + TOTAL_SAC + TOTAL_NO_REMUNERATIVO_AP + TOTAL_NO_REMUNERATIVO_SIN_AP + TOTAL_ASIGNACION_FAMILIAR - TOTAL_RETENCION, "#,###,##0.00")
            End If
        End If
    End Sub
End Class
