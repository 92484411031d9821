''' <summary>
''' Shows a grid of gross result rows from a dataset the caller supplies, and fills summary boxes
''' with income, expense and net totals. On load, the table is bound to the grid through a sorted
''' BindingSource, then TOTALIZA sums the same table once. Escape closes the form.
''' </summary>
Public Class frmListados_movimientos_resultados_brutos_pantalla
    ''' <summary>
    ''' Must be assigned before the form loads, because the Load handler reads its RESULTADOS_BRUTOS
    ''' table directly.
    ''' </summary>
    Public dsListadosMovimientosResultadosBrutos As DataSetLI_Listados_movimientos_resultados_brutos

    Private Sub frmListados_movimientos_resultados_brutos_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bs As New BindingSource
        bs.DataSource = Me.dsListadosMovimientosResultadosBrutos.RESULTADOS_BRUTOS
        ' Sorting affects only the grid's display order; the totals are summed straight from the
        ' table.
        bs.Sort = "CLAVE"
        dg.AutoGenerateColumns = False
        dg.DataSource = bs

        TOTALIZA()

    End Sub
    Private Sub TOTALIZA()
        Dim ventas_gravado As Decimal = 0
        Dim ventas_exento As Decimal = 0
        Dim ventas_no_gravado As Decimal = 0
        Dim compras_gravado As Decimal = 0
        Dim compras_exento As Decimal = 0
        Dim compras_no_gravado As Decimal = 0

        ' Loops over every row in the table; an empty table leaves all totals at zero.
        For Each r As DataSetLI_Listados_movimientos_resultados_brutos.RESULTADOS_BRUTOSRow In dsListadosMovimientosResultadosBrutos.RESULTADOS_BRUTOS

            ventas_gravado += r.VENTAS_GRAVADO
            ventas_exento += r.VENTAS_EXENTO
            ventas_no_gravado += r.VENTAS_NO_GRAVADO
            compras_gravado += r.COMPRAS_GRAVADO
            compras_exento += r.COMPRAS_EXENTO
            compras_no_gravado += r.COMPRAS_NO_GRAVADO

        Next

        ' This pattern groups thousands and keeps two decimals, so 1234567.5 shows as
        ' "1,234,567.50" and 0 shows as "0.00".
        txtIngresos_gravados.Text = Format(ventas_gravado, "###,###,##0.00")
        txtIngresos_exentos.Text = Format(ventas_exento, "###,###,##0.00")
        txtIngresos_no_gravados.Text = Format(ventas_no_gravado, "###,###,##0.00")
        txtIngresos_totales.Text = Format(ventas_gravado + ventas_exento + ventas_no_gravado, "###,###,##0.00")

        txtEgresos_gravados.Text = Format(compras_gravado, "###,###,##0.00")
        txtEgresos_exentos.Text = Format(compras_exento, "###,###,##0.00")
        txtEgresos_no_gravados.Text = Format(compras_no_gravado, "###,###,##0.00")
        txtEgresos_totales.Text = Format(compras_gravado + compras_exento + compras_no_gravado, "###,###,##0.00")

        ' Net result is total income minus total expenses, so sales of 1000 and purchases of 300
        ' show "700.00".
        txtResultado.Text = Format(ventas_gravado + ventas_exento + ventas_no_gravado - compras_gravado - compras_exento - compras_no_gravado, "###,###,##0.00")

    End Sub
    Private Sub frmListados_movimientos_resultados_brutos_pantalla_KeyDown( sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
