Imports GalteMex

''' <summary>
''' Form that lists sales-invoice totals per client VAT condition type in dg1, one row per type plus
''' a final TOTAL row, and shows the matching invoices in dg2 when a type row is entered; the caller
''' must fill the public fields before the form loads.
''' </summary>
Public Class frmLI_Listados_movimientos_ventas_facturas_pantalla_por_condicion_iva

  ''' <summary>
  ''' Condition types supplied by the caller; Load runs one aggregate query per row of this table,
  ''' in its row order.
  ''' </summary>
  Public PARAMETRO_DATATABLE_TIPOS_CONDICION_IVA As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.TIPOS_CONDICION_IVA_CLIENTEDataTable
  ''' <summary>
  ''' Appended after " AND " in both queries, so it must hold a non-empty predicate over
  ''' LI_VENTAS_FACTURAS columns.
  ''' </summary>
  Public SQL_WHERE As String
  ''' <summary>
  ''' Inclusive date range, passed to SQL as yyyyMMdd strings.
  ''' </summary>
  Public fecha_desde, fecha_hasta As Date
  Private dtDATAGRID1 As New DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.DataGrid1DataTable
  ''' <summary>
  ''' Untyped table that each Fill gives the columns of oLI_VENTAS_FACTURAS.SQL; it is reused for
  ''' every detail query.
  ''' </summary>
  Private dtDATAGRID2 As New DataTable

  ''' <summary>
  ''' Builds dtDATAGRID1 from the per-type sums, appends a summed TOTAL row, then binds and styles
  ''' dg1.
  ''' </summary>
  Private Sub frmListadosMovimientosMovimientoValores_pantalla_pantalla_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    dg1.AutoGenerateColumns = False
    dg1.DataSource = PARAMETRO_DATATABLE_TIPOS_CONDICION_IVA

    Dim rowGrid1 As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.DataGrid1Row
    Dim dRow As DataRow

    For Each FilaOrigen As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.TIPOS_CONDICION_IVA_CLIENTERow In PARAMETRO_DATATABLE_TIPOS_CONDICION_IVA.Rows

      Dim dt As New DataTable

      Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        Dim strComando As String = ""
        strComando &= "SELECT "
        ' Annulled invoices still match the filter but add 0, so they never change a sum.
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_GRAVADO ELSE 0 END) AS SUM_GRAVADO, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_EXENTO ELSE 0 END) AS SUM_EXENTO, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IVA ELSE 0 END) AS SUM_IVA, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_NO_GRAVADO ELSE 0 END) AS SUM_NO_GRAVADO, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA ELSE 0 END) AS SUM_PERCEPCION_IVA, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IIBB ELSE 0 END) AS SUM_PERCEPCION_IIBB, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_MUNICIPAL ELSE 0 END) AS SUM_PERCEPCION_MUNICIPAL, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_NACIONAL ELSE 0 END) AS SUM_PERCEPCION_NACIONAL, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_IMPUESTOS_INTERNOS ELSE 0 END) AS SUM_IMPUESTO_INTERNO, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_PERCEPCION_IVA_NO_CATEGORIZADO ELSE 0 END) AS SUM_PERCEPCION_IVA_NO_CATEGORIZADO, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_OTROS_TRIBUTOS ELSE 0 END) AS SUM_OTROS_TRIBUTOS, "
        strComando &= "SUM(CASE WHEN ANULADO = 0 THEN IMPORTE_TOTAL ELSE 0 END) AS SUM_TOTAL"
        strComando &= " FROM LI_VENTAS_FACTURAS WHERE "
        strComando &= "REGISTRO_CUIT = @REGISTRO_CUIT"
        strComando &= " AND TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA"
        strComando &= " AND FECHA >= @FECHA_DESDE"
        strComando &= " AND FECHA <= @FECHA_HASTA"
        strComando &= " AND " & SQL_WHERE
        Using da As New SqlClient.SqlDataAdapter(strComando, cn)
          da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
          da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", FilaOrigen.TIPO)
          da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(fecha_desde, "yyyyMMdd"))
          da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta, "yyyyMMdd"))
          da.Fill(dt)
        End Using
        ' An aggregate without GROUP BY always returns exactly one row, so Rows(0) exists. With no
        ' matching invoices every SUM is NULL, and the NULLs are replaced by 0D so the typed
        ' assignments below do not fail. For example, a type with no invoices in the range gets
        ' all twelve sums set to 0.
        dRow = dt.Rows(0)
        For Each col As DataColumn In dt.Columns
          If IsDBNull(dRow(col)) Then dRow(col) = 0D
        Next
      End Using

      'poner los datos en el dtDATAGRID
      rowGrid1 = dtDATAGRID1.NewDataGrid1Row
      rowGrid1.TIPO = FilaOrigen.TIPO
      rowGrid1.DESCRIPCION = FilaOrigen.DESCRIPCION
      ' DataRow lookup by name falls back to a case-insensitive match, so lowercase names find the
      ' uppercase aliases.
      rowGrid1.SUM_GRAVADO = dRow("sum_gravado")
      rowGrid1.SUM_EXENTO = dRow("sum_exento")
      rowGrid1.SUM_IVA = dRow("sum_iva")
      rowGrid1.SUM_NO_GRAVADO = dRow("sum_no_gravado")
      rowGrid1.SUM_PERCEPCION_IVA = dRow("sum_percepcion_iva")
      rowGrid1.SUM_PERCEPCION_IIBB = dRow("sum_percepcion_iibb")
      rowGrid1.SUM_PERCEPCION_MUNICIPAL = dRow("sum_percepcion_municipal")
      rowGrid1.SUM_PERCEPCION_NACIONAL = dRow("sum_percepcion_nacional")
      rowGrid1.SUM_IMPUESTO_INTERNO = dRow("sum_impuesto_interno")
      rowGrid1.SUM_PERCEPCION_IVA_NO_CATEGORIZADO = dRow("sum_percepcion_iva_no_categorizado")
      rowGrid1.SUM_OTROS_TRIBUTOS = dRow("sum_otros_tributos")
      rowGrid1.SUM_TOTAL = dRow("sum_total")
      dtDATAGRID1.Rows.Add(rowGrid1)

    Next

    'añadir fila de total
    rowGrid1 = dtDATAGRID1.NewDataGrid1Row
    rowGrid1.DESCRIPCION = "TOTAL"
    ' Assumes columns 0 and 1 are TIPO and DESCRIPCION and every column from index 2 on is a
    ' numeric sum. Seeding them with 0 keeps CDec from meeting DBNull in the first addition.
    For index As Integer = 2 To dtDATAGRID1.Columns.Count - 1
      rowGrid1(index) = 0
    Next
    ' The TOTAL row is not added yet, so only type rows are summed. For example, SUM_TOTAL values
    ' of 100 and 50 give 150.
    For Each row As DataSetLI_Listados_movimientos_ventas_facturas_por_condicion_iva.DataGrid1Row In dtDATAGRID1.Rows
      For index As Integer = 2 To dtDATAGRID1.Columns.Count - 1
        rowGrid1(index) = CDec(rowGrid1(index)) + CDec(row(index))
      Next
    Next
    dtDATAGRID1.Rows.Add(rowGrid1)

    dg1.AutoGenerateColumns = False
    dg1.DataSource = dtDATAGRID1
    For Each column As DataGridViewColumn In dg1.Columns
      column.SortMode = DataGridViewColumnSortMode.NotSortable
    Next
    ' The TOTAL row was added last, so the last grid row is the one that gets the total colors.
    dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.BackColor = CONST_COLOR_BACKCOLOR_TOTAL
    dg1.Rows(dg1.Rows.Count - 1).DefaultCellStyle.ForeColor = CONST_COLOR_FORECOLOR_TOTAL
    ' Setting the current cell raises RowEnter for row 0, which loads its invoices into dg2.
    dg1.CurrentCell = dg1.Rows(0).Cells(0)

  End Sub

  ''' <summary>
  ''' Loads the invoices of the entered type into dg2. Entering the TOTAL row, or a grid with fewer
  ''' than two rows, leaves dg2 empty.
  ''' </summary>
  Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter

    If dg1.Rows.Count > 1 Then
      ' The last row is the TOTAL row, which has no TIPO to filter by.
      If e.RowIndex < dg1.Rows.Count - 1 Then
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
          cn.Open()
          Dim strComando As String = ""
          strComando &= oLI_VENTAS_FACTURAS.SQL
          strComando &= " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT"
          strComando &= " AND LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE"
          strComando &= " AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA"
          strComando &= " AND LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA"
          strComando &= " AND " & SQL_WHERE
          strComando &= " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.NUMERO1, LI_VENTAS_FACTURAS.TIPO_COMPROBANTE, LI_VENTAS_FACTURAS.NUMERO2"
          Using da As New SqlClient.SqlDataAdapter(strComando, cn)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(fecha_desde, "yyyyMMdd"))
            da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(fecha_hasta, "yyyyMMdd"))
            ' The condition type is taken from the grid cell of the entered row and not from
            ' dtDATAGRID1.
            da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", dg1.Rows(e.RowIndex).Cells("dgc1Tipo").Value.ToString)
            ' Fill appends to existing rows, so the table is cleared first; otherwise the invoices
            ' of earlier types would pile up.
            dtDATAGRID2.Rows.Clear()
            da.Fill(dtDATAGRID2)
            dg2.AutoGenerateColumns = False
            dg2.DataSource = dtDATAGRID2
            Totaliza()
            ' Leaving here skips the fallback block at the end of the method.
            Exit Sub
          End Using
        End Using
      Else
        dtDATAGRID2.Rows.Clear()
        dg2.AutoGenerateColumns = False
        ' Unbinding shows no columns. Because the table was cleared, Totaliza reports 0.
        dg2.DataSource = Nothing
        Totaliza()
        Exit Sub
      End If
    End If

    ' Reached only when dg1 has one row or none.
    dtDATAGRID2.Rows.Clear()
    dg2.AutoGenerateColumns = False
    dg2.DataSource = dtDATAGRID2
    Totaliza()

  End Sub

  ''' <summary>
  ''' Shows how many invoice rows dtDATAGRID2 currently holds, so it is called after every change to
  ''' that table.
  ''' </summary>
  Private Sub Totaliza()
    RegistrosToolStripStatusLabel2.Text = "REGISTROS: " & dtDATAGRID2.Rows.Count.ToString
  End Sub

  Private Sub frmLI_Listados_movimientos_ventas_facturas_pantalla_por_condicion_iva_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
    ' Escape closes the form.
    If e.KeyCode = Keys.Escape Then
      Me.Close()
    End If
  End Sub

End Class
