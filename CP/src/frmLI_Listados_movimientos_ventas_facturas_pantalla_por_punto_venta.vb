' Shows per-point-of-sale sales invoice totals for a date range and, below them, the invoices of
' whichever point of sale is selected. On load, one aggregate query per point of sale fills the
' summary table, and a TOTAL row is appended last. Setting the current cell then raises RowEnter,
' which queries the detail rows for the selected point of sale into a second grid and refreshes
' the record count. The public fields must be set by the caller before the form loads, since both
' queries read them.
Imports GalteMex

Public Class frmLI_Listados_movimientos_ventas_facturas_pantalla_por_punto_venta

    ''' <summary>
    ''' Points of sale to summarise; each row's NUMERO1 drives one aggregate query.
    ''' </summary>
    Public PARAMETROS_DATATABLE_PUNTOS_VENTA As DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.PUNTOS_DE_VENTADataTable
    Public fecha_desde As Date
    Public fecha_hasta As Date
    ''' <summary>
    ''' Appended verbatim after a trailing AND in both queries, so it must hold a complete boolean
    ''' condition.
    ''' </summary>
    Public SQL_WHERE As String


    ''' <summary>
    ''' Summary rows, one per point of sale, plus the TOTAL row added last.
    ''' </summary>
    Dim dtDATAGRID1 As New DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.DATAGRID1DataTable
    ''' <summary>
    ''' Reused for every selected point of sale; its columns come from the first Fill and rows are
    ''' cleared before each refill.
    ''' </summary>
    Dim dtDATAGRID2 As New DataTable


    Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '        dg1
        dg1.AutoGenerateColumns = False
        dg1.DataSource = PARAMETROS_DATATABLE_PUNTOS_VENTA
        For Each cy_PUNTO_VENTA As DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.PUNTOS_DE_VENTARow In PARAMETROS_DATATABLE_PUNTOS_VENTA.Rows


            ' Comprobante ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim dtNumero_documento As New DataTable
            Dim drNumero_documento As DataRow
            ' Runs once per point of sale, each time with its own connection.
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                ' Voided invoices (ANULADO <> 0) add 0 to each sum, so they are still selected but
                ' never counted.
                Dim SQL As String = "" _
                  & "SELECT " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END) AS SUM_GRAVADO, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END) AS SUM_EXENTO, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IVA ELSE 0 END) AS SUM_IVA, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END) AS SUM_NO_GRAVADO, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END) AS SUM_PERCEPCION_IVA, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END) AS SUM_PERCEPCION_IIBB, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END) AS SUM_PERCEPCION_MUNICIPAL, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END) AS SUM_PERCEPCION_NACIONAL, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END) AS SUM_IMPUESTO_INTERNO, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END) AS SUM_PERCEPCION_IVA_NO_CATEGORIZADO, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END) AS SUM_OTROS_TRIBUTOS, " _
                  & "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END) AS SUM_TOTAL " _
                  & "FROM LI_VENTAS_FACTURAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND NUMERO1 = @NUMERO1 AND FECHA >= @FECHA_DESDE AND FECHA <= @FECHA_HASTA AND " & SQL_WHERE
                Using da As New SqlClient.SqlDataAdapter(SQL, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@NUMERO1", cy_PUNTO_VENTA.NUMERO1)
                    ' Dates are sent as yyyyMMdd strings and both ends of the range are inclusive.
                    da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(fecha_desde, "yyyyMMdd"))
                    da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta, "yyyyMMdd"))

                    da.Fill(dtNumero_documento)
                    ' An aggregate with no GROUP BY always returns exactly one row, so Rows(0)
                    ' exists even when no invoice matches.
                    drNumero_documento = dtNumero_documento.Rows(0)
                    For Each dcNumero_documento As DataColumn In dtNumero_documento.Columns
                        ' With no matching invoices every SUM is NULL; zeroing them lets the typed
                        ' assignments below and the later CDec totals work.
                        If IsDBNull(drNumero_documento(dcNumero_documento)) Then drNumero_documento(dcNumero_documento) = 0
                    Next

                End Using ' da As New SqlClient.SqlDataAdapter(SQL, cn)
            End Using ' Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            ''datagrid'''''''''''
            Dim drX As DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.DATAGRID1Row = Me.dtDATAGRID1.NewDATAGRID1Row
            ' Pads to five digits for display, e.g. 3 becomes "00003"; RowEnter later sends this
            ' text back as the NUMERO1 parameter.
            drX.NUMERO1 = Format(cy_PUNTO_VENTA.NUMERO1, "00000")
            drX.SUM_GRAVADO = drNumero_documento("sum_gravado")
            drX.SUM_EXENTO = drNumero_documento("sum_exento")
            drX.SUM_IVA = drNumero_documento("sum_iva")
            drX.SUM_NO_GRAVADO = drNumero_documento("sum_no_gravado")
            drX.SUM_PERCEPCION_IVA = drNumero_documento("sum_percepcion_iva")
            drX.SUM_PERCEPCION_IIBB = drNumero_documento("sum_percepcion_iibb")
            drX.SUM_PERCEPCION_MUNICIPAL = drNumero_documento("sum_percepcion_municipal")
            drX.SUM_PERCEPCION_NACIONAL = drNumero_documento("sum_percepcion_nacional")
            drX.SUM_IMPUESTO_INTERNO = drNumero_documento("sum_impuesto_interno")
            drX.SUM_PERCEPCION_IVA_NO_CATEGORIZADO = drNumero_documento("sum_percepcion_iva_no_categorizado")
            drX.SUM_OTROS_TRIBUTOS = drNumero_documento("sum_otros_tributos")
            drX.SUM_TOTAL = drNumero_documento("sum_total")
            dtDATAGRID1.Rows.Add(drX)

        Next


        'fila de total
        Dim drTOTAL As DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.DATAGRID1Row = Me.dtDATAGRID1.NewDATAGRID1Row
        drTOTAL.NUMERO1 = "TOTAL"
        ' Column 0 holds NUMERO1 text, so only columns from index 1 are numeric and get summed.
        For iC As Integer = 1 To dtDATAGRID1.Columns.Count - 1
            drTOTAL(iC) = 0
        Next

        ' drTOTAL is added only after this loop, so it never sums itself.
        For Each drTMP As DataSetLI_Listados_movimientos_ventas_facturas_por_punto_venta.DATAGRID1Row In dtDATAGRID1.Rows
            For iC As Integer = 1 To dtDATAGRID1.Columns.Count - 1
                drTOTAL(iC) = CDec(drTOTAL(iC)) + CDec(drTMP(iC))
            Next
        Next
        dtDATAGRID1.Rows.Add(drTOTAL)

        dg1.AutoGenerateColumns = False
        dg1.DataSource = dtDATAGRID1
        'Evito el sort automatico
        For Each dgc As DataGridViewColumn In dg1.Columns
            ' Sorting stays off so the TOTAL row remains the last row, which the styling below and
            ' RowEnter both rely on.
            dgc.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL


        ' Selecting the first row raises RowEnter, which loads its detail rows. There is always at
        ' least the TOTAL row here.
        dg1.CurrentCell = dg1.Rows(0).Cells(0)
    End Sub

    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        ' A count of 1 means only the TOTAL row exists, with no point of sale to show details for.
        If dg1.Rows.Count > 1 Then
            'dg2
            If e.RowIndex < dg1.Rows.Count - 1 Then

                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' The base SELECT comes from oLI_VENTAS_FACTURAS, and this code adds the same
                    ' filters as the summary query, ordered by date, point of sale, document type
                    ' and NUMERO2.
                    Dim SQL As String = oLI_VENTAS_FACTURAS.SQL _
                    & " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT" _
                    & " AND LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA AND LI_VENTAS_FACTURAS.NUMERO1 = @NUMERO1 AND " & SQL_WHERE & " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"

                    Using da As New SqlClient.SqlDataAdapter(SQL, cn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(fecha_desde, "yyyyMMdd"))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta, "yyyyMMdd"))
                        ' Takes the point of sale from the entered row's padded text, not from
                        ' PARAMETROS_DATATABLE_PUNTOS_VENTA.
                        da.SelectCommand.Parameters.AddWithValue("@NUMERO1", dg1.Rows(e.RowIndex).Cells("dgc1Numero1").Value.ToString)

                        ' Fill appends to existing rows, so without this clear the previous point
                        ' of sale's invoices would stay in the grid.
                        dtDATAGRID2.Rows.Clear()

                        da.Fill(dtDATAGRID2)

                        dg2.AutoGenerateColumns = False
                        dg2.DataSource = dtDATAGRID2

                        Totaliza()
                    End Using
                End Using
            Else
                dtDATAGRID2.Rows.Clear()
                dg2.AutoGenerateColumns = False
                ' Unbinding leaves dg2 empty for the TOTAL row, and Totaliza reports 0.
                dg2.DataSource = Nothing
                Totaliza()
            End If
        Else
            dtDATAGRID2.Rows.Clear()
            dg2.AutoGenerateColumns = False
            dg2.DataSource = dtDATAGRID2
            Totaliza()
        End If


    End Sub

    Private Sub Totaliza()
        ' Counts the rows currently in dtDATAGRID2, so it must run after every refill or clear.
        RegistrosToolStripStatusLabel2.Text = "REGISTROS: " & dtDATAGRID2.Rows.Count.ToString
    End Sub

    Private Sub frmLI_Listados_movimientos_ventas_facturas_pantalla_por_punto_venta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form from any focused control that passes the key to this handler.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

End Class
