' Summarizes sales invoices per province in one grid and lists the entered province's individual
' documents in a second grid. On load, it runs one aggregate query per checked item of
' lvPorProvincias over the caller's PARAMETRO_SQL subquery. It fills a typed PROVINCIAS table,
' appends a TOTAL row and binds the table to dg1. Entering a dg1 row reruns the same subquery
' filtered by that row's province code and binds the result to dg2, with Totaliza refreshing the
' record count. Both public fields must be set before the form loads, because the Load handler
' reads them.
Imports GalteMex.Module1
Imports System.Data.SqlClient

Public Class frmLI_Listados_movimientos_ventas_facturas_pantalla_por_provincia
    ''' <summary>
    ''' Set by the caller. Only checked items are summarized; SubItems(1) holds the province code
    ''' and SubItems(2) its name.
    ''' </summary>
    Public lvPorProvincias As ListView
    ''' <summary>
    ''' SELECT text inserted verbatim as a derived table in both queries. It must expose ANULADO,
    ''' the IMPORTE_* columns, CODIGO_PROVINCIA_CLIENTE, FECHA, NUMERO1, TIPO_COMPROBANTE and
    ''' NUMERO2.
    ''' </summary>
    Public PARAMETRO_SQL As String

    Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1 As DataSetLI_Listados_movimientos_ventas_facturas_por_provincia =
            New DataSetLI_Listados_movimientos_ventas_facturas_por_provincia

        Dim fila As DataSetLI_Listados_movimientos_ventas_facturas_por_provincia.PROVINCIASRow

        For i As Integer = 0 To lvPorProvincias.CheckedItems.Count - 1

            Dim dt As New DataTable

            ' Each sum counts only rows with ANULADO = 0, so cancelled documents add nothing.
            ' ISNULL maps a client with no province to 0, so those rows match a checked item whose
            ' code is 0. With no GROUP BY, the aggregate returns exactly one row even when nothing
            ' matches, so Rows(0) below exists; its sums are then NULL.
            Dim SQL As String = "SELECT 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END) AS SUM_GRAVADO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END) AS SUM_EXENTO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IVA ELSE 0 END) AS SUM_IVA, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END) AS SUM_NO_GRAVADO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END) AS SUM_PERCEPCION_IVA, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END) AS SUM_PERCEPCION_IIBB, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END) AS SUM_PERCEPCION_MUNICIPAL, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END) AS SUM_PERCEPCION_NACIONAL, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END) AS SUM_IMPUESTO_INTERNO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END) AS SUM_PERCEPCION_IVA_NO_CATEGORIZADO, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END) AS SUM_OTROS_TRIBUTOS, 
                              SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END) AS SUM_TOTAL 
                              FROM (" + PARAMETRO_SQL + ") AS T 
                              WHERE ISNULL(CODIGO_PROVINCIA_CLIENTE, 0) = @CODIGO_PROVINCIA"

            Dim row As DataRow

            Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", lvPorProvincias.CheckedItems(i).SubItems(1).Text)
                da.Fill(dt)
                row = dt.Rows(0)
            End Using

            fila = DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1.PROVINCIAS.NewPROVINCIASRow

            fila.CODIGO = lvPorProvincias.CheckedItems(i).SubItems(1).Text
            fila.NOMBRE = lvPorProvincias.CheckedItems(i).SubItems(2).Text

            ' NULL sums from provinces with no invoices become 0, so the TOTAL loop can apply CDec
            ' to every cell.
            fila.SUM_GRAVADO = If(row.IsNull("sum_gravado"), 0D, CDec(row("sum_gravado")))
            fila.SUM_EXENTO = If(row.IsNull("sum_exento"), 0D, CDec(row("sum_exento")))
            fila.SUM_IVA = If(row.IsNull("sum_iva"), 0D, CDec(row("sum_iva")))
            fila.SUM_NO_GRAVADO = If(row.IsNull("sum_no_gravado"), 0D, CDec(row("sum_no_gravado")))
            fila.SUM_PERCEPCION_IVA = If(row.IsNull("sum_percepcion_iva"), 0D, CDec(row("sum_percepcion_iva")))
            fila.SUM_PERCEPCION_IIBB = If(row.IsNull("sum_percepcion_iibb"), 0D, CDec(row("sum_percepcion_iibb")))
            fila.SUM_PERCEPCION_MUNICIPAL = If(row.IsNull("sum_percepcion_municipal"), 0D, CDec(row("sum_percepcion_municipal")))
            fila.SUM_PERCEPCION_NACIONAL = If(row.IsNull("sum_percepcion_nacional"), 0D, CDec(row("sum_percepcion_nacional")))
            fila.SUM_IMPUESTO_INTERNO = If(row.IsNull("sum_impuesto_interno"), 0D, CDec(row("sum_impuesto_interno")))
            fila.SUM_PERCEPCION_IVA_NO_CATEGORIZADO = If(row.IsNull("sum_percepcion_iva_no_categorizado"), 0D, CDec(row("sum_percepcion_iva_no_categorizado")))
            fila.SUM_OTROS_TRIBUTOS = If(row.IsNull("sum_otros_tributos"), 0D, CDec(row("sum_otros_tributos")))
            fila.SUM_TOTAL = If(row.IsNull("sum_total"), 0D, CDec(row("sum_total")))

            DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1.PROVINCIAS.Rows.Add(fila)

        Next


        ' The TOTAL row leaves CODIGO unset. Its numeric cells are zeroed first because a new
        ' row's cells hold DBNull, and CDec on DBNull would throw in the summing loop.
        fila = DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1.PROVINCIAS.NewPROVINCIASRow
        fila.NOMBRE = "TOTAL"

        ' Starting at index 2 skips the first two columns. Every later column is treated as a
        ' Decimal sum, both here and in the loop below.
        For j As Integer = 2 To DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1.PROVINCIAS.Columns.Count - 1
            fila.Item(j) = 0
        Next

        ' The TOTAL row is not yet in the table, so only province rows are added up. For example,
        ' provinces with SUM_TOTAL 100 and 50 give a TOTAL of 150.
        For Each Row As DataSetLI_Listados_movimientos_ventas_facturas_por_provincia.PROVINCIASRow In DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1.PROVINCIAS
            For c As Integer = 2 To DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1.PROVINCIAS.Columns.Count - 1
                fila.Item(c) = CDec(fila.Item(c)) + CDec(Row.Item(c))
            Next
        Next

        DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1.PROVINCIAS.AddPROVINCIASRow(fila)

        dg1.AutoGenerateColumns = False
        ' With AutoGenerateColumns off, only the columns defined on dg1 appear, each bound by its
        ' DataPropertyName.
        dg1.DataSource = DataSetLI_Listados_movimientos_ventas_facturas_por_provincia1.PROVINCIAS

        ' Disabling sorting keeps the TOTAL row last. The colouring below and the RowEnter check
        ' rely on that position.
        For Each dCol As DataGridViewColumn In dg1.Columns
            dCol.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        ' Moves to the first row. When no province was checked, that row is the TOTAL row.
        dg1.CurrentCell = dg1.Rows(0).Cells(0)
    End Sub

    Private Sub frmLI_Listados_movimientos_ventas_facturas_pantalla_por_condicion_iva_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Loads the detail documents for the entered province. The TOTAL row, or a grid holding only
    ''' one row, clears dg2 instead.
    ''' </summary>
    Private Sub dg1_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter

        Dim dt As New DataTable

        If dg1.Rows.Count > 1 Then

            ' The last row is TOTAL, which has no province code to filter by.
            If e.RowIndex < dg1.Rows.Count - 1 Then

                Dim SQL As String = "SELECT * FROM (" + PARAMETRO_SQL + ") AS T
                                 WHERE 
                                 ISNULL(CODIGO_PROVINCIA_CLIENTE, 0) = @CODIGO_PROVINCIA 
                                 ORDER BY 
                                 FECHA, 
                                 NUMERO1, 
                                 TIPO_COMPROBANTE, 
                                 NUMERO2"

                Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                    ' Reads the code from the bound row's dgc1Codigo cell. The query runs again on
                    ' every row change; results are not cached.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", Me.dg1.Rows(e.RowIndex).Cells("dgc1Codigo").Value.ToString())
                    da.Fill(dt)
                    dg2.AutoGenerateColumns = False
                    dg2.DataSource = dt
                    Totaliza()
                End Using
            Else
                dg2.AutoGenerateColumns = False
                dg2.DataSource = Nothing
                Totaliza()
                Exit Sub
            End If
        Else
            dg2.AutoGenerateColumns = False
            dg2.DataSource = Nothing
            Totaliza()
        End If

    End Sub

    ''' <summary>
    ''' Counts the rows currently in dg2, so it must run after each change of dg2.DataSource.
    ''' </summary>
    Private Sub Totaliza()
        RegistrosToolStripStatusLabel2.Text = "REGISTROS: " + dg2.Rows.Count.ToString
    End Sub


End Class
