' A results form that, when a row is picked in the list, sums one concept code per employee over a
' period range for the chosen situation code. It also shows grand totals of amount, quantity and
' monto, plus a row count. The caller must set desde, hasta and codigo before any selection, since
' the query reads them on every selection change.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmSJ_Listados_movimientos_periodos_listado_conceptos_pantalla_situacion
    ''' <summary>
    ''' Period bounds, passed through GetPeriodoYYYYMM before being compared with the query's
    ''' year/month text.
    ''' </summary>
    Public desde As String
    Public hasta As String
    ''' <summary>
    ''' Concept code matched against SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO.
    ''' </summary>
    Public codigo As Integer

    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        Me.txtTotal_importe.Text = ""
        Me.txtTotal_cantidad.Text = ""
        Me.txtTotal_monto.Text = ""
        RegistrosToolStripStatusLabel.Text = "Registros: "

        ' Totals, status text and grid source are cleared first, so deselecting leaves an empty
        ' view instead of the previous results.
        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing

        ' SelectedIndexChanged also fires when the old item is deselected, so an empty selection
        ' just keeps the cleared state.
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim li As ListViewItem = lv.SelectedItems(0)

        ' The period is rebuilt as text with a zero-padded month, so month 4 becomes '04'. Without
        ' the padding, '/4' would sort after '/10' and the string comparisons against @desde and
        ' @hasta would go wrong.
        Dim SQL As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, " &
                                        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, " &
                                        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " &
                                        "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " &
                                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                                        "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @registro_cuit " &
                                        "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @desde " &
                                        "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @hasta " &
                                        "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @codigo_situacion " &
                                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @codigo " &
                                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL " &
                                        "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"

        Dim dt As New DataTable
        Using dp As New SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            dp.SelectCommand.Parameters.AddWithValue("@registro_cuit", CStr(REGISTRO_CUIT))
            dp.SelectCommand.Parameters.AddWithValue("@desde", GetPeriodoYYYYMM(desde))
            dp.SelectCommand.Parameters.AddWithValue("@hasta", GetPeriodoYYYYMM(hasta))
            ' The second column of the selected item holds the situation code sent to the query.
            dp.SelectCommand.Parameters.AddWithValue("@codigo_situacion", li.SubItems(1).Text)
            dp.SelectCommand.Parameters.AddWithValue("@codigo", codigo)
            dp.Fill(dt)
        End Using

        Me.Cursor = Cursors.Default

        ' Variables para almacenar los totales
        Dim totalImporte As Decimal = 0
        Dim totalMonto As Decimal = 0
        Dim totalCantidad As Decimal = 0

        ' Each row is already one employee's SUM, so adding the rows gives the overall totals.
        For Each dr As DataRow In dt.Rows
            totalImporte += CDec(dr("suma_importe"))
            totalCantidad += CDec(dr("suma_cantidad"))
            totalMonto += CDec(dr("suma_monto"))
        Next

        ' Mostrar los totales al final
        txtTotal_importe.Text = Format(totalImporte, "#,###,#0.00")
        ' The pattern groups thousands and keeps two decimals, so 1234.5 shows as 1,234.50.
        txtTotal_cantidad.Text = Format(totalCantidad, "#,###,#0.00")
        txtTotal_monto.Text = Format(totalMonto, "#,###,#0.00")
        ' Agregar cantidad de registros al status bar
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString()
    End Sub

    ''' <summary>
    ''' Closes only this form.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
