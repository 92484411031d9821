' Lists, for one concept code, year and month, the receipt lines of each employee in the area
' picked in the list view lv, with totals. The caller sets the three PARAMETRO fields before an
' area is selected. Each selection change clears the totals and grid, queries SQL Server for
' concept rows joined to their receipts, binds the result to dg and sums the IMPORTE, CANTIDAD and
' MONTO columns into three text boxes.
Imports GalteMex

Public Class frmListados_movimientos_mensual_listado_conceptos_pantalla_area

    ''' <summary>
    ''' Every query filters on these three fields together with the shared REGISTRO_CUIT.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Public PARAMETRO_CODIGO As Integer
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

        ' Clearing first means a deselection or a failed query leaves no stale rows or totals
        ' behind.
        txtTotal_importe.Text = ""
        txtTotal_cantidad.Text = ""
        txtTotal_monto.Text = ""
        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        ' With AutoGenerateColumns off, the grid shows only the columns already defined on it.
        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing

        ' A change of selection can fire this event with nothing selected, and the method then
        ' stops with the grid empty.
        If lv.SelectedItems.Count = 0 Then Exit Sub

        Dim LIS As ListViewItem = lv.SelectedItems(0)

        Dim SENTENCIA_SQL As String

        ' The join matches on five key columns, so each concept row pairs with the receipt of the
        ' same employee, settlement, year and month.
        SENTENCIA_SQL = "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.CUIL, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

        Dim D As New DataTable
        Dim MyError As Boolean

        Me.Cursor = Cursors.WaitCursor

        'Grilla
        Try
        Using TA As New SqlClient.SqlDataAdapter(SENTENCIA_SQL, CADENA_CONEXION_SQLSERVER)
            TA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' CInt widens the Short fields so AddWithValue types these parameters as Integer.
            TA.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
            TA.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
            ' The second column of the list item holds the area code.
            TA.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", LIS.SubItems(1).Text)
            TA.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
            TA.Fill(D)
        End Using
        Catch ex As Exception
            ' The flag keeps the grid and totals blank after a failure, and the cursor is reset
            ' outside the Try either way.
            MyError = True
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default

        If MyError = False Then

            dg.DataSource = D

            Dim iTotal_importe As Decimal = 0
            Dim iTotal_monto As Decimal = 0
            Dim iTotal_cantidad As Decimal = 0

            ' For MONTO values 100.5 and 200, the loop gives 300.5, which is shown as "300.50".
            For Each DRGlobal As DataRow In D.Rows
                'sumo al total de la fila
                iTotal_importe = iTotal_importe + CDec(DRGlobal("importe"))
                'sumo al total de la fila
                iTotal_cantidad = iTotal_cantidad + CDec(DRGlobal("cantidad"))
                'sumo al total de la fila
                iTotal_monto = iTotal_monto + CDec(DRGlobal("monto"))
            Next

            txtTotal_importe.Text = Format(iTotal_importe, "#,###,#0.00")
            txtTotal_cantidad.Text = Format(iTotal_cantidad, "#,###,#0.00")
            txtTotal_monto.Text = Format(iTotal_monto, "#,###,#0.00")

            RegistrosToolStripStatusLabel.Text = "REGISTROS: " & D.Rows.Count.ToString

        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
