Imports GalteMex

''' <summary>
''' Builds a summary grid of non-annulled sales invoice amounts for each sale condition passed in,
''' over an inclusive date range, and adds a final TOTAL row. When a summary row is entered, a
''' second grid lists that condition's invoices. The caller must set
''' PARAMETRO_DATATABLE_TIPOS_CONDICION_VENTA, SQL_WHERE, fecha_desde and fecha_hasta before the
''' form loads, because both queries read them. dtDATAGRID2 is reused on every row change, and
''' Totaliza shows its row count in the status bar.
''' </summary>
Public Class frmLI_Listados_movimientos_ventas_facturas_pantalla_por_condicion_venta
    ''' <summary>
    ''' Each row gives TIPO and DESCRIPCION and produces exactly one summary row, in the same order.
    ''' </summary>
    Public PARAMETRO_DATATABLE_TIPOS_CONDICION_VENTA As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.LI_TIPOS_CONDICION_VENTADataTable
    ''' <summary>
    ''' Appended verbatim after a trailing AND in both queries, so it must hold a complete SQL
    ''' condition.
    ''' </summary>
    Public SQL_WHERE As String
    ''' <summary>
    ''' Both dates are sent as yyyyMMdd text and used with &gt;= and &lt;=, so both ends are
    ''' included.
    ''' </summary>
    Public fecha_desde As Date
    Public fecha_hasta As Date
    ''' <summary>
    ''' Summary table holding one row per condition plus the TOTAL row; every column from index 2 on
    ''' is a decimal sum.
    ''' </summary>
    Dim dtTabla1 As New DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.DATAGRID1DataTable
    ''' <summary>
    ''' Untyped table whose columns come from the first Fill; it is cleared before each refill.
    ''' </summary>
    Dim dtDATAGRID2 As New DataTable
    Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dg1.AutoGenerateColumns = False
        ' This binding is temporary; the grid is rebound to dtTabla1 once the sums are built.
        dg1.DataSource = Me.PARAMETRO_DATATABLE_TIPOS_CONDICION_VENTA

        For Each oLI_TIPOS_CONDICION_VENTARow As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.LI_TIPOS_CONDICION_VENTARow In Me.PARAMETRO_DATATABLE_TIPOS_CONDICION_VENTA.Rows
            Dim dtTotales As New DataTable
            Dim drTotales As DataRow
            Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                ' The CASE expressions count annulled invoices as 0 rather than excluding them. An
                ' aggregate with no GROUP BY returns exactly one row even when nothing matches,
                ' with NULL in every sum.
                Dim SQL_ADAPTER As String = "SELECT SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END) AS SUM_GRAVADO, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END) AS SUM_EXENTO, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IVA ELSE 0 END) AS SUM_IVA, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END) AS SUM_NO_GRAVADO, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END) AS SUM_PERCEPCION_IVA, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END) AS SUM_PERCEPCION_IIBB, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END) AS SUM_PERCEPCION_MUNICIPAL, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END) AS SUM_PERCEPCION_NACIONAL, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END) AS SUM_IMPUESTO_INTERNO, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END) AS SUM_PERCEPCION_IVA_NO_CATEGORIZADO, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END) AS SUM_OTROS_TRIBUTOS, SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END) AS SUM_TOTAL FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CONDICION_VENTA = @CONDICION_VENTA AND FECHA >= @FECHA_DESDE AND FECHA <= @FECHA_HASTA AND " & SQL_WHERE
                Using SQL_DATAADAPTER As New SqlClient.SqlDataAdapter(SQL_ADAPTER, SQL_CONEXION)
                    SQL_DATAADAPTER.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    SQL_DATAADAPTER.SelectCommand.Parameters.AddWithValue("@CONDICION_VENTA", oLI_TIPOS_CONDICION_VENTARow.TIPO)
                    SQL_DATAADAPTER.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(fecha_desde, "yyyyMMdd"))
                    SQL_DATAADAPTER.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta, "yyyyMMdd"))
                    SQL_DATAADAPTER.Fill(dtTotales)
                    ' Always safe to read Rows(0) because of the single aggregate row.
                    drTotales = dtTotales.Rows(0)
                    For Each oColumn As DataColumn In dtTotales.Columns
                        ' NULL sums become 0 so the CDec calls below succeed; a condition with no
                        ' invoices in the range shows all zeros.
                        If IsDBNull(drTotales(oColumn)) Then drTotales(oColumn) = 0D
                    Next
                End Using
            End Using
            Dim DATAGRID1Row As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.DATAGRID1Row = dtTabla1.NewDATAGRID1Row
            DATAGRID1Row.TIPO = oLI_TIPOS_CONDICION_VENTARow.TIPO
            DATAGRID1Row.DESCRIPCION = oLI_TIPOS_CONDICION_VENTARow.DESCRIPCION
            ' DataTable column lookup falls back to a case-insensitive match, so the lower-case
            ' names find the SUM_ aliases.
            DATAGRID1Row.SUM_GRAVADO = CDec(drTotales("sum_gravado"))
            DATAGRID1Row.SUM_EXENTO = CDec(drTotales("sum_exento"))
            DATAGRID1Row.SUM_IVA = CDec(drTotales("sum_iva"))
            DATAGRID1Row.SUM_NO_GRAVADO = CDec(drTotales("sum_no_gravado"))
            DATAGRID1Row.SUM_PERCEPCION_IVA = CDec(drTotales("sum_percepcion_iva"))
            DATAGRID1Row.SUM_PERCEPCION_IIBB = CDec(drTotales("sum_percepcion_iibb"))
            DATAGRID1Row.SUM_PERCEPCION_MUNICIPAL = CDec(drTotales("sum_percepcion_municipal"))
            DATAGRID1Row.SUM_PERCEPCION_NACIONAL = CDec(drTotales("sum_percepcion_nacional"))
            DATAGRID1Row.SUM_IMPUESTO_INTERNO = CDec(drTotales("sum_impuesto_interno"))
            DATAGRID1Row.SUM_PERCEPCION_IVA_NO_CATEGORIZADO = CDec(drTotales("sum_percepcion_iva_no_categorizado"))
            DATAGRID1Row.SUM_OTROS_TRIBUTOS = CDec(drTotales("sum_otros_tributos"))
            DATAGRID1Row.SUM_TOTAL = CDec(drTotales("sum_total"))
            dtTabla1.AddDATAGRID1Row(DATAGRID1Row)
        Next
        'ahora calculamos el total
        Dim DATAGRID1RowTOTAL As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.DATAGRID1Row = dtTabla1.NewDATAGRID1Row
        DATAGRID1RowTOTAL.DESCRIPCION = "TOTAL"
        ' Starts at index 2 to skip TIPO and DESCRIPCION, relying on the typed table's column
        ' order. New row values are DBNull, so they are zeroed first or CDec would fail.
        For ncolumn As Integer = 2 To dtTabla1.Columns.Count - 1
            DATAGRID1RowTOTAL(ncolumn) = 0
        Next
        ' Runs before the TOTAL row is added, so the total never adds itself.
        For Each DATAGRID1Row As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_venta.DATAGRID1Row In dtTabla1
            For ncolumn As Integer = 2 To dtTabla1.Columns.Count - 1
                ' For example, two conditions with SUM_TOTAL 100 and 250 give a TOTAL row
                ' SUM_TOTAL of 350.
                DATAGRID1RowTOTAL(ncolumn) = CDec(DATAGRID1RowTOTAL(ncolumn)) + CDec(DATAGRID1Row(ncolumn))
            Next
        Next
        ' Added last so it is the final grid row, which the styling and RowEnter logic depend on.
        dtTabla1.Rows.Add(DATAGRID1RowTOTAL)

        Me.dg1.AutoGenerateColumns = False
        Me.dg1.DataSource = Me.dtTabla1
        For Each oDataGridViewColumn As DataGridViewColumn In Me.dg1.Columns
            ' Disabling sorting keeps the TOTAL row at the bottom.
            oDataGridViewColumn.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Me.dg1.Rows(Me.dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        Me.dg1.Rows(Me.dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL
        ' Setting the current cell raises RowEnter for the first row, so its invoice detail loads
        ' at startup.
        Me.dg1.CurrentCell = dg1.Rows(0).Cells(0)
    End Sub
    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        ' With one row or none, the detail table is emptied but stays bound.
        If dg1.Rows.Count > 1 Then
            ' The last row is the TOTAL row, which has no TIPO, so it skips the query and empties
            ' the detail grid instead.
            If e.RowIndex < Me.dg1.Rows.Count - 1 Then
                Using SQL_CONEXION As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    SQL_CONEXION.Open()
                    ' Uses the same filters as the summary query but without the ANULADO
                    ' condition. Annulled invoices therefore appear in this list even though they
                    ' add 0 to the sums.
                    Dim SQL_ADAPTER As String = oLI_VENTAS_FACTURAS.SQL & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA AND LI_VENTAS_FACTURAS.CONDICION_VENTA = @CONDICION_VENTA AND " & SQL_WHERE & " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
                    Using SQL_DATAADAPTER As New SqlClient.SqlDataAdapter(SQL_ADAPTER, SQL_CONEXION)
                        SQL_DATAADAPTER.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        SQL_DATAADAPTER.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(fecha_desde, "yyyyMMdd"))
                        SQL_DATAADAPTER.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta, "yyyyMMdd"))
                        ' dgc1Tipo is read from the grid cell of the entered row to pick the
                        ' condition.
                        SQL_DATAADAPTER.SelectCommand.Parameters.AddWithValue("@CONDICION_VENTA", Me.dg1.Rows(e.RowIndex).Cells("dgc1Tipo").Value.ToString)
                        ' Cleared first because Fill would otherwise append to the previous
                        ' condition's rows.
                        Me.dtDATAGRID2.Rows.Clear()
                        SQL_DATAADAPTER.Fill(Me.dtDATAGRID2)
                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = Me.dtDATAGRID2
                        Totaliza()
                        ' Leaves early so the emptying steps below do not run.
                        Exit Sub
                    End Using
                End Using
            End If
            ' Reached only for the TOTAL row; the grid is unbound, so the status bar shows 0
            ' records.
            Me.dtDATAGRID2.Rows.Clear()
            dg2.AutoGenerateColumns = False
            dg2.DataSource = Nothing
            Totaliza()
            Exit Sub
        End If
        Me.dtDATAGRID2.Rows.Clear()
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Me.dtDATAGRID2
        Totaliza()
    End Sub
    ''' <summary>
    ''' Called after every detail change so the count always matches dtDATAGRID2.
    ''' </summary>
    Private Sub Totaliza()
        '================================================================================='
        'desplego la cantidad de registros                                                '
        '================================================================================='
        Me.RegistrosToolStripStatusLabel2.Text = "REGISTROS: " & Me.dtDATAGRID2.Rows.Count.ToString
    End Sub
    Private Sub frmLI_Listados_movimientos_ventas_facturas_pantalla_por_condicion_venta_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
    End Sub
End Class
