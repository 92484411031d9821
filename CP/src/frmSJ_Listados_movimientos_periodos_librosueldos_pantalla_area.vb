Imports Sylania_Mensajes_Pantalla.Mensaje
Imports GalteMex.Module1
Imports System.Data.SqlClient


''' <summary>
''' Shows, for one area chosen in lv, the employees paid within the desde to hasta period range. For
''' the dg1 row entered, it also shows that employee's concept totals summed over the same range.
''' Picking an area fills dg1, and entering a row of dg1 fills dg2 and the six total boxes. Both
''' queries filter on REGISTRO_CUIT, the area code from the second list column and the same period
''' bounds, so the two grids describe the same slice of data.
''' </summary>
Public Class frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_area

    ''' <summary>
    ''' Must be set before an area is picked; both bound the period range of each query.
    ''' </summary>
    Public desde As String
    Public hasta As String

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the employee grid for the area picked in lv. Since dg1 is emptied first, dg2 and
    ''' the totals are refreshed only by dg1_RowEnter once a row of the new list is entered.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        'Carga Libro de sueldos
        Dim dtlibro As New DataTable

        dg1.AutoGenerateColumns = False
        ' Cleared first so the previous area's employees are never shown next to a new selection.
        dg1.DataSource = Nothing

        RegistrosToolStripStatusLabel.Text = "Registros: "

        ' The list also raises this event while one selection is being replaced by another; with
        ' nothing selected the grid stays empty and the label reads just "Registros: ".
        If lv.SelectedItems.Count <> 0 Then
            Dim lvi As ListViewItem = lv.SelectedItems(0)

            ' Each receipt's year and month are joined as the year, a '/', and the month padded to
            ' two digits, so month 4 becomes '04'. The result is compared as a string to the
            ' bounds, which orders correctly only when GetPeriodoYYYYMM returns that same layout.
            ' EXISTS keeps only receipts carrying at least one concept of tipo 7 or lower, the
            ' same limit the concept query uses. GROUP BY folds an employee's many receipts into
            ' one row, ordered by name.
            Dim strSQL As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, SJ_TABLA_LEGAJOS.FECHA_INGRESO, SJ_TABLA_LEGAJOS.FECHA_EGRESO " & _
                                    "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                                    "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " & _
                                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                        "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE " & _
                                        "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA " & _
                                        "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA " & _
                                        "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) " & _
                                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, SJ_TABLA_LEGAJOS.FECHA_INGRESO, SJ_TABLA_LEGAJOS.FECHA_EGRESO " & _
                                    "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"

            Dim Tildada As Boolean = False

            Me.Cursor = Cursors.WaitCursor

            ' The adapter opens and closes the connection itself during Fill, and Using disposes
            ' it even if Fill throws.
            Using adapter As New SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
                adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                adapter.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(desde))
                adapter.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(hasta))
                ' The second column of the list holds the area code.
                adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvi.SubItems(1).Text)
                adapter.Fill(dtlibro)
            End Using

            Me.Cursor = Cursors.Default

            If Tildada = False Then
                dg1.DataSource = dtlibro
                ' The count is of employees, one per row after grouping, not of receipts.
                RegistrosToolStripStatusLabel.Text = "Registros: " + dtlibro.Rows.Count.ToString()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the entered employee's concepts for the selected area and period range. It builds an
    ''' ordered display table with each amount in the column for its tipo, and fills the six totals.
    ''' It runs on every row change in dg1, so each move issues one query.
    ''' </summary>
    Private Sub dg1_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.RowEnter
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing

        ' Totals are cleared before the early exits so they stay blank when no employee or area
        ' applies.
        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        ' The area code comes from lv, so without a selection there is no area to filter by.
        If lv.SelectedItems.Count = 0 Then Exit Sub
        ' A negative index means no data row, so there is nothing to query.
        If e.RowIndex < 0 Then Exit Sub

        Dim lvi As ListViewItem = lv.SelectedItems(0)

        'LIBRO DE SUELDOS CONCEPTOS


        Dim dtPrimerLibro As New DataTable
        Dim strSQL As String = ""

        ' Concepts are grouped by code, description and tipo, so a code paid in several periods or
        ' settlements in the range yields one row with summed amount, quantity and monto. The join
        ' to SJ_LIQUIDACIONES_RECIBOS is there because the area code lives on the receipt, not on
        ' the concept line.
        strSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " & _
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO " & _
                    "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) >= @DESDE " & _
                    "AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) <= @HASTA " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7 " & _
                "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"


        Dim Tildada As Boolean = False

        Me.Cursor = Cursors.WaitCursor

        Using adapter As New SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
            adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvi.SubItems(1).Text)
            ' The employee id is read from the row just entered, so the items always follow the
            ' current row.
            adapter.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.Rows(e.RowIndex).Cells("dgcLegajo").Value.ToString)
            adapter.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(desde))
            adapter.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(hasta))
            adapter.Fill(dtPrimerLibro)
        End Using

        Me.Cursor = Cursors.Default

        If Tildada = False Then
            'Sumariza
            Dim d_remunerativo As Decimal = 0
            Dim d_no_remunerativo_c_ap As Decimal = 0
            Dim d_sac As Decimal = 0
            Dim d_no_remunerativo_s_ap As Decimal = 0
            Dim d_no_remunerativo_sac As Decimal = 0
            Dim d_asignacion_familiar As Decimal = 0
            Dim d_retencion As Decimal = 0

            '**************************************************TABLA EN MEMORIA
            Dim dtResultadoad As New DataTable

            ' Display table for dg2. Each row gets its amount in one money column chosen by tipo,
            ' and any column not assigned stays DBNull, which shows as an empty cell.
            dtResultadoad.Columns.Add("ORDEN", GetType(Integer))
            dtResultadoad.Columns.Add("CODIGO", GetType(Integer))
            dtResultadoad.Columns.Add("DESCRIPCION", GetType(String))
            dtResultadoad.Columns.Add("CANTIDAD", GetType(Decimal))
            dtResultadoad.Columns.Add("UNITARIO", GetType(Decimal))
            dtResultadoad.Columns.Add("REMUNERATIVO", GetType(Decimal))
            dtResultadoad.Columns.Add("SAC", GetType(Decimal))
            dtResultadoad.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
            dtResultadoad.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
            dtResultadoad.Columns.Add("RETENCION", GetType(Decimal))
            dtResultadoad.Columns.Add("CONTRIBUCION", GetType(Decimal))
            dtResultadoad.Columns.Add("PROVISION_SAC", GetType(Decimal))

            ' One output row per grouped concept; suma_monto, not suma_importe, is the amount
            ' shown and totalled.
            For Each DataRow As DataRow In dtPrimerLibro.Rows

                'codigo columna
                Dim drad As DataRow = dtResultadoad.NewRow
                ' DataTable column lookup ignores case here, so the lowercase names reach the
                ' uppercase columns.
                drad("codigo") = DataRow("codigo")
                drad("descripcion") = DataRow("descripcion")
                drad("cantidad") = DataRow("suma_cantidad")
                ' Sorts by tipo first, then by code: tipo 2 and code 150 give 20000150. This holds
                ' only while codes stay below 10,000,000.
                drad("orden") = 10000000 * CInt(DataRow("tipo")) + CLng(DataRow("codigo"))

                ' A tipo outside 1 to 7 matches no Case, so its row is still added with its
                ' quantity but no amount, and it counts in no total.
                Select Case CUShort(DataRow("tipo"))
                    Case 1
                        drad("remunerativo") = DataRow("suma_monto")
                        d_remunerativo += CDec(DataRow("suma_monto"))
                    Case 2
                        ' Tipo 2 is shown negative in the contributory column and subtracted from
                        ' that total.
                        drad("remunerativo") = -CDec(DataRow("suma_monto"))
                        d_no_remunerativo_c_ap += CDec(DataRow("suma_monto"))
                    ' SAC keeps its own column and total, apart from the contributory one.
                    Case 3
                        drad("sac") = DataRow("suma_monto")
                        d_sac += CDec(DataRow("suma_monto"))
                    Case 4
                        drad("no_remunerativo") = DataRow("suma_monto")
                        d_no_remunerativo_s_ap += CDec(DataRow("suma_monto"))
                    ' Tipo 4 and 5 share the non-contributory column and total but are summed
                    ' apart.
                    Case 5
                        drad("no_remunerativo") = DataRow("suma_monto")
                        d_no_remunerativo_sac += CDec(DataRow("suma_monto"))
                    Case 6
                        drad("asignacion_familiar") = DataRow("suma_monto")
                        d_asignacion_familiar += CDec(DataRow("suma_monto"))
                    Case 7
                        drad("retencion") = DataRow("suma_monto")
                        d_retencion += CDec(DataRow("suma_monto"))
                End Select

                dtResultadoad.Rows.Add(drad)
            Next

            ' Binding through a BindingSource lets the view be sorted without reordering the rows
            ' of dtResultadoad.
            Dim bs As New BindingSource
            bs.DataSource = dtResultadoad

            dg2.AutoGenerateColumns = False
            dg2.DataSource = bs
            ' The query has no ORDER BY, so the order comes only from this sort on ORDEN.
            bs.Sort = "ORDEN"


            ' Contributory total is tipo 1 less tipo 2.
            txtTotal_remunerativo.Text = Format(d_remunerativo - d_no_remunerativo_c_ap, "#,###,##0.00")
            ' The "#,###,##0.00" pattern always shows two decimals and group separators, so 1234.5
            ' prints as 1,234.50 under a culture using comma grouping and a decimal point.
            txtTotal_sac.Text = Format(d_sac, "#,###,##0.00")
            ' Both the tipo 4 and tipo 5 sums feed this one box; with tipo 4 = 50 and tipo 5 = 30
            ' it shows 80.00.
            txtTotal_noremunerativo.Text = Format(d_no_remunerativo_s_ap + d_no_remunerativo_sac, "#,###,##0.00")
            txtTotal_asignacionfamiliar.Text = Format(d_asignacion_familiar, "#,###,##0.00")
            txtTotal_retencion.Text = Format(d_retencion, "#,###,##0.00")
            ' Net is every earning less withholdings: with tipo 1 = 1000, tipo 2 = 100, tipo 4 =
            ' 50, tipo 6 = 20 and tipo 7 = 170, net is 1000 - 100 + 50 + 20 - 170 = 800.
            txtTotal_neto.Text = Format(d_remunerativo - d_no_remunerativo_c_ap + d_sac + d_no_remunerativo_s_ap + d_no_remunerativo_sac + d_asignacion_familiar - d_retencion, "#,###,##0.00")

            '---------------------------------------------------------------------------------------------

        End If
    End Sub
End Class
