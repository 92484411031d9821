' Shows, for one concept code and a range of periods, each employee's summed amount, quantity and
' monto from payroll receipt concepts in a grid, then totals those sums in three text boxes.
' Callers must set desde, hasta and codigo before the form loads, because the Load handler reads
' them only once. The query also reads the shared REGISTRO_CUIT and connection string. Periods are
' compared as text, so the bounds must have the same four-digit-year, slash, two-digit-month shape
' that the query builds.
Imports System.Data.SqlClient

Public Class frmSJ_Listados_movimientos_periodos_listado_conceptos_pantalla_no_agrupado

    ''' <summary>
    ''' desde and hasta are the inclusive first and last periods. Each is passed through
    ''' GetPeriodoYYYYMM before it reaches the query.
    ''' </summary>
    Public desde As String
    Public hasta As String

    ''' <summary>
    ''' codigo is the concept code whose lines are summed. Only lines with exactly this code are
    ''' counted.
    ''' </summary>
    Public codigo As Integer

    'Liquidaciones - importes, cantidades y montos  conceptos sin laborales agrupado o no agrupado
    'importes, cantidad y monto
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs once when the form is shown, so any later change to desde, hasta or codigo has no
    ''' effect on the data.
    ''' </summary>
    Private Sub frmListadosMovimientosPeriodosListadoConceptos_pantalla_no_agrupado_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'buscamos las liquidaciones
        Dim CADENA_SQL As String = "SELECT " & _
                                                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                                                "SJ_TABLA_LEGAJOS.NOMBRE, " & _
                                                "SJ_TABLA_LEGAJOS.CUIL, " & _
                                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, " & _
                                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                                                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                                                "WHERE " & _
                                                "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                "AND " & _
                                                "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @PERIODO_DESDE " & _
                                                "AND " & _
                                                "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @PERIODO_HASTA " & _
                                                "AND " & _
                                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " & _
                                                "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL " & _
                                                "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"


        Dim c_tabla As New DataTable

        ' Fill opens and closes the connection itself, and Using disposes the adapter afterwards.
        Using DataAdapter As New SqlDataAdapter(CADENA_SQL, CADENA_CONEXION_SQLSERVER)
            DataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' The padding keeps text order equal to date order. Year 2023, month 4 becomes
            ' "2023/04", so "2023/10" sorts after "2023/09". With bounds "2023/01" and "2023/06",
            ' April is included.
            DataAdapter.SelectCommand.Parameters.AddWithValue("@PERIODO_DESDE", GetPeriodoYYYYMM(Me.desde))
            DataAdapter.SelectCommand.Parameters.AddWithValue("@PERIODO_HASTA", GetPeriodoYYYYMM(Me.hasta))
            DataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", codigo)

            ' Grouping by company, employee number, name and CUIL yields one row per employee. If
            ' nothing matches, the table stays empty.
            DataAdapter.Fill(c_tabla)
        End Using

        Me.Cursor = Cursors.Default

        'obtenemos los movimientos
        Me.dg.DataSource = Nothing
        Me.dg.DataSource = c_tabla

        Dim t_importe As Decimal = 0
        Dim t_monto As Decimal = 0
        Dim t_cantidad As Decimal = 0
        ' Totals are summed on the client from the grouped rows, so they equal the grid contents.
        For Each fila As DataRow In c_tabla.Rows
            t_importe = t_importe + CDec(fila("suma_importe"))
            t_cantidad = t_cantidad + CDec(fila("suma_cantidad"))
            t_monto = t_monto + CDec(fila("suma_monto"))
        Next

        ' The format gives two decimals with thousands grouping: 1234.5 shows as "1,234.50" and
        ' zero shows as "0.00".
        Me.txtTotal_importe.Text = Format(t_importe, "#,###,#0.00")


        Me.txtTotal_cantidad.Text = Format(t_cantidad, "#,###,#0.00")
        Me.txtTotal_monto.Text = Format(t_monto, "#,###,#0.00")


        ' The count is the number of employees listed, not the number of concept lines.
        Me.RegistrosToolStripStatusLabel.Text = "Registros: " & c_tabla.Rows.Count.ToString


    End Sub


End Class
