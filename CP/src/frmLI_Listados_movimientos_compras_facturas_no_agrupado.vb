' Runs a caller-supplied SQL query, shows its rows in a grid and puts column totals into text
' boxes. The calling code sets PARAMETRO_SQL before the form loads. On Load, the query is wrapped
' as a subquery, sorted, filled into the shared table dt and bound to the grid. Totaliza then sums
' twelve amount columns from dt and writes the totals and the row count.
Imports System.Data.SqlClient
Imports GalteMex.Module1
Public Class frmLI_Listados_movimientos_compras_facturas_no_agrupado
    ''' <summary>
    ''' Must be set before the form is shown. Its result must include every column that Totaliza
    ''' reads and every column named in the ORDER BY.
    ''' </summary>
    Public PARAMETRO_SQL As String

    ''' <summary>
    ''' Filled once on Load and then read by Totaliza, so the grid and the totals show the same
    ''' rows.
    ''' </summary>
    Dim dt As New DataTable

    Private Sub frmListadosMovimientosFacturas_no_agrupado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Wrapping the query as derived table T lets it be sorted without editing it. SQL
            ' Server does not accept ORDER BY inside a derived table unless TOP or OFFSET is used,
            ' so the caller's query should have no ORDER BY of its own.
            Using da As New SqlDataAdapter("SELECT * FROM (" & Me.PARAMETRO_SQL & ") AS T
             ORDER BY 
             FECHA_CONTABLE, 
             NOMBRE, 
             TIPO_COMPROBANTE, 
             NUMERO1, 
             NUMERO2", cn)
                da.Fill(dt)
            End Using
        End Using
        ' The grid shows only the columns defined in the designer, not every column in the query
        ' result.
        dg.AutoGenerateColumns = False
        dg.DataSource = dt

        ' Runs after Fill, so the totals cover exactly the rows that were loaded.
        Totaliza()
        Cursor = Cursors.Default
    End Sub


    Private Sub Totaliza()
        Dim tot_monto_gravado As Decimal = 0
        Dim tot_monto_exento As Decimal = 0
        Dim tot_monto_no_grabado As Decimal = 0
        Dim tot_monto_iva As Decimal = 0
        Dim tot_monto_percepcion_iva As Decimal = 0
        Dim tot_monto_percepcion_iibb As Decimal = 0
        Dim tot_monto_percepcion_municipal As Decimal = 0
        Dim tot_monto_percepcion_nacional As Decimal = 0
        Dim tot_monto_impuestos_internos As Decimal = 0
        Dim tot_monto_pago_a_cuenta_iva As Decimal = 0
        Dim tot_monto_otros_tributos As Decimal = 0
        Dim tot_monto_total As Decimal = 0

        ' Each cell is an Object that is converted to Decimal as it is added, so every summed
        ' column needs a numeric value in every row.
        For Each r As DataRow In dt.Rows
            tot_monto_gravado = tot_monto_gravado + r("monto_gravado")
            tot_monto_iva = tot_monto_iva + r("monto_iva")
            tot_monto_exento = tot_monto_exento + r("monto_exento")
            tot_monto_no_grabado = tot_monto_no_grabado + r("monto_no_gravado")
            tot_monto_percepcion_iva = tot_monto_percepcion_iva + r("monto_percepcion_iva")
            tot_monto_percepcion_iibb = tot_monto_percepcion_iibb + r("monto_percepcion_iibb")
            tot_monto_percepcion_municipal = tot_monto_percepcion_municipal + r("monto_percepcion_municipal")
            tot_monto_percepcion_nacional = tot_monto_percepcion_nacional + r("monto_percepcion_nacional")
            tot_monto_impuestos_internos = tot_monto_impuestos_internos + r("monto_impuestos_internos")
            tot_monto_pago_a_cuenta_iva = tot_monto_pago_a_cuenta_iva + r("monto_pago_a_cuenta_iva")
            tot_monto_otros_tributos = tot_monto_otros_tributos + r("monto_otros_tributos")
            tot_monto_total = tot_monto_total + r("monto_total")
        Next
        ' With en-US separators, 1234567.5 shows as "1,234,567.50". With no rows, every box shows
        ' "0.00" and the status label shows "REGISTROS: 0".
        txtImporte_gravado.Text = Format(tot_monto_gravado, "###,###,##0.00")
        txtImporte_iva.Text = Format(tot_monto_iva, "###,###,##0.00")
        txtImporte_exento.Text = Format(tot_monto_exento, "###,###,##0.00")
        txtImporte_no_gravado.Text = Format(tot_monto_no_grabado, "###,###,##0.00")
        txtImporte_percepcion_iva.Text = Format(tot_monto_percepcion_iva, "###,###,##0.00")
        txtImporte_percepcion_iibb.Text = Format(tot_monto_percepcion_iibb, "###,###,##0.00")
        txtImporte_percepcion_municipal.Text = Format(tot_monto_percepcion_municipal, "###,###,##0.00")
        txtImporte_percepcion_nacional.Text = Format(tot_monto_percepcion_nacional, "###,###,##0.00")
        txtImporte_impuestos_internos.Text = Format(tot_monto_impuestos_internos, "###,###,##0.00")
        txtImporte_pago_a_cuenta_iva.Text = Format(tot_monto_pago_a_cuenta_iva, "###,###,##0.00")
        txtImporte_otros_tributos.Text = Format(tot_monto_otros_tributos, "###,###,##0.00")
        txtImporte_total.Text = Format(tot_monto_total, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dt.Rows.Count.ToString
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
