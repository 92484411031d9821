' Shows sales for a date range grouped by item code in one grid, with a second grid listing the
' invoice lines of the selected code. Load runs the grouped query, appends a TOTAL row and selects
' the first row. Moving the selection raises RowEnter, which reruns a per-code query into the
' second grid. Both queries read the public date fields and REGISTRO_CUIT, so the caller must set
' the dates before the form loads. Both queries keep only invoices with ANULADO = 0.
Imports GalteMex

Public Class frmListados_movimientos_ventas_por_concepto_pantalla

    ''' <summary>
    ''' Inclusive start of the period. Load reads it, so it must be assigned before the form is
    ''' shown.
    ''' </summary>
    Public PARAMETRO_FECHA_DESDE As DateTime
    Public PARAMETRO_FECHA_HASTA As DateTime

    ''' <summary>
    ''' Backs dg1: one row per item code plus the trailing TOTAL row added in Load.
    ''' </summary>
    Dim dtDATAGRID1 As New DataTable
    ''' <summary>
    ''' Backs dg2 and is reused on every row change. Its rows are cleared before each refill, so
    ''' lines of different codes don't pile up.
    ''' </summary>
    Dim dtDATAGRID2 As New DataTable

    Private Sub frmListadosMovimientosVentasFacturasItems_pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using sqlConnection As New SqlClient.SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)
            sqlConnection.Open()

            ' The LEFT JOIN keeps items whose code has no concept entry; they are grouped by the
            ' item's own code, with a NULL description.
            Dim SQL As String = _
                "SELECT " & _
                    "LI_VENTAS_FACTURAS_ITEMS.CODIGO, " & _
                    "LI_TABLA_CONCEPTOS.DESCRIPCION, " & _
                    "SUM(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO) AS SUM_NETO, " & _
                    "SUM(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA) AS SUM_IVA, " & _
                    "SUM(LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA) AS SUM_TOTAL " & _
                "FROM " & _
                    "LI_VENTAS_FACTURAS_ITEMS " & _
                    "INNER JOIN LI_VENTAS_FACTURAS ON LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO " & _
                    "LEFT JOIN LI_TABLA_CONCEPTOS ON LI_TABLA_CONCEPTOS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_TABLA_CONCEPTOS.CODIGO = LI_VENTAS_FACTURAS_ITEMS.CODIGO " & _
                "WHERE " & _
                    "LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                    "AND LI_VENTAS_FACTURAS.ANULADO = 0 " & _
                    "AND FECHA >= @FECHA_DESDE " & _
                    "AND FECHA <= @FECHA_HASTA " & _
                "GROUP BY " & _
                    "LI_VENTAS_FACTURAS_ITEMS.CODIGO, " & _
                    "LI_TABLA_CONCEPTOS.DESCRIPCION " & _
                "ORDER BY " & _
                    "LI_VENTAS_FACTURAS_ITEMS.CODIGO " & _
                ""

            Using sqlDataAdapter As New SqlClient.SqlDataAdapter(SQL, sqlConnection)
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' The dates go as yyyyMMdd strings, which drops any time of day. Both bounds are
                ' inclusive.
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(PARAMETRO_FECHA_DESDE, "yyyyMMdd"))
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(PARAMETRO_FECHA_HASTA, "yyyyMMdd"))
                sqlDataAdapter.Fill(dtDATAGRID1)
                dg1.AutoGenerateColumns = False
                dg1.DataSource = dtDATAGRID1

            End Using
        End Using

        'GENERANDO FILA DE TOTALES
        Dim SUMA_NETO As Decimal = 0
        Dim SUMA_IVA As Decimal = 0
        Dim SUMA_TOTAL As Decimal = 0
        ' NULL sums are skipped, so Convert.ToDecimal never receives DBNull. A NULL sum can arise
        ' when every amount in a group is NULL.
        For Each dtROW As DataRow In dtDATAGRID1.Rows
            If dtROW("sum_neto") IsNot DBNull.Value Then
                SUMA_NETO += Convert.ToDecimal(dtROW("sum_neto"))
            End If
            If dtROW("sum_iva") IsNot DBNull.Value Then
                SUMA_IVA += Convert.ToDecimal(dtROW("sum_iva"))
            End If
            If dtROW("sum_total") IsNot DBNull.Value Then
                SUMA_TOTAL += Convert.ToDecimal(dtROW("sum_total"))
            End If
        Next
        ' The totals row is added after the loop, so it is not counted in its own sums. With
        ' groups whose neto is 100.00 and 250.50, SUMA_NETO is 350.50 and shows as "350.50". A
        ' total of 1234567.8 would show as "1,234,567.80".
        Dim DR As DataRow = dtDATAGRID1.NewRow
        DR.Item("codigo") = ""
        DR.Item("descripcion") = "TOTAL"
        DR.Item("sum_neto") = Format(SUMA_NETO, "###,###,##0.00")
        DR.Item("sum_iva") = Format(SUMA_IVA, "###,###,##0.00")
        DR.Item("sum_total") = Format(SUMA_TOTAL, "###,###,##0.00")
        dtDATAGRID1.Rows.Add(DR)

        'ANULANDO ORDENAMIENTO POR GRILLA
        For Each dgc As DataGridViewColumn In dg1.Columns
            ' Sorting is disabled so the TOTAL row stays at the bottom, where the coloring below
            ' and the RowEnter checks expect it.
            dgc.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Colors the row just appended, taken to be the last grid row.
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        ' Selecting the first cell raises RowEnter for row 0, so dg2 starts with the first code's
        ' lines. With no data rows, the only row is TOTAL and RowEnter returns at once.
        dg1.CurrentCell = dg1.Rows(0).Cells(0)

    End Sub

    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        ' When the grouped query found nothing, only the TOTAL row exists, so there is no code to
        ' look up.
        If dg1.Rows.Count <= 1 Then
            Exit Sub
        End If

        ' Entering the TOTAL row leaves dg2 showing the lines of the previously selected code.
        If e.RowIndex >= dg1.Rows.Count - 1 Then
            Exit Sub
        End If

        ' There is no Open here because Fill opens the closed connection itself and closes it
        ' again afterwards.
        Using sqlConnection As New SqlClient.SqlConnection(GalteMex.CADENA_CONEXION_SQLSERVER)

            Dim SQL As String = _
                "SELECT " & _
                    "LI_VENTAS_FACTURAS_ITEMS.CODIGO, " & _
                    "LI_VENTAS_FACTURAS_ITEMS.DESCRIPCION AS DESCRIPCION_ITEM, " & _
                    "LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO AS IMPORTE_NETO, " & _
                    "LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA, " & _
                    "LI_VENTAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_VENTAS_FACTURAS_ITEMS.IMPORTE_IVA AS IMPORTE_TOTAL, " & _
                    "LI_VENTAS_FACTURAS.FECHA, " & _
                    "LI_VENTAS_FACTURAS.LETRA, " & _
                    "LI_VENTAS_FACTURAS.NUMERO1, " & _
                    "LI_VENTAS_FACTURAS.NUMERO2, " & _
                    "LI_VENTAS_FACTURAS.NOMBRE, " & _
                    "LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_CORTA_TIPO_COMPROBANTE, " & _
                    "LI_VENTAS_FACTURAS.DESCRIPCION " & _
                "FROM " & _
                    "LI_VENTAS_FACTURAS_ITEMS " & _
                    "INNER JOIN LI_VENTAS_FACTURAS ON LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_VENTAS_FACTURAS.REGISTRO = LI_VENTAS_FACTURAS_ITEMS.REGISTRO " & _
                    "LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_VENTAS_FACTURAS.TIPO_COMPROBANTE " & _
                "WHERE " & _
                    "LI_VENTAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                    "AND LI_VENTAS_FACTURAS_ITEMS.CODIGO = @CODIGO " & _
                    "AND ANULADO = 0 " & _
                    "AND LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE " & _
                    "AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA " & _
                "ORDER BY " & _
                    "LI_VENTAS_FACTURAS.FECHA, " & _
                    "LI_VENTAS_FACTURAS.NUMERO1, " & _
                    "LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, " & _
                    "LI_VENTAS_FACTURAS.NUMERO2 " & _
                ""

            Using sqlDataAdapter As New SqlClient.SqlDataAdapter(SQL, sqlConnection)
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' Takes the code from the entered row and matches items on code only, not
                ' description, in line with the grouping in Load.
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", dg1.Rows(e.RowIndex).Cells("dgc1Codigo").Value.ToString)
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(PARAMETRO_FECHA_DESDE, "yyyyMMdd"))
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(PARAMETRO_FECHA_HASTA, "yyyyMMdd"))
                ' Only the rows are cleared. The columns from the first fill stay, and the grid's
                ' bound columns keep mapping to them.
                dtDATAGRID2.Rows.Clear()
                sqlDataAdapter.Fill(dtDATAGRID2)
                dg2.AutoGenerateColumns = False
                dg2.DataSource = dtDATAGRID2

                ' Counts only the detail lines of the current code, not the grouped rows of dg1.
                RegistrosToolStripStatusLabel2.Text = dtDATAGRID2.Rows.Count & " registros"

            End Using
        End Using

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
