' Lists purchase-invoice item amounts for the current REGISTRO_CUIT within an accounting-date
' range, grouped by VAT fiscal-credit type, with a detail grid beneath. On load, one grouped query
' fills dt1 with net, VAT and total sums per type, a computed grand-total row is appended, and the
' result is bound to dg1. Entering a type row in dg1 runs a second query for that type's
' individual items into dt2, bound to dg2. Both date fields must be set before the form loads,
' since both queries read them.
Imports Melrilia.SJ.Codigo_Estatico_para_liquidacion.clsTABLAS_AFIP
Imports System.Data.SqlClient
Imports Melrilia.SJ.Codigo_Estatico_para_liquidacion.DataT
Imports GalteMex.Module1
Imports CP.clsModelo
Public Class frmLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_pantalla

    ''' <summary>
    ''' Both bounds are inclusive and are passed to the queries as yyyyMMdd text.
    ''' </summary>
    Public PARAMETRO_FECHA_CONTABLE_DESDE As DateTime
    Public PARAMETRO_FECHA_CONTABLE_HASTA As DateTime
    ''' <summary>
    ''' dt1 holds one row per credit type plus a final total row; dt2 holds the detail items of the
    ''' row last entered and is emptied on every row change.
    ''' </summary>
    Private dt1 As New DataTable
    Private dt2 As New DataTable

    Private Sub frmListadosMovimientosVentasFacturasItems_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Net is gravado plus exento plus no gravado, and total adds IVA. For example, an item
            ' with 100, 20, 0 and IVA 21 adds 120 to SUM_NETO and 141 to SUM_TOTAL. Through the
            ' LEFT JOIN, items whose type has no match in the types table are grouped under a null
            ' TIPO and DESCRIPCION.
            Dim consulta_sql As String = "SELECT 
             LI_TIPOS_CREDITO_FISCAL_IVA.TIPO, 
             LI_TIPOS_CREDITO_FISCAL_IVA.DESCRIPCION, 
             SUM(LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO) AS SUM_NETO, 
             SUM(LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA) AS SUM_IVA, 
             SUM(LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA) AS SUM_TOTAL 
             FROM LI_COMPRAS_FACTURAS_ITEMS 
             INNER JOIN LI_COMPRAS_FACTURAS ON LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO 
             LEFT JOIN LI_TIPOS_CREDITO_FISCAL_IVA ON LI_TIPOS_CREDITO_FISCAL_IVA.TIPO = LI_COMPRAS_FACTURAS_ITEMS.TIPO_CREDITO_FISCAL_IVA 
             WHERE 
             LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND
             FECHA_CONTABLE >= @FECHA_DESDE AND 
             FECHA_CONTABLE <= @FECHA_HASTA 
             GROUP BY LI_TIPOS_CREDITO_FISCAL_IVA.TIPO, LI_TIPOS_CREDITO_FISCAL_IVA.DESCRIPCION 
             ORDER BY LI_TIPOS_CREDITO_FISCAL_IVA.TIPO"
            Using da As New SqlClient.SqlDataAdapter(consulta_sql, cn)
                da.SelectCommand.Parameters.AddWithValue("REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(PARAMETRO_FECHA_CONTABLE_DESDE, "yyyyMMdd"))
                da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(PARAMETRO_FECHA_CONTABLE_HASTA, "yyyyMMdd"))
                da.Fill(dt1)
                ' With automatic columns off, only the columns defined on dg1 are shown, bound to
                ' the query's column names.
                dg1.AutoGenerateColumns = False
                dg1.DataSource = dt1
            End Using
        End Using

        ' The totals add up the group rows, skipping any DBNull sum.
        Dim SUMA_NETO As Decimal = 0
        Dim SUMA_IVA As Decimal = 0
        Dim SUMA_TOTAL As Decimal = 0

        For Each row As DataRow In dt1.Rows
            If ((row.Item("SUM_NETO")) IsNot DBNull.Value) Then
                SUMA_NETO += Convert.ToDecimal(row.Item("SUM_NETO"))
            End If
            If ((row.Item("SUM_IVA")) IsNot DBNull.Value) Then
                SUMA_IVA += Convert.ToDecimal(row.Item("SUM_IVA"))
            End If
            If ((row.Item("SUM_TOTAL")) IsNot DBNull.Value) Then
                SUMA_TOTAL += Convert.ToDecimal(row.Item("SUM_TOTAL"))
            End If
        Next

        ' The total row is added last, so it is always the final row of dg1. The row-colouring
        ' code and the RowEnter check both depend on that.
        Dim nr As DataRow = dt1.NewRow
        nr.Item("TIPO") = DBNull.Value
        nr.Item("DESCRIPCION") = "TOTAL"
        nr.Item("SUM_NETO") = Format(SUMA_NETO, "###,###,##0.00")
        nr.Item("SUM_IVA") = Format(SUMA_IVA, "###,###,##0.00")
        nr.Item("SUM_TOTAL") = Format(SUMA_TOTAL, "###,###,##0.00")
        dt1.Rows.Add(nr)

        ' Sorting is disabled so that the total row cannot move away from the bottom.
        For Each col As DataGridViewColumn In dg1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        ' Setting the current cell raises RowEnter, which loads the detail of the first type. If
        ' the query returned no groups, row 0 is the total row itself and RowEnter loads nothing.
        dg1.CurrentCell = dg1.Rows(0).Cells(1)

    End Sub

    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        ' Clearing first means the total row, or an empty listing, leaves dg2 with no rows.
        dt2.Rows.Clear()
        ' More than one row means there is at least one type row besides the total, and the index
        ' check excludes the total row.
        If dg1.Rows.Count > 1 Then
            If e.RowIndex < dg1.Rows.Count - 1 Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' Returns the items of one credit type within the same CUIT and date range,
                    ' ordered by accounting date, with the voucher's short type description.
                    Dim consulta_sql As String = "SELECT LI_COMPRAS_FACTURAS_ITEMS.CODIGO, LI_COMPRAS_FACTURAS_ITEMS.DESCRIPCION, LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO AS IMPORTE_NETO, " _
                              & "LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA, LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA AS IMPORTE_TOTAL, " _
                              & "LI_COMPRAS_FACTURAS.FECHA_CONTABLE, LI_COMPRAS_FACTURAS.LETRA, LI_COMPRAS_FACTURAS.NUMERO1, LI_COMPRAS_FACTURAS.NUMERO2, LI_COMPRAS_FACTURAS.NOMBRE, LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE " _
                              & "FROM LI_COMPRAS_FACTURAS_ITEMS " _
                              & "INNER JOIN LI_COMPRAS_FACTURAS ON LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO " _
                              & "LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE " _
                              & "WHERE LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_COMPRAS_FACTURAS_ITEMS.TIPO_CREDITO_FISCAL_IVA = @TIPO_CREDITO_FISCAL_IVA AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= @FECHA_DESDE AND LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= @FECHA_HASTA ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE"
                    Using da As New SqlClient.SqlDataAdapter(consulta_sql, cn)
                        da.SelectCommand.Parameters.AddWithValue("REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The type value is read from the dgc1Tipo cell of the row being entered.
                        da.SelectCommand.Parameters.AddWithValue("@TIPO_CREDITO_FISCAL_IVA", dg1.Rows(e.RowIndex).Cells(dgc1Tipo.Name).Value)
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(PARAMETRO_FECHA_CONTABLE_DESDE, "yyyyMMdd"))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(PARAMETRO_FECHA_CONTABLE_HASTA, "yyyyMMdd"))
                        dt2.Rows.Clear()
                        da.Fill(dt2)
                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = dt2
                    End Using
                End Using
            End If
        End If
    End Sub

    Private Sub frmLI_Listados_movimientos_compras_facturas_por_tipo_credito_fiscal_pantalla_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
