' Lists, for one concept code over a range of periods, each employee's summed amount, quantity and
' value within the area picked in the list view. Choosing an area runs a grouped query and binds
' the rows to the grid. It then adds up the three sum columns into the total boxes and shows the
' row count. The caller must set desde, hasta and codigo before an area is selected, because the
' query reads them on every selection change.
#Region "IMPORTACIONES"
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Fenix_Mensajes_Pantalla.Module1
Imports GalteMex.Module1

#End Region
Public Class frmSJ_Listados_movimientos_periodos_listado_conceptos_pantalla_area
    ''' <summary>
    ''' Bounds of the period range, converted by GetPeriodoYYYYMM. The query compares them as text
    ''' against a year, a slash and a two-digit month, so both must use that same format.
    ''' </summary>
    Public desde As String
    Public hasta As String
    ''' <summary>
    ''' Concept code to report on. It is joined into the SQL text as a number rather than passed as
    ''' a parameter.
    ''' </summary>
    Public codigo As Integer
#Region "TODOS LOS EVENTOS"
#Region "ACTIVATE | CLOSE | DOUBLECLICK | KEYDOWN  ..."
    Private Sub lv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        Dim sql As String
        Dim lvSelected As ListViewItem
        Dim dt As DataTable

        Dim con As Boolean

        Dim total_suma_importe As Decimal
        Dim total_suma_monto As Decimal
        Dim total_suma_cantidad As Decimal

        ' The totals, status label and grid are cleared before the selection check, so removing
        ' the selection leaves an empty view instead of stale figures.
        txtTotal_importe.Text = ""
        txtTotal_cantidad.Text = ""
        txtTotal_monto.Text = ""

        RegistrosToolStripStatusLabel.Text = "Registros: "

        dg.AutoGenerateColumns = False
        dg.DataSource = Nothing

        ' This event also fires when the selection is removed; with nothing selected the method
        ' stops after clearing.
        If lv.SelectedItems.Count = 0 Then Exit Sub
        lvSelected = lv.SelectedItems.Item(0)

        ' Rows are grouped per employee, and each group sums its concept lines. Month 5 is padded
        ' through RIGHT('00' + '5', 2) to '05', so the text period sorts in calendar order.
        sql = "SELECT " & _
                "SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                "SJ_TABLA_LEGAJOS.NOMBRE, " & _
                "SJ_TABLA_LEGAJOS.CUIL, " & _
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, " & _
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = " & codigo.ToString & " GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"

        dt = New DataTable()
        con = False

        Cursor = Cursors.WaitCursor
        Using da As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(desde))
            da.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(hasta))
            ' The area code is taken from the second column of the selected item.
            da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvSelected.SubItems(1).Text)
            da.Fill(dt)
        End Using
        Cursor = Cursors.Default

        If con = True Then Exit Sub

        dg.DataSource = dt

        total_suma_importe = 0
        total_suma_monto = 0
        total_suma_cantidad = 0
        ' Adds each employee's sums into grand totals for the three boxes under the grid.
        For Each dr As DataRow In dt.Rows
            total_suma_importe = total_suma_importe + CDec(dr.Item("suma_importe"))
            total_suma_cantidad = total_suma_cantidad + CDec(dr.Item("suma_cantidad"))
            total_suma_monto = total_suma_monto + CDec(dr.Item("suma_monto"))
        Next

        ' Shows two decimals with group separators under the current culture, so 1234.5 appears as
        ' 1,234.50.
        txtTotal_importe.Text = Format(total_suma_importe, "#,###,#0.00")
        txtTotal_cantidad.Text = Format(total_suma_cantidad, "#,###,#0.00")
        txtTotal_monto.Text = Format(total_suma_monto, "#,###,#0.00")

        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString

    End Sub
#End Region

#Region "CLICK"
#End Region

#Region "CEHCKED CHANGED"
#End Region

#Region "SELECTED VALUE CHANGED"
#End Region

#Region "SELECTED INDEX CHANGED"
#End Region

#Region "VALUE CHANGED"
#End Region

#End Region

#Region "SUBRUTINAS Y FUNCIONES"

#End Region

    ''' <summary>
    ''' Closes the form; nothing else is saved or returned.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
