' Summarizes purchase invoice amounts per jurisdiction, using a query supplied by the caller as
' the row source. On load, each checked jurisdiction in the caller's list view gets one aggregate
' query, and its sums become a row of a typed table. A TOTAL row that adds every amount column is
' then appended, and the table is bound to the upper grid. Entering a jurisdiction row re-runs the
' base query filtered to that code and shows its detail lines in the lower grid. The caller must
' set lvPorJurisdiccion and PARAMETRO_SQL before the form loads.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmLI_Listados_movimientos_compras_facturas_por_jurisdiccion

    ''' <summary>
    ''' Each checked item supplies one jurisdiction: subitem 1 holds its code and subitem 2 its
    ''' name.
    ''' </summary>
    Public lvPorJurisdiccion As ListView
    ''' <summary>
    ''' Query text that both queries wrap as derived table T; it must return CODIGO_JURISDICCION,
    ''' the summed amount columns and the ordering columns.
    ''' </summary>
    Public PARAMETRO_SQL As String

    Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim ds As New DataSetListados_movimientos_compras_facturas_por_provincia
        Dim drPROVINICA As DataSetListados_movimientos_compras_facturas_por_provincia.PROVINICASRow
        Dim i As Int32
        Dim cadena_sql As String


        For i = 0 To lvPorJurisdiccion.CheckedItems.Count - 1

            Dim dt As New DataTable
            Dim dr As DataRow
            ' ISNULL on the code maps rows with no jurisdiction to 0, so a checked code of 0
            ' gathers them. ISNULL on each sum yields 0 instead of null when nothing matches,
            ' which keeps the CDec calls below from failing. CANTIDAD_REGISTROS is read but never
            ' copied into the table.
            cadena_sql = "SELECT 
             COUNT(*) AS CANTIDAD_REGISTROS,
             ISNULL(SUM(IMPORTE_GRAVADO), 0) AS SUM_GRAVADO, 
             ISNULL(SUM(IMPORTE_IVA), 0) As SUM_IVA,
             ISNULL(SUM(IMPORTE_EXENTO), 0) AS SUM_EXENTO, 
             ISNULL(SUM(IMPORTE_NO_GRAVADO), 0) As SUM_NO_GRAVADO,
             ISNULL(SUM(IMPORTE_PERCEPCION_IVA), 0) AS SUM_PERCEPCION_IVA, 
             ISNULL(SUM(IMPORTE_PERCEPCION_IIBB), 0) As SUM_PERCEPCION_IIBB,
             ISNULL(SUM(IMPORTE_PERCEPCION_MUNICIPAL), 0) AS SUM_PERCEPCION_MUNICIPAL, 
             ISNULL(SUM(IMPORTE_PERCEPCION_NACIONAL), 0) As SUM_PERCEPCION_NACIONAL,
             ISNULL(SUM(IMPORTE_IMPUESTOS_INTERNOS), 0) AS SUM_IMPUESTO_INTERNO, 
             ISNULL(SUM(IMPORTE_PAGO_A_CUENTA_IVA), 0) As SUM_PAGO_A_CUENTA_IVA,
             ISNULL(SUM(IMPORTE_OTROS_TRIBUTOS), 0) AS SUM_OTROS_TRIBUTOS, 
             ISNULL(SUM(IMPORTE_TOTAL), 0) AS SUM_TOTAL  
             FROM (" & PARAMETRO_SQL & ") AS T 
             WHERE 
             ISNULL(CODIGO_JURISDICCION, 0) = @CODIGO"

            Using da As New SqlDataAdapter(cadena_sql, CADENA_CONEXION_SQLSERVER)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", lvPorJurisdiccion.CheckedItems.Item(i).SubItems(1).Text)
                da.Fill(dt)
                ' An aggregate without GROUP BY returns exactly one row, so row 0 exists even when
                ' no invoice matches.
                dr = dt.Rows.Item(0)
            End Using
            drPROVINICA = ds.PROVINICAS.NewPROVINICASRow
            ' Int16.Parse throws if the code text is not numeric or falls outside -32768 to 32767.
            drPROVINICA.CODIGO = Int16.Parse(lvPorJurisdiccion.CheckedItems.Item(i).SubItems(1).Text)
            drPROVINICA.NOMBRE = lvPorJurisdiccion.CheckedItems.Item(i).SubItems(2).Text
            drPROVINICA.SUM_GRAVADO = CDec(dr("sum_gravado"))
            drPROVINICA.SUM_IVA = CDec(dr("sum_iva"))
            drPROVINICA.SUM_EXENTO = CDec(dr("sum_exento"))
            drPROVINICA.SUM_NO_GRAVADO = CDec(dr("sum_no_gravado"))
            drPROVINICA.SUM_PERCEPCION_IVA = CDec(dr("sum_percepcion_iva"))
            drPROVINICA.SUM_PERCEPCION_IIBB = CDec(dr("sum_percepcion_iibb"))
            drPROVINICA.SUM_PERCEPCION_MUNICIPAL = CDec(dr("sum_percepcion_municipal"))
            drPROVINICA.SUM_PERCEPCION_NACIONAL = CDec(dr("sum_percepcion_nacional"))
            drPROVINICA.SUM_IMPUESTO_INTERNO = CDec(dr("sum_impuesto_interno"))
            drPROVINICA.SUM_PAGO_A_CUENTA_IVA = CDec(dr("sum_pago_a_cuenta_iva"))
            drPROVINICA.SUM_OTROS_TRIBUTOS = CDec(dr("sum_otros_tributos"))
            drPROVINICA.SUM_TOTAL = CDec(dr("sum_total"))

            ds.PROVINICAS.AddPROVINICASRow(drPROVINICA)
        Next
        drPROVINICA = ds.PROVINICAS.NewPROVINICASRow
        drPROVINICA.CODIGO = ""
        drPROVINICA.NOMBRE = "TOTAL"

        Dim j As Int32
        ' Starting at 2 skips CODIGO and NOMBRE and treats every later column as numeric; zeroing
        ' first gives the addition a starting value.
        For j = 2 To ds.PROVINICAS.Columns.Count - 1
            drPROVINICA(j) = 0
        Next

        ' The TOTAL row is not yet in the table, so it is never added to itself; for example,
        ' SUM_IVA values of 100 and 50 give a total of 150.
        For Each dr2 As DataSetListados_movimientos_compras_facturas_por_provincia.PROVINICASRow In ds.PROVINICAS
            For j = 2 To ds.PROVINICAS.Columns.Count - 1
                drPROVINICA(j) = CDec(drPROVINICA(j)) + CDec(dr2(j))
            Next
        Next

        ds.PROVINICAS.AddPROVINICASRow(drPROVINICA)

        dg1.AutoGenerateColumns = False
        dg1.DataSource = ds.PROVINICAS

        For Each dgc As DataGridViewColumn In dg1.Columns
            dgc.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' The TOTAL row was appended last, so the last grid row gets the total colors.
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL

        dg1.CurrentCell = dg1.Rows(0).Cells(0)

    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click

        Close()

    End Sub

    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter

        Dim dt As New DataTable

        ' With only the TOTAL row present, the detail grid is bound to an empty table.
        If dg1.Rows.Count > 1 Then
            ' The last row is TOTAL, whose code is empty, so the detail grid is unbound instead of
            ' queried.
            If e.RowIndex < dg1.Rows.Count - 1 Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim cadena_sql As String = "SELECT * FROM (" & PARAMETRO_SQL & ") AS T
                    WHERE 
                    ISNULL(CODIGO_JURISDICCION, 0) = @CODIGO 
                    ORDER BY 
                    FECHA_CONTABLE, 
                    NOMBRE, 
                    TIPO_COMPROBANTE, 
                    NUMERO1, 
                    NUMERO2"
                    Using da As New SqlDataAdapter(cadena_sql, cn)
                        ' The code comes from the grid's bound code column, so detail rows match
                        ' the aggregate filter on the same code.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", dg1.Rows(e.RowIndex).Cells("dgc1Codigo").Value.ToString)
                        dt.Rows.Clear()
                        da.Fill(dt)
                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = dt
                    End Using
                End Using
            Else
                dt.Rows.Clear()
                dg2.AutoGenerateColumns = False
                dg2.DataSource = Nothing
            End If
        Else
            dt.Rows.Clear()
            dg2.AutoGenerateColumns = False
            dg2.DataSource = dt
        End If

        ' The count reflects whatever the detail grid now shows, and is 0 after it is cleared or
        ' unbound.
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg2.Rows.Count

    End Sub

End Class
