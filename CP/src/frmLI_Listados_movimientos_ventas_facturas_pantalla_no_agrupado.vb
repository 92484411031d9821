Imports System.Data.SqlClient
Imports GalteMex
''' <summary>
''' Lists sale invoice rows in a grid for a date range and a caller-supplied filter, and shows
''' column totals that leave out voided rows.
''' </summary>
Public Class frmLI_Listados_movimientos_ventas_facturas_pantalla_no_agrupado

    ''' <summary>
    ''' The caller sets fecha_desde, fecha_hasta and SQL_WHERE before the form loads, because Load
    ''' reads them. SQL_WHERE is joined after an AND, so it must be a non-empty boolean condition.
    ''' </summary>
    Public fecha_desde As Date
    Public fecha_hasta As Date
    Public SQL_WHERE As String

#Region "Private"

    ''' <summary>
    ''' Filled once in Load, bound to dg, and read again by Totaliza for the sums.
    ''' </summary>
    Dim dtDATAGRID As New DataTable
#End Region
    Private Sub frmListadosMovimientosFacturas_no_agrupado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using oCONEXION_SQL_SERVER As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oCONEXION_SQL_SERVER.Open()
            ' The WHERE clause is appended to the base query text, so that text must end before
            ' any WHERE. Rows come back ordered by date, then by the number and type fields.
            Using DA As New SqlClient.SqlDataAdapter(oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA AND " & SQL_WHERE & " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2", oCONEXION_SQL_SERVER)
                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' Both bounds are sent as yyyyMMdd text, and the >= and <= in the query make each
                ' end of the range inclusive.
                DA.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(fecha_desde, "yyyyMMdd"))
                DA.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta, "yyyyMMdd"))
                DA.Fill(dtDATAGRID)
            End Using
        End Using

        ' Only the columns defined in the designer are shown, not one per column in the table.
        dg.AutoGenerateColumns = False
        dg.DataSource = dtDATAGRID

        Cursor = Cursors.WaitCursor
        ' Totals are computed after binding, so the record count read from dg reflects the loaded
        ' rows.
        Totaliza()
        Cursor = Cursors.Default
    End Sub
    Private Sub Totaliza()
        Dim TotalGravado As Decimal = 0
        Dim TotalExento As Decimal = 0
        Dim TotalNoGravado As Decimal = 0
        Dim TotalIva As Decimal = 0
        Dim TotalPercepcon_iva As Decimal = 0
        Dim TotalPercepcon_iibb As Decimal = 0
        Dim TotalPercepcon_municipal As Decimal = 0
        Dim TotalPercepcon_nacional As Decimal = 0
        Dim TotalImpuesto_interno As Decimal = 0
        Dim TotalPercepcion_iva_no_categorizado As Decimal = 0
        Dim TotalOtros_tributos As Decimal = 0
        Dim TotalImporte_total As Decimal = 0
        For Each fila As DataRow In dtDATAGRID.Rows
            ' Voided rows stay visible in the grid but add nothing to the totals. A DBNull in
            ' anulado or in any amount column makes these conversions throw.
            If Not CBool(fila("anulado")) Then
                TotalGravado += CDec(fila("monto_gravado"))
                TotalExento += CDec(fila("monto_exento"))
                TotalNoGravado += CDec(fila("monto_no_gravado"))
                TotalIva += CDec(fila("monto_iva"))
                TotalPercepcon_iva += CDec(fila("monto_percepcion_iva"))
                TotalPercepcon_iibb += CDec(fila("monto_percepcion_iibb"))
                TotalPercepcon_municipal += CDec(fila("monto_percepcion_municipal"))
                TotalPercepcon_nacional += CDec(fila("monto_percepcion_nacional"))
                TotalImpuesto_interno += CDec(fila("monto_impuestos_internos"))
                TotalPercepcion_iva_no_categorizado += CDec(fila("monto_percepcion_iva_no_categorizado"))
                TotalOtros_tributos += CDec(fila("monto_otros_tributos"))
                TotalImporte_total += CDec(fila("monto_total"))
            End If
        Next

        ' Each total is shown with two decimals and thousands grouping. For example, 1234567.891
        ' shows as 1,234,567.89, with the separators depending on culture.
        txtTotal_importe_gravado.Text = Format(TotalGravado, "###,###,##0.00")
        txtTotal_importe_exento.Text = Format(TotalExento, "###,###,##0.00")
        txtTotal_importe_no_gravado.Text = Format(TotalNoGravado, "###,###,##0.00")
        txtTotal_importe_iva.Text = Format(TotalIva, "###,###,##0.00")
        txtTotal_importe_percepcion_iva.Text = Format(TotalPercepcon_iva, "###,###,##0.00")
        txtTotal_importe_percepcion_iibb.Text = Format(TotalPercepcon_iibb, "###,###,##0.00")
        txtTotal_importe_percepcion_municipal.Text = Format(TotalPercepcon_municipal, "###,###,##0.00")
        txtTotal_importe_percepcion_nacional.Text = Format(TotalPercepcon_nacional, "###,###,##0.00")
        txtTotal_importe_impuestos_internos.Text = Format(TotalImpuesto_interno, "###,###,##0.00")
        txtTotal_importe_iva_no_categorizados.Text = Format(TotalPercepcion_iva_no_categorizado, "###,###,##0.00")
        txtTotal_importe_otros_tributos.Text = Format(TotalOtros_tributos, "###,###,##0.00")
        txtImporte_total.Text = Format(TotalImporte_total, "###,###,##0.00")
        ' This counts grid rows, voided ones included, so it can exceed the number of rows summed
        ' above.
        RegistrosToolStripStatusLabel2.Text = "REGISTROS: " & dg.Rows.Count
    End Sub

    ''' <summary>
    ''' Escape closes the form. While a child control such as the grid has focus, this handler fires
    ''' only if KeyPreview is set on the form.
    ''' </summary>
    Private Sub frmLI_Listados_movimientos_ventas_facturas_pantalla_no_agrupado_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
