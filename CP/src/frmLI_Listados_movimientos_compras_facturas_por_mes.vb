' Summarises purchase vouchers per period and shows the vouchers of one period on demand. Before
' the form loads, the caller must set PARAMETRO_SQL and lvPorMes. Load runs one aggregate query
' per checked item of lvPorMes, using PARAMETRO_SQL as a derived table. It adds a row to MESES for
' each period that has vouchers, then appends a TOTAL row. dg1 shows MESES. Entering a period row
' re-queries PARAMETRO_SQL for that period and binds the result to dg2, while entering the TOTAL
' row unbinds dg2.
Imports System.Data.SqlClient
Imports GalteMex.Module1

Public Class frmLI_Listados_movimientos_compras_facturas_por_mes
    ''' <summary>
    ''' Inner SELECT that both queries wrap as derived table T. It must expose PERIODO, the
    ''' IMPORTE_* columns summed in Load, and FECHA_CONTABLE, NOMBRE, NUMERO1 and NUMERO2 for the
    ''' detail ordering.
    ''' </summary>
    Public PARAMETRO_SQL As String
    ''' <summary>
    ''' Load reads only the checked items. The text of sub-item 1 of each item is used both as the
    ''' PERIODO value queried and as the MES label stored.
    ''' </summary>
    Public lvPorMes As ListView
    Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Cargar el dataset con lo que trajo de la base de datos
        Dim ds As DataSetListados_movimientos_compras_facturas_por_mes = New DataSetListados_movimientos_compras_facturas_por_mes
        Dim dtDatos As DataTable
        Dim drDatos As DataRow
        Dim drPorMes As DataSetListados_movimientos_compras_facturas_por_mes.MESESRow
        Dim cod As Integer
        Dim sql As String
        Dim iIndice As Integer
        For iIndice = 0 To lvPorMes.CheckedItems.Count - 1
            'Cargar el datatable que trajo de la base de datos 
            dtDatos = New DataTable
            ' The HAVING clause makes a period with no vouchers return no row at all; such a
            ' period is left out of the grid.
            sql = "SELECT 
                              COUNT(*) AS CANTIDAD_REGISTROS,
                              SUM(IMPORTE_GRAVADO) AS SUM_GRAVADO, 
                              SUM(IMPORTE_IVA) As SUM_IVA,
                              SUM(IMPORTE_EXENTO) AS SUM_EXENTO, 
                              SUM(IMPORTE_NO_GRAVADO) As SUM_NO_GRAVADO,
                              SUM(IMPORTE_PERCEPCION_IVA) AS SUM_PERCEPCION_IVA, 
                              SUM(IMPORTE_PERCEPCION_IIBB) As SUM_PERCEPCION_IIBB,
                              SUM(IMPORTE_PERCEPCION_MUNICIPAL) AS SUM_PERCEPCION_MUNICIPAL, 
                              SUM(IMPORTE_PERCEPCION_NACIONAL) As SUM_PERCEPCION_NACIONAL,
                              SUM(IMPORTE_IMPUESTOS_INTERNOS) AS SUM_IMPUESTO_INTERNO, 
                              SUM(IMPORTE_PAGO_A_CUENTA_IVA) As SUM_PAGO_A_CUENTA_IVA,
                              SUM(IMPORTE_OTROS_TRIBUTOS) AS SUM_OTROS_TRIBUTOS, 
                              SUM(IMPORTE_TOTAL) AS SUM_TOTAL 
                              FROM (" & PARAMETRO_SQL & ") AS T 
                              WHERE 
                              PERIODO = @PERIODO_MES
                              HAVING COUNT(*) > 0"
            Using da As New SqlDataAdapter(sql, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@PERIODO_MES", lvPorMes.CheckedItems(iIndice).SubItems(1).Text)
                da.Fill(dtDatos)
                ' Continue For leaves the Using block, so the adapter is still disposed before the
                ' next period is queried.
                If dtDatos.Rows.Count = 0 Then Continue For
                drDatos = dtDatos.Rows(0)
            End Using

            'Generar un registro en el dataset
            drPorMes = ds.MESES.NewMESESRow
            drPorMes.MES = lvPorMes.CheckedItems(iIndice).SubItems(1).Text
            drPorMes.SUM_GRAVADO = drDatos.Item("sum_gravado")
            drPorMes.SUM_IVA = drDatos.Item("sum_iva")
            drPorMes.SUM_EXENTO = drDatos.Item("sum_exento")
            drPorMes.SUM_NO_GRAVADO = drDatos.Item("sum_no_gravado")
            drPorMes.SUM_PERCEPCION_IVA = drDatos.Item("sum_percepcion_iva")
            drPorMes.SUM_PERCEPCION_IIBB = drDatos.Item("sum_percepcion_iibb")
            drPorMes.SUM_PERCEPCION_MUNICIPAL = drDatos.Item("sum_percepcion_municipal")
            drPorMes.SUM_PERCEPCION_NACIONAL = drDatos.Item("sum_percepcion_nacional")
            drPorMes.SUM_IMPUESTO_INTERNO = drDatos.Item("sum_impuesto_interno")
            drPorMes.SUM_PAGO_A_CUENTA_IVA = drDatos.Item("sum_pago_a_cuenta_iva")
            drPorMes.SUM_OTROS_TRIBUTOS = drDatos.Item("sum_otros_tributos")
            drPorMes.SUM_TOTAL = drDatos.Item("sum_total")
            ds.MESES.AddMESESRow(drPorMes)
        Next

        'Sumar todo en totales
        drPorMes = ds.MESES.NewMESESRow
        ' Column 0 is taken to be MES. Every later column is zeroed so the accumulation below
        ' starts from 0 rather than from an unset value.
        drPorMes.MES = "TOTAL"
        For cod = 1 To ds.MESES.Columns.Count - 1
            drPorMes(cod) = 0
        Next
        Dim dr As DataSetListados_movimientos_compras_facturas_por_mes.MESESRow
        Dim i As Integer
        ' The TOTAL row is added only after this loop, so it is never summed into itself. For
        ' example, two periods with SUM_TOTAL 100 and 250 give a TOTAL of 350.
        For Each dr In ds.MESES
            For i = 1 To ds.MESES.Columns.Count - 1
                drPorMes(i) = CDec(drPorMes(i)) + CDec(dr(i))
            Next
        Next
        ' The TOTAL row is added even when no period returned data, so MESES always has at least
        ' one row.
        ds.MESES.AddMESESRow(drPorMes)

        dg1.AutoGenerateColumns = False
        dg1.DataSource = ds.MESES
        For Each Col As DataGridViewColumn In dg1.Columns
            ' Sorting is disabled so the TOTAL row stays last. The colouring below and the index
            ' checks in dg1_RowEnter rely on that position.
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL
        ' Row 0 always exists because the TOTAL row is always added.
        dg1.CurrentCell = dg1.Rows(0).Cells(0)

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        'Salir
        Me.Close()
    End Sub

    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        Dim dtDatos As DataTable
        dtDatos = New DataTable
        ' More than one row means at least one period row exists besides TOTAL. For example, three
        ' checked periods with one empty give 3 rows: rows 0 and 1 load vouchers, and row 2 is
        ' TOTAL.
        If dg1.Rows.Count > 1 Then
            If e.RowIndex < dg1.Rows.Count - 1 Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim sql As String = "SELECT * FROM (" & PARAMETRO_SQL & ") AS T 
                     WHERE 
                     PERIODO = @PERIODO_MES 
                     ORDER BY 
                     FECHA_CONTABLE, 
                     NOMBRE, 
                     NUMERO1, 
                     NUMERO2"
                    Using da As New SqlDataAdapter(sql, cn)
                        ' The period is read back from the dgc1Mes cell of the entered row and
                        ' filters the same derived table used in Load.
                        da.SelectCommand.Parameters.AddWithValue("@PERIODO_MES", dg1.Rows(e.RowIndex).Cells("dgc1Mes").Value.ToString)
                        dtDatos.Rows.Clear()
                        da.Fill(dtDatos)
                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = dtDatos
                    End Using
                End Using
            Else
                ' On the TOTAL row the detail grid is unbound instead of listing every period.
                dtDatos.Rows.Clear()
                dg2.AutoGenerateColumns = False
                dg2.DataSource = Nothing
            End If
        Else
            ' Only the TOTAL row exists, so an empty table is bound.
            dtDatos.Rows.Clear()
            dg2.AutoGenerateColumns = False
            dg2.DataSource = dtDatos
        End If

        ' Reflects the rows dg2 holds after whichever branch ran.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg2.Rows.Count
    End Sub

End Class
