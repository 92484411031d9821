' Lists, for one concept code in a given year and month, each receipt line of the liquidation
' picked in the list view, with employee detail in the grid and column totals below. The caller
' sets the public parameters before a row is picked. Each selection change clears the old results,
' queries SQL Server with those parameters plus the row's values, binds the grid and sums the
' totals.
Imports GalteMex

Public Class frmListados_movimientos_mensual_listado_conceptos_pantalla_planilla

    ''' <summary>
    ''' Year and month go straight into the ANIO and MES filters, so both must be set before any
    ''' selection.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16

    ''' <summary>
    ''' Concept code matched against the concepts table's CODIGO.
    ''' </summary>
    Public PARAMETRO_CODIGO As Int32

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged

        ' Clearing first means an empty selection, which can occur while the selection moves
        ' between rows, leaves blank totals and an unbound grid instead of the previous row's
        ' figures.
        txtTotal_importe.Text = ""
        txtTotal_cantidad.Text = ""
        txtTotal_monto.Text = ""
        RegistrosToolStripStatusLabel.Text = "REGISTROS: "

        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing

        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim item As ListViewItem

        item = lv.SelectedItems(0)

        Dim CONSULTA As String
        ' Joining on all five key fields gives each concept line its employee's name, CUIL and
        ' category. Results are sorted by name.
        CONSULTA = "SELECT " & _
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE, SJ_LIQUIDACIONES_RECIBOS.CUIL, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " & _
            "FROM " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
            "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
            "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
            "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
            "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
            "WHERE " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND " & _
            "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION AND " & _
            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND " & _
            "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = @CODIGO_PARTICION AND " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " & _
            "ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

        Dim DT As New DataTable
        Dim HAY_ERROR_LECTURA As Boolean = False
        Me.Cursor = Cursors.WaitCursor
        Using da As New SqlClient.SqlDataAdapter(CONSULTA, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            ' Subitem 1 holds the liquidation, 2 the area code and 4 the partition code, each sent
            ' as its displayed text.
            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", item.SubItems(1).Text)
            da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", item.SubItems(2).Text)
            da.SelectCommand.Parameters.AddWithValue("@CODIGO_PARTICION", item.SubItems(4).Text)
            da.SelectCommand.Parameters.AddWithValue("@CODIGO", PARAMETRO_CODIGO)
            da.Fill(DT)
        End Using
        Me.Cursor = Cursors.Default

        If Not HAY_ERROR_LECTURA Then

            dg.DataSource = DT

            Dim total_monto As Decimal = 0
            Dim total_importe As Decimal = 0
            Dim total_cantidad As Decimal = 0

            ' total_monto collects importe and total_importe collects monto, and each is written
            ' to the box named for the column it summed.
            For Each row As DataRow In DT.Rows
                total_monto += CDec(row.Item("importe"))
                total_cantidad += CDec(row.Item("cantidad"))
                total_importe += CDec(row.Item("monto"))
            Next

            ' The pattern groups thousands and keeps two decimals, so 1234.5 shows as 1,234.50
            ' under comma grouping and dot decimals.
            txtTotal_importe.Text = Format(total_monto, "#,###,#0.00")
            txtTotal_cantidad.Text = Format(total_cantidad, "#,###,#0.00")
            txtTotal_monto.Text = Format(total_importe, "#,###,#0.00")

            RegistrosToolStripStatusLabel.Text = "REGISTROS: " & DT.Rows.Count.ToString

        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
