' Shows the payroll receipts of one company registration for a period range. On load, it lists
' each employee with at least one concept of type 7 or lower in a receipt within the range, one
' row per employee, ordered by name, in dg1. Entering a dg1 row sums that employee's concepts over
' the same range. It spreads each concept into the column for its type, sorts them into type bands
' and fills the total boxes. The caller sets desde and hasta before the form loads, because both
' queries pass them through GetPeriodoYYYYMM. REGISTRO_CUIT and CADENA_CONEXION_SQLSERVER come
' from outside the class.
Imports System.Data.SqlClient
Imports GalteMex
Public Class frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_no_agrupado

    ''' <summary>
    ''' Raw period bounds set by the caller. The load query and every row-entry query read them.
    ''' </summary>
    Public desde As String
    Public hasta As String

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub frmListadosMovimientosPeriodosLibroSueldos_pantalla_no_agrupado_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dt As New DataTable

        ' The grid uses its designer columns. RowEnter reads the legajo from the dgcLegajo column
        ' by name.
        dg1.AutoGenerateColumns = False
        dg1.DataSource = Nothing

        ' The period test compares text built as year, slash and month padded to two digits, so
        ' month 5 becomes 05. It only orders correctly when the parameters have that same shape.
        ' GROUP BY merges an employee's several receipts into one row.
        Dim SQL_1 As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, SJ_TABLA_LEGAJOS.FECHA_INGRESO, SJ_TABLA_LEGAJOS.FECHA_EGRESO FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7) GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, SJ_TABLA_LEGAJOS.FECHA_INGRESO, SJ_TABLA_LEGAJOS.FECHA_EGRESO ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"

        ' Using disposes the adapter. Fill opens and closes the connection itself.
        Using da1 As New SqlClient.SqlDataAdapter(SQL_1, CADENA_CONEXION_SQLSERVER)
            da1.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            da1.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(desde))
            da1.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(hasta))
            da1.Fill(dt)
            dg1.DataSource = dt
        End Using

        ' Shows the employee count, so an empty result reads as zero.
        RegistrosToolStripStatusLabel.Text = "Registros: " & dt.Rows.Count.ToString


    End Sub

    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged

    End Sub

    ''' <summary>
    ''' Runs each time a dg1 row is entered. It clears the detail grid and all totals first, so the
    ''' previous employee's figures never stay beside a new selection.
    ''' </summary>
    Private Sub dg1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.RowEnter
        dg2.AutoGenerateColumns = False
        dg2.DataSource = Nothing

        txtTotal_remunerativo.Text = ""
        txtTotal_sac.Text = ""
        txtTotal_noremunerativo.Text = ""
        txtTotal_asignacionfamiliar.Text = ""
        txtTotal_retencion.Text = ""
        txtTotal_neto.Text = ""

        ' CurrentRow is Nothing when dg1 has no rows, and then the cleared state remains.
        If Not IsNothing(dg1.CurrentRow) Then

            Dim dt As New DataTable
            ' Sums amount, quantity and value per concept code over every receipt of the employee
            ' in the range. A code stored under two types yields two rows because TIPO is in the
            ' grouping.
            Dim SQL_1 As String = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) >= @DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)), 2) <= @HASTA AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 7 GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            Dim cancelo As Boolean = False
            Me.Cursor = Cursors.WaitCursor

            Using da1 As New SqlClient.SqlDataAdapter(SQL_1, CADENA_CONEXION_SQLSERVER)
                da1.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' e.RowIndex names the row being entered. The legajo goes in as the cell's text.
                da1.SelectCommand.Parameters.AddWithValue("@LEGAJO", dg1.Rows(e.RowIndex).Cells("dgcLegajo").Value.ToString)
                da1.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(desde))
                da1.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(hasta))
                da1.Fill(dt)
            End Using

            Me.Cursor = Cursors.Default

            If cancelo = True Then
            Else
                ' New Decimal starts at zero. These are one accumulator per concept type.
                Dim total_rem As New Decimal
                Dim total_rem_descuento As New Decimal
                Dim total_sac As New Decimal
                Dim total_NRem As New Decimal
                Dim total_NRem_Desc As New Decimal
                Dim total_AsigFam As New Decimal
                Dim total_Reten As New Decimal

                ' Pivot table with one row per concept. The amount goes only in its type's column,
                ' and the other amount columns stay DBNull, which shows as blank.
                Dim dt2 As New DataTable
                dt2.Columns.Add("ORDEN", GetType(Integer))
                dt2.Columns.Add("CODIGO", GetType(Integer))
                dt2.Columns.Add("DESCRIPCION", GetType(String))
                dt2.Columns.Add("CANTIDAD", GetType(Decimal))
                dt2.Columns.Add("UNITARIO", GetType(Decimal))
                dt2.Columns.Add("REMUNERATIVO", GetType(Decimal))
                dt2.Columns.Add("SAC", GetType(Decimal))
                dt2.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
                dt2.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
                dt2.Columns.Add("RETENCION", GetType(Decimal))
                dt2.Columns.Add("CONTRIBUCION", GetType(Decimal))
                dt2.Columns.Add("PROVISION_SAC", GetType(Decimal))

                For Each row As DataRow In dt.Rows
                    Dim newRow As DataRow = dt2.NewRow

                    ' DataRow lookups by column name ignore case, so lowercase names reach the
                    ' uppercase columns.
                    newRow("codigo") = row("codigo")
                    newRow("descripcion") = row("descripcion")
                    newRow("cantidad") = row("suma_cantidad")

                    ' Default sort key is the type times 10,000,000 plus the code, so type 1 code
                    ' 150 gives 10000150. Types 3 to 7 overwrite it below with a fixed base, so
                    ' type 5 code 40 gives 40000040. Bands stay grouped while codes stay below
                    ' 10,000,000.
                    newRow("orden") = (10000000 * CInt(row("tipo")) + CLng(row("codigo")))

                    ' A type of 0 passes the query filter but matches no case. Its row then shows
                    ' with no amount and adds to no total.
                    Select Case CUShort(row("tipo"))
                        Case 1 : 'Remunerativo
                            newRow("remunerativo") = row("suma_monto")
                            total_rem += CDec(row("suma_monto"))
                        Case 2 : 'Descuento
                            ' A deduction is shown negative in the remunerative column. It is
                            ' accumulated positive and subtracted when the totals are formed.
                            newRow("remunerativo") = -(CDec(row("suma_monto")))
                            total_rem_descuento += CDec(row("suma_monto"))
                        Case 3 : 'SAC
                            newRow("orden") = (20000000 + CLng(row("codigo")))
                            newRow("sac") = row("suma_monto")
                            total_sac += CDec(row("suma_monto"))
                        Case 4 : 'No Remunerativo
                            newRow("orden") = (30000000 + CLng(row("codigo")))
                            newRow("no_remunerativo") = row("suma_monto")
                            total_NRem += CDec(row("suma_monto"))
                        Case 5 : 'No Remunerativo Descuento
                            newRow("orden") = (40000000 + CLng(row("codigo")))
                            ' This type is shown with its stored sign and is added, not
                            ' subtracted, in the non-remunerative total.
                            newRow("no_remunerativo") = row("suma_monto")
                            total_NRem_Desc += CDec(row("suma_monto"))
                        Case 6 : 'Asignacion Familiar
                            newRow("orden") = (50000000 + CLng(row("codigo")))
                            newRow("asignacion_familiar") = row("suma_monto")
                            total_AsigFam += CDec(row("suma_monto"))
                        Case 7 : 'Retencion
                            newRow("orden") = (60000000 + CLng(row("codigo")))
                            newRow("retencion") = row("suma_monto")
                            total_Reten += CDec(row("suma_monto"))
                    End Select

                    dt2.Rows.Add(newRow)
                Next

                ' The BindingSource sorts the view by ORDEN without reordering dt2.
                Dim bs As New BindingSource
                bs.DataSource = dt2

                dg2.AutoGenerateColumns = False
                dg2.DataSource = bs
                bs.Sort = "ORDEN"

                ' The pattern gives grouping separators and two decimals, so a zero total shows as
                ' 0.00.
                txtTotal_remunerativo.Text = Format(total_rem - total_rem_descuento, "#,###,##0.00")
                txtTotal_sac.Text = Format(total_sac, "#,###,##0.00")
                txtTotal_noremunerativo.Text = Format(total_NRem + total_NRem_Desc, "#,###,##0.00")
                txtTotal_asignacionfamiliar.Text = Format(total_AsigFam, "#,###,##0.00")
                txtTotal_retencion.Text = Format(total_Reten, "#,###,##0.00")
                ' Net is remunerative minus deductions, plus SAC, non-remunerative and family
                ' allowance, minus retentions. For example, with 1000 remunerative, 100
                ' deductions, 200 non-remunerative, 50 allowance and 170 retentions, the net is
                ' 980.
                txtTotal_neto.Text = Format(total_rem - total_rem_descuento + total_sac + total_NRem + total_NRem_Desc + total_AsigFam - total_Reten, "#,###,##0.00")

            End If

        End If

    End Sub
End Class
