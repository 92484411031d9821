' Shows purchase-invoice items summed per concept code for the current REGISTRO_CUIT within an
' accounting-date range, and lets the user drill into one code. The caller must set both date
' fields before the form loads, because Load reads them. Load fills dt1 with one row per code plus
' an appended TOTAL row and binds it to dg1. Each time a code row is entered, that code's
' individual items in the same range are queried into dt2 for dg2.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmLI_Listados_movimientos_compras_facturas_por_conceptos_pantalla

    ''' <summary>
    ''' Inclusive bounds on FECHA_CONTABLE, shared by the summary query and every drill-down query.
    ''' </summary>
    Public PARAMETRO_FECHA_CONTABLE_DESDE As Date
    Public PARAMETRO_FECHA_CONTABLE_HASTA As Date
    ''' <summary>
    ''' dt1 is filled once per form instance and ends with the TOTAL row; dt2 is cleared and
    ''' refilled for each code entered.
    ''' </summary>
    Private dt1 As New DataTable
    Private dt2 As New DataTable


    Private Sub frmListadosMovimientosVentasFacturasItems_pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Using connection As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            connection.Open()
            Dim CMD_SQL As String
            ' If any of the three amounts on an item is NULL, that item's sum is NULL and SUM
            ' skips it. The LEFT JOIN keeps codes missing from LI_TABLA_CONCEPTOS, so their
            ' DESCRIPCION is NULL.
            CMD_SQL = _
            "
             SELECT 
             LI_COMPRAS_FACTURAS_ITEMS.CODIGO, 
             LI_TABLA_CONCEPTOS.DESCRIPCION, 
             SUM(LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO) AS SUM_NETO, 
             SUM(LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA) AS SUM_IVA, 
             SUM(LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA) AS SUM_TOTAL 
             FROM LI_COMPRAS_FACTURAS_ITEMS 
             INNER JOIN 
             LI_COMPRAS_FACTURAS ON 
             LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
             LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO 
             LEFT JOIN LI_TABLA_CONCEPTOS ON LI_TABLA_CONCEPTOS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND LI_TABLA_CONCEPTOS.CODIGO = LI_COMPRAS_FACTURAS_ITEMS.CODIGO 
             WHERE 
             LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT  AND 
             FECHA_CONTABLE >= @FECHA_DESDE AND 
             FECHA_CONTABLE <= @FECHA_HASTA 
             GROUP BY LI_COMPRAS_FACTURAS_ITEMS.CODIGO, LI_TABLA_CONCEPTOS.DESCRIPCION 
             ORDER BY LI_COMPRAS_FACTURAS_ITEMS.CODIGO"

            Using adaptador = New SqlDataAdapter(CMD_SQL, connection)
                adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Me.PARAMETRO_FECHA_CONTABLE_DESDE)
                adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Me.PARAMETRO_FECHA_CONTABLE_HASTA)
                ' Fill appends rows, so calling this load again on the same dt1 would duplicate
                ' the listing.
                adaptador.Fill(dt1)
                'LLENO EL DG1
                Me.dg1.AutoGenerateColumns = False
                dg1.DataSource = dt1
            End Using
        End Using

        'TOTALES ##########################################################################################
        Dim TOTAL_SUM_NETO As Decimal = 0
        Dim TOTAL_SUM_IVA As Decimal = 0
        Dim TOTAL_SUM_TOTAL As Decimal = 0
        ' NULL sums are skipped, so codes 100.00, NULL and 50.25 give a net total of 150.25.
        For Each dr As DataRow In dt1.Rows
            If dr("SUM_NETO") IsNot DBNull.Value Then TOTAL_SUM_NETO += CDec(dr("SUM_NETO"))
            If dr("SUM_IVA") IsNot DBNull.Value Then TOTAL_SUM_IVA += CDec(dr("SUM_IVA"))
            If dr("SUM_TOTAL") IsNot DBNull.Value Then TOTAL_SUM_TOTAL += CDec(dr("SUM_TOTAL"))
        Next
        'AGREGO LA FILA DE TOTALES ######################################################################
        Dim row As DataRow = dt1.NewRow()
        row("CODIGO") = ""
        row("DESCRIPCION") = "TOTAL"
        ' The totals are formatted with thousands separators and two decimals before being stored.
        ' For example, 1234567.5 becomes "1,234,567.50", with separators following the current
        ' culture.
        row("SUM_NETO") = Format$(TOTAL_SUM_NETO, "###,###,##0.00")
        row("SUM_IVA") = Format$(TOTAL_SUM_IVA, "###,###,##0.00")
        row("SUM_TOTAL") = Format$(TOTAL_SUM_TOTAL, "###,###,##0.00")
        dt1.Rows.Add(row)

        'T O T A L E S , B A C K C O L O R P A R A R E G I S T R O S  O  F I L A S
        '       TODOS LOS SortMode EN NOT SORTABLE
        For Each c As DataGridViewColumn In dg1.Columns
            c.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        '       COLOREO LA FILA TOTAL
        Me.dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = GalteMex.Module1.CONST_COLOR_BACKCOLOR_TOTAL
        Me.dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = GalteMex.Module1.CONST_COLOR_FORECOLOR_TOTAL
        ' Moving the current cell to the first row raises RowEnter, which loads that code's items
        ' into dg2. When no codes matched, row 0 is the TOTAL row and nothing is loaded.
        Me.dg1.CurrentCell = Me.dg1.Rows(0).Cells(1)
    End Sub

    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        ' Clearing first leaves dg2 empty whenever the entered row is TOTAL or the grid holds only
        ' that row.
        dt2.Rows.Clear()
        If dg1.Rows.Count > 1 Then
            ' The last row is the TOTAL row, whose CODIGO is empty, so it is never used as a
            ' filter.
            If e.RowIndex < dg1.Rows.Count - 1 Then
                Using connection As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    connection.Open()
                    Dim CMD_SQL As String
                    CMD_SQL =
                    "
                   SELECT 
                   LI_COMPRAS_FACTURAS_ITEMS.DESCRIPCION, 
                   LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO AS IMPORTE_NETO, 
                   LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA, 
                   LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_EXENTO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_NO_GRAVADO + LI_COMPRAS_FACTURAS_ITEMS.IMPORTE_IVA AS IMPORTE_TOTAL, 
                   LI_COMPRAS_FACTURAS.FECHA_CONTABLE, 
                   LI_COMPRAS_FACTURAS.LETRA, 
                   LI_COMPRAS_FACTURAS.NUMERO1, 
                   LI_COMPRAS_FACTURAS.NUMERO2, 
                   LI_COMPRAS_FACTURAS.NUMERO_DOCUMENTO,
                   LI_COMPRAS_FACTURAS.NOMBRE, 
                   LI_TIPOS_COMPROBANTE.DESCRIPCION_CORTA AS DESCRIPCION_TIPO_COMPROBANTE 
                   FROM LI_COMPRAS_FACTURAS_ITEMS 
                   INNER JOIN 
                   LI_COMPRAS_FACTURAS ON 
                   LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT AND 
                   LI_COMPRAS_FACTURAS.REGISTRO = LI_COMPRAS_FACTURAS_ITEMS.REGISTRO 
                   LEFT JOIN 
                   LI_TIPOS_COMPROBANTE ON 
                   LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE 
                   WHERE 
                   LI_COMPRAS_FACTURAS_ITEMS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                   LI_COMPRAS_FACTURAS_ITEMS.CODIGO = @CODIGO AND 
                   LI_COMPRAS_FACTURAS.FECHA_CONTABLE >= @FECHA_DESDE AND 
                   LI_COMPRAS_FACTURAS.FECHA_CONTABLE <= @FECHA_HASTA 
                   ORDER BY LI_COMPRAS_FACTURAS.FECHA_CONTABLE"

                    Using adaptador = New SqlDataAdapter(CMD_SQL, connection)
                        adaptador.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                        ' The code is read from the grid cell of the entered row. It matches dt1's
                        ' CODIGO as long as sorting stays disabled.
                        adaptador.SelectCommand.Parameters.AddWithValue("@CODIGO", dg1.Rows(e.RowIndex).Cells(dgc1Codigo.Name).Value)
                        adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Me.PARAMETRO_FECHA_CONTABLE_DESDE)
                        adaptador.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Me.PARAMETRO_FECHA_CONTABLE_HASTA)
                        dt2.Rows.Clear()
                        ' dt2 keeps the column schema from its first fill, so later fills only
                        ' replace rows and dg2's binding stays valid.
                        adaptador.Fill(dt2)
                        'LLENO EL DG2
                        Me.dg2.AutoGenerateColumns = False
                        dg2.DataSource = dt2
                    End Using
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form; every other key is left to the focused control.
    ''' </summary>
    Private Sub frmLI_Listados_movimientos_compras_facturas_por_conceptos_pantalla_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


End Class
