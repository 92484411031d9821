Imports GalteMex

''' <summary>
''' The journal on screen: every line of the open fiscal year's entries dated from PARAMETRO_FECHA_DESDE to
''' PARAMETRO_FECHA_HASTA (both included), in date and number order, with the debit and credit totals.
''' </summary>
Public Class frmListados_movimientos_diario_pantalla
    ''' <summary>
    ''' The caller sets both dates before the form is shown, because Load reads them once to build
    ''' the title and the query.
    ''' </summary>
    Public PARAMETRO_FECHA_DESDE As Date
    Public PARAMETRO_FECHA_HASTA As Date

    Private Sub frmListados_movimientos_diario_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both dates are written day, month, then four-digit year, and the title spans them with
        ' "del" and "al".
        Me.Text = "Libro diario del " & Format(PARAMETRO_FECHA_DESDE, "dd/MM/yyyy") & " al " & Format(PARAMETRO_FECHA_HASTA, "dd/MM/yyyy")
        Dim dt As New DataTable
        ' INNER JOIN keeps only lines that have a matching entry header, and LEFT JOIN keeps lines
        ' whose account is missing, leaving their code and description empty.
        Using da As New SqlClient.SqlDataAdapter("SELECT 
                           CG_ASIENTOS.NUMERO, 
                           CG_ASIENTOS.FECHA, 
                           CG_ASIENTOS.DESCRIPCION, 
                           CG_TABLA_CUENTAS.CODIGO AS CODIGO_CUENTA, 
                           CG_TABLA_CUENTAS.DESCRIPCION AS DESCRIPCION_CUENTA, 
                           CG_ASIENTOS_IMPUTACIONES.IMPORTE_DEBE, 
                           CG_ASIENTOS_IMPUTACIONES.IMPORTE_HABER 
                           FROM CG_ASIENTOS_IMPUTACIONES 
                           INNER JOIN CG_ASIENTOS ON CG_ASIENTOS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND CG_ASIENTOS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND CG_ASIENTOS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO 
                           LEFT JOIN CG_TABLA_CUENTAS ON CG_TABLA_CUENTAS.REGISTRO_CUIT = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUIT AND CG_TABLA_CUENTAS.EJERCICIO = CG_ASIENTOS_IMPUTACIONES.EJERCICIO AND CG_TABLA_CUENTAS.REGISTRO = CG_ASIENTOS_IMPUTACIONES.REGISTRO_CUENTA 
                           WHERE 
                           CG_ASIENTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
                           CG_ASIENTOS.EJERCICIO = @EJERCICIO AND 
                           CG_ASIENTOS.FECHA >= @FECHA_DESDE AND 
                           CG_ASIENTOS.FECHA <= @FECHA_HASTA 
                           ORDER BY CG_ASIENTOS.FECHA, CG_ASIENTOS.NUMERO, CG_ASIENTOS_IMPUTACIONES.RENGLON", CADENA_CONEXION_SQLSERVER)
            ' The company and fiscal year come from module-level values, so the journal always
            ' shows the active company and year.
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@EJERCICIO", CG_EJERCICIO)
            da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", PARAMETRO_FECHA_DESDE)
            da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", PARAMETRO_FECHA_HASTA)
            ' Fill opens and closes the connection itself, and Using disposes the adapter.
            da.Fill(dt)
        End Using
        dg.DataSource = dt

        ' The totals are summed over the same rows bound to the grid, so they always match what is
        ' shown.
        Dim debe As Decimal = 0
        Dim haber As Decimal = 0
        For Each row As DataRow In dt.Rows
            ' CDec fails on a NULL amount, so this assumes every line has both amounts.
            debe += CDec(row("IMPORTE_DEBE"))
            haber += CDec(row("IMPORTE_HABER"))
        Next
        ' For example, 1234567.5 shows as "1,234,567.50", and zero shows as "0.00" because of the
        ' last 0 before the point.
        txtTotal_debe.Text = Format(debe, "###,###,##0.00")
        txtTotal_haber.Text = Format(haber, "###,###,##0.00")
    End Sub

    Private Sub frmListados_movimientos_diario_pantalla_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only Escape is handled, and any other key passes through unchanged.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
