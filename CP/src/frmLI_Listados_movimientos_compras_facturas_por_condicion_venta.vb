' Summarizes purchase invoices by sale condition. On load it runs one aggregate query per checked
' entry of lvPorCondicionVenta against the SQL text in PARAMETRO_SQL, adds a grand-total row, and
' binds the result to dg1. Entering a dg1 row reruns that SQL filtered by the row's condition and
' shows the matching records in dg2. Both public fields must be set before the form loads. The SQL
' text must expose CONDICION_VENTA and the IMPORTE_ columns, because it is used as derived table
' T.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports GalteMex
Public Class frmLI_Listados_movimientos_compras_facturas_por_condicion_venta
    ''' <summary>
    ''' Each checked item supplies the condition code in subitem 1 and its description in subitem 2.
    ''' </summary>
    Public lvPorCondicionVenta As ListView
    ''' <summary>
    ''' The SELECT text is pasted verbatim as a subquery into both the summary query and the detail
    ''' query.
    ''' </summary>
    Public PARAMETRO_SQL As String

    Private Sub frmLI_Listados_movimientos_compras_facturas_por_condicion_venta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oDsListados_movimientos_compras_facturas_por_condicion_venta As New DataSetListados_movimientos_compras_facturas_por_condicion_venta
        Dim oCONDICIONES_VENTARow As DataSetListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTARow
        ' Builds one CONDICIONES_VENTA row per checked item, in checked order, with its own
        ' connection and query.
        For indice As Integer = 0 To Me.lvPorCondicionVenta.CheckedItems.Count - 1
            Dim dt As New DataTable
            Dim dr As DataRow
            Using oSQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                ' An aggregate with no GROUP BY always returns one row, so Rows(0) exists. With no
                ' matches COUNT is 0 and every SUM is NULL.
                Dim sSQL As String = "SELECT COUNT(*) AS CANTIDAD_REGISTROS, SUM(IMPORTE_GRAVADO) AS SUM_GRAVADO, SUM(IMPORTE_IVA) AS SUM_IVA, SUM(IMPORTE_EXENTO) AS SUM_EXENTO, SUM(IMPORTE_NO_GRAVADO) AS SUM_NO_GRAVADO, SUM(IMPORTE_PERCEPCION_IVA) AS SUM_PERCEPCION_IVA, SUM(IMPORTE_PERCEPCION_IIBB) AS SUM_PERCEPCION_IIBB, SUM(IMPORTE_PERCEPCION_MUNICIPAL) AS SUM_PERCEPCION_MUNICIPAL, SUM(IMPORTE_PERCEPCION_NACIONAL) AS SUM_PERCEPCION_NACIONAL, SUM(IMPORTE_IMPUESTOS_INTERNOS) AS SUM_IMPUESTO_INTERNO, SUM(IMPORTE_PAGO_A_CUENTA_IVA) AS SUM_PAGO_A_CUENTA_IVA, SUM(IMPORTE_OTROS_TRIBUTOS) AS SUM_OTROS_TRIBUTOS, SUM(IMPORTE_TOTAL) AS SUM_TOTAL FROM (" & Me.PARAMETRO_SQL & ") AS T WHERE CONDICION_VENTA = @CONDICION_VENTA"
                Using oSQLDataAdapter As New SqlDataAdapter(sSQL, oSQLConnection)
                    ' The code is sent as text here but parsed as a Byte below, so a code outside
                    ' 0–255 fails only after the query has run.
                    oSQLDataAdapter.SelectCommand.Parameters.AddWithValue("@CONDICION_VENTA", Me.lvPorCondicionVenta.CheckedItems(indice).SubItems(1).Text)
                    oSQLDataAdapter.Fill(dt)
                    dr = dt.Rows(0)
                End Using
            End Using
            oCONDICIONES_VENTARow = oDsListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTA.NewCONDICIONES_VENTARow
            oCONDICIONES_VENTARow.TIPO = Byte.Parse(Me.lvPorCondicionVenta.CheckedItems(indice).SubItems(1).Text)
            oCONDICIONES_VENTARow.DESCRIPCION = Me.lvPorCondicionVenta.CheckedItems(indice).SubItems(2).Text
            ' If no records match, the sum fields stay DBNull, and the total loop skips them.
            If CInt(dr("CANTIDAD_REGISTROS")) > 0 Then
                oCONDICIONES_VENTARow.SUM_GRAVADO = dr("sum_gravado")
                oCONDICIONES_VENTARow.SUM_IVA = dr("sum_iva")
                oCONDICIONES_VENTARow.SUM_EXENTO = dr("sum_exento")
                oCONDICIONES_VENTARow.SUM_NO_GRAVADO = dr("sum_no_gravado")
                oCONDICIONES_VENTARow.SUM_PERCEPCION_IVA = dr("sum_percepcion_iva")
                oCONDICIONES_VENTARow.SUM_PERCEPCION_IIBB = dr("sum_percepcion_iibb")
                oCONDICIONES_VENTARow.SUM_PERCEPCION_MUNICIPAL = dr("sum_percepcion_municipal")
                oCONDICIONES_VENTARow.SUM_PERCEPCION_NACIONAL = dr("sum_percepcion_nacional")
                oCONDICIONES_VENTARow.SUM_IMPUESTO_INTERNO = dr("sum_impuesto_interno")
                oCONDICIONES_VENTARow.SUM_PAGO_A_CUENTA_IVA = dr("sum_pago_a_cuenta_iva")
                oCONDICIONES_VENTARow.SUM_OTROS_TRIBUTOS = dr("sum_otros_tributos")
                oCONDICIONES_VENTARow.SUM_TOTAL = dr("sum_total")
            End If
            oDsListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTA.AddCONDICIONES_VENTARow(oCONDICIONES_VENTARow)
        Next
        ' Builds the grand-total row, which is filled before it is added to the table.
        oCONDICIONES_VENTARow = oDsListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTA.NewCONDICIONES_VENTARow()
        oCONDICIONES_VENTARow.TIPO = ""
        oCONDICIONES_VENTARow.DESCRIPCION = "TOTAL"
        ' Columns from index 2 onward are taken to be the numeric sums, after TIPO and
        ' DESCRIPCION, and start at zero.
        For i As Integer = 2 To oDsListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTA.Columns.Count - 1
            oCONDICIONES_VENTARow.Item(i) = 0
        Next
        ' Only the per-condition rows are in the table at this point, so the total does not count
        ' itself. For example, SUM_TOTAL values of 100 and DBNull give a total of 100.
        For Each otRow As DataSetListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTARow In oDsListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTA
            For i As Integer = 2 To oDsListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTA.Columns.Count - 1
                If Not IsDBNull(otRow.Item(i)) Then oCONDICIONES_VENTARow.Item(i) = CDec(oCONDICIONES_VENTARow.Item(i)) + CDec(otRow.Item(i))
            Next
        Next
        oDsListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTA.AddCONDICIONES_VENTARow(oCONDICIONES_VENTARow)
        Me.dg1.AutoGenerateColumns = False
        Me.dg1.DataSource = oDsListados_movimientos_compras_facturas_por_condicion_venta.CONDICIONES_VENTA
        For Each col As DataGridViewColumn In Me.dg1.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' The total row is the last grid row, and only that row gets the total colours.
        Me.dg1.Rows(Me.dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
        Me.dg1.Rows(Me.dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL
        ' If nothing was checked, row 0 is the total row itself.
        Me.dg1.CurrentCell = Me.dg1.Rows(0).Cells(0)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the detail records for the condition of the entered summary row into dg2, then shows
    ''' their count.
    ''' </summary>
    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        Dim dt As New DataTable
        ' A single row means only the total row exists, so dg2 is bound to an empty table.
        If Me.dg1.Rows.Count > 1 Then
            ' The last row is the total row, which has no condition of its own, so dg2 is unbound
            ' instead of queried.
            If e.RowIndex < Me.dg1.Rows.Count - 1 Then
                Using oSQLConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oSQLConnection.Open()
                    Dim sSQL As String = "SELECT * FROM (" & Me.PARAMETRO_SQL & ") AS T WHERE CONDICION_VENTA = @CONDICION_VENTA"
                    Using SQLDataAdapter1 As New SqlDataAdapter(sSQL, oSQLConnection)
                        ' The filter value comes from the TIPO column shown as dgc1Tipo and is
                        ' converted to text.
                        SQLDataAdapter1.SelectCommand.Parameters.AddWithValue("@CONDICION_VENTA", Me.dg1.Rows(e.RowIndex).Cells("dgc1Tipo").Value.ToString)
                        dt.Rows.Clear()
                        SQLDataAdapter1.Fill(dt)
                        Me.dg2.AutoGenerateColumns = False
                        Me.dg2.DataSource = dt
                    End Using
                End Using
            Else
                dt.Rows.Clear()
                Me.dg2.AutoGenerateColumns = False
                Me.dg2.DataSource = Nothing
            End If
        Else
            dt.Rows.Clear()
            Me.dg2.AutoGenerateColumns = False
            Me.dg2.DataSource = dt
        End If
        ' The label shows the dg2 row count; when dg2 is unbound, that count is zero.
        Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & Me.dg2.Rows.Count
    End Sub
End Class
