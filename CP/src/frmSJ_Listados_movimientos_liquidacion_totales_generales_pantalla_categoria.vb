' Builds an on-screen payroll totals report for one settlement, fixed by the caller-set year,
' month and settlement number, with amounts summed per concept code and type across receipts. On
' load, the categories in the list view become an OR filter (or no filter when the list is empty).
' The grand totals fill the main grid and summary boxes. Selecting a category reruns the same
' aggregation for that category alone into the grouped grid and its own boxes. Both paths share
' one rule: each type picks a sort band and an amount column, adds to a per-type running sum, and
' the sums combine into net and employer-commitment totals.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports GalteMex
Imports GalteMex.mSJ_TIPOS

Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_categoria
    ''' <summary>
    ''' The caller must set these three before the form loads, because Load reads them once to build
    ''' its query parameters; each is widened to Integer when bound.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Public PARAMETRO_LIQUIDACION As Short

    ''' <summary>
    ''' Builds the category filter from every list view item, queries the summed concept amounts,
    ''' turns each result row into a typed report row, and shows the grand totals.
    ''' </summary>
    Private Sub frmListados_movimientos_liquidacion_totales_generales_pantalla_categoria_pantalla_Load(eventSender As Object, eventargs As EventArgs) Handles MyBase.Load

        Dim dataset1 As New DataSetSJ_Listados_movimientos_totales_generales
        Dim data_total As New DataTable
        Dim tl_where_area As String = "("
        tl_where_area = "("
        Dim lo_parametros_categoria As New List(Of SqlParameter)
        Dim li_indice_categoria As Integer = 0

        ' Each item adds one numbered placeholder and a matching parameter taken from its second
        ' column. With two items the text becomes "(... = @CODIGO_CATEGORIA0 OR ... =
        ' @CODIGO_CATEGORIA1 OR ", so names and values stay paired by index.
        For Each vrRow As ListViewItem In lv.Items
            tl_where_area = tl_where_area & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CODIGO_CATEGORIA" & li_indice_categoria & " OR "
            lo_parametros_categoria.Add(New SqlParameter("@CODIGO_CATEGORIA" & li_indice_categoria, vrRow.SubItems(1).Text))
            li_indice_categoria += 1
        Next
        ' Left drops the trailing " OR " (four characters) and closes the parenthesis. With no
        ' items the filter is emptied so the other query form is used.
        If li_indice_categoria > 0 Then
            tl_where_area = Microsoft.VisualBasic.Left(tl_where_area, tl_where_area.Length - 4) & ")"
        Else
            tl_where_area = ""
        End If

        Dim ls_sql1 As String = ""
        ' Filtered form: the category clause is wrapped in another pair of parentheses inside the
        ' WHERE. Totals are grouped per CUIT, period, settlement, code, description and type; the
        ' description comes from the first matching concept row of that code.
        If tl_where_area <> "" Then
            ls_sql1 = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
            "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
            "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND (" & tl_where_area & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        Else
            ' Unfiltered form: same join and TIPO <= 9 limit, but grouped only by CUIT, code and
            ' type, so each code/type pair yields one summed row for the period.
            ls_sql1 = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
            "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, " & _
            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
            "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
            "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
            "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        End If
        Dim ql_existen_datos_impresion As Boolean = False

        Cursor = Cursors.WaitCursor
        ' The connection and adapter live only for the fill; the result is kept in a detached
        ' DataTable.
        Using lo_cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            lo_cn.Open()
            Using lo_da As New SqlDataAdapter(ls_sql1, lo_cn)
                ' Binds the four fixed parameters expected by both query forms. The category
                ' parameters are added after them and are only referenced when the filtered form
                ' was built.
                lo_da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", CStr(REGISTRO_CUIT))
                lo_da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
                lo_da.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
                lo_da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(PARAMETRO_LIQUIDACION))
                lo_da.SelectCommand.Parameters.AddRange(lo_parametros_categoria.ToArray)
                lo_da.Fill(data_total)
            End Using
        End Using
        Cursor = Cursors.Default
        ' The flag is never set to True above, so this block runs on every load.
        If ql_existen_datos_impresion = False Then
            Dim VL_REMUNERATIVO As Decimal = 0
            Dim VL_REMUNERATIVO_AP As Decimal = 0
            Dim VL_REMUNERATIVO_SAC As Decimal = 0
            Dim VL_NO_REMUNERATIVO As Decimal = 0
            Dim VL_NO_REMUNERATIVO_EXENTO As Decimal = 0
            Dim VL_ASIGNACION_FAMILIAR As Decimal = 0
            Dim VL_RETENCION As Decimal = 0
            Dim VL_CONTRIBUCION As Decimal = 0
            Dim VL_PROVISION_SAC As Decimal = 0
            ' One typed row per aggregated result, with CANTIDAD and the code copied as they are;
            ' the type decides where SUMA_MONTO goes.
            For Each dr As DataRow In data_total.Rows
                Dim row As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow = dataset1.TOTALES_GENERALES.NewTOTALES_GENERALESRow
                row.CODIGO = CInt(dr("codigo"))
                row.DESCRIPCION = dr("descripcion").ToString
                row.CANTIDAD = CDec(dr("suma_cantidad"))
                ' Default sort key puts the type in the ten-millions band ahead of the code, e.g.
                ' type 2, code 150 gives 20000150. The cases below overwrite it for every later
                ' type.
                row.ORDEN = 10000000 * CLng(dr("tipo")) + CLng(dr("codigo"))
                ' A type value with no matching case keeps the default key. It gets no amount
                ' column and adds to no total, but is still added to the table.
                Select Case CType(dr("tipo"), SJ_TiposConceptoENUM)
                    Case SJ_TiposConceptoENUM.REMUNERATIVO
                        row.REMUNERATIVO = CDec(dr("suma_monto"))
                        VL_REMUNERATIVO = VL_REMUNERATIVO + CDec(dr("suma_monto"))
                    Case SJ_TiposConceptoENUM.Descuento
                        ' Deductions are shown negated in the remunerative column, but accumulated
                        ' as positive so the totals below can subtract them.
                        row.REMUNERATIVO = -CDec(dr("suma_monto"))
                        VL_REMUNERATIVO_AP = VL_REMUNERATIVO_AP + CDec(dr("suma_monto"))
                    Case SJ_TiposConceptoENUM.SAC
                        ' From here each type uses a fixed band plus the code instead of the
                        ' type-based default.
                        row.ORDEN = 20000000 + CLng(dr("codigo"))
                        row.SAC = CDec(dr("suma_monto"))
                        VL_REMUNERATIVO_SAC = VL_REMUNERATIVO_SAC + CDec(dr("suma_monto"))
                    Case SJ_TiposConceptoENUM.NoRemunerativo
                        row.ORDEN = 30000000 + CLng(dr("codigo"))
                        row.NO_REMUNERATIVO = CDec(dr("suma_monto"))
                        VL_NO_REMUNERATIVO = VL_NO_REMUNERATIVO + CDec(dr("suma_monto"))
                    Case SJ_TiposConceptoENUM.Redondeo
                        row.ORDEN = 40000000 + CLng(dr("codigo"))
                        ' Rounding shares the non-remunerative display column but keeps its own
                        ' accumulator. Both are combined in the non-remunerative total box.
                        row.NO_REMUNERATIVO = CDec(dr("suma_monto"))
                        VL_NO_REMUNERATIVO_EXENTO = VL_NO_REMUNERATIVO_EXENTO + CDec(dr("suma_monto"))
                    Case SJ_TiposConceptoENUM.AsignacionFamiliar
                        row.ORDEN = 50000000 + CLng(dr("codigo"))
                        row.ASIGNACION_FAMILIAR = CDec(dr("suma_monto"))
                        VL_ASIGNACION_FAMILIAR = VL_ASIGNACION_FAMILIAR + CDec(dr("suma_monto"))
                    Case SJ_TiposConceptoENUM.RETENCION
                        row.ORDEN = 60000000 + CLng(dr("codigo"))
                        row.RETENCION = CDec(dr("suma_monto"))
                        VL_RETENCION = VL_RETENCION + CDec(dr("suma_monto"))
                    Case SJ_TiposConceptoENUM.CONTRIBUCION
                        row.ORDEN = 70000000 + CLng(dr("codigo"))
                        row.CONTRIBUCION = CDec(dr("suma_monto"))
                        VL_CONTRIBUCION = VL_CONTRIBUCION + CDec(dr("suma_monto"))
                    Case SJ_TiposConceptoENUM.ProvisionSAC
                        row.ORDEN = 80000000 + CLng(dr("codigo"))
                        row.PROVISION_SAC = CDec(dr("suma_monto"))
                        VL_PROVISION_SAC = VL_PROVISION_SAC + CDec(dr("suma_monto"))
                End Select
                dataset1.TOTALES_GENERALES.AddTOTALES_GENERALESRow(row)

            Next
            ' Sorting through the BindingSource orders rows by ORDEN, so concepts appear grouped
            ' by type band and then by code, regardless of query order.
            Dim bs As New BindingSource
            bs.DataSource = dataset1.TOTALES_GENERALES
            bs.Sort = "ORDEN"
            ' With generation off, the grid keeps only the columns it already has, bound to the
            ' typed table's fields.
            dgTotal.AutoGenerateColumns = False
            dgTotal.DataSource = bs

            ' The remunerative total is gross remunerative minus deductions. With 1000 and 170 it
            ' shows 830.00; the format adds thousands grouping and two decimals under the current
            ' culture.
            txtTotal_remunerativo.Text = Format(VL_REMUNERATIVO - VL_REMUNERATIVO_AP, "#,###,##0.00")
            txtTotal_sac.Text = Format(VL_REMUNERATIVO_SAC, "#,###,##0.00")
            txtTotal_no_remunerativo.Text = Format(VL_NO_REMUNERATIVO + VL_NO_REMUNERATIVO_EXENTO, "#,###,##0.00")
            txtTotal_asignacion_familiar.Text = Format(VL_ASIGNACION_FAMILIAR, "#,###,##0.00")
            txtTotal_retencion.Text = Format(VL_RETENCION, "#,###,##0.00")
            txtTotal_contribucion.Text = Format(VL_CONTRIBUCION, "#,###,##0.00")
            txtTotal_provision_sac.Text = Format(VL_PROVISION_SAC, "#,###,##0.00")
            ' Net equals remunerative minus deductions, plus SAC, non-remunerative, rounding and
            ' family allowance, minus retentions. Example: 1000 - 170 + 0 + 50 + 0 + 0 - 100 =
            ' 780.00.
            txtTotal_neto.Text = Format(VL_REMUNERATIVO - VL_REMUNERATIVO_AP + VL_REMUNERATIVO_SAC + VL_NO_REMUNERATIVO + VL_NO_REMUNERATIVO_EXENTO + VL_ASIGNACION_FAMILIAR - VL_RETENCION, "#,###,##0.00")
            ' Commitment adds the same employee-side amounts plus contributions and SAC provision,
            ' and does not subtract retentions. With the figures above plus 200 contribution it
            ' gives 1080.00.
            txtTotal_compromiso.Text = Format(VL_REMUNERATIVO - VL_REMUNERATIVO_AP + VL_REMUNERATIVO_SAC + VL_NO_REMUNERATIVO + VL_NO_REMUNERATIVO_EXENTO + VL_ASIGNACION_FAMILIAR + VL_CONTRIBUCION + VL_PROVISION_SAC, "#,###,##0.00")

        End If

    End Sub

    ''' <summary>
    ''' Closes the form; nothing is saved because every total is recomputed on each load or
    ''' selection.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recomputes the totals for the selected category only and fills the grouped grid, its summary
    ''' boxes and the record count.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        ' The grouped grid is unbound first, so a cleared selection leaves it empty. The grouped
        ' text boxes keep their last values in that case.
        dgAgrupado.DataSource = Nothing
        If lv.SelectedItems.Count = 0 Then
        Else

            ' Boxes are blanked before querying, so an exception during the fill leaves them empty
            ' rather than showing the previous category.
            txtTotal_agrupado_remunerativo.Text = ""
            txtTotal_agrupado_sac.Text = ""
            txtTotal_agrupado_no_remunerativo.Text = ""
            txtTotal_agrupado_asignacion_familiar.Text = ""
            txtTotal_agrupado_retencion.Text = ""
            txtTotal_agrupado_contribucion.Text = ""
            txtTotal_agrupado_provision_sac.Text = ""
            txtTotal_agrupado_neto.Text = ""
            txtTotal_agrupado_compromiso.Text = ""

            Dim dataset1 As New DataSetSJ_Listados_movimientos_totales_generales
            Dim data_total As New DataTable

            Dim vrRow As ListViewItem
            ' Only the first selected item is used even if the list allows several.
            vrRow = lv.SelectedItems.Item(0)

            ' Same aggregation as the filtered load query, but restricted to a single category
            ' code, so its sums are a subset of the grand totals.
            Dim ls_sql1 As String = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION) AS DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CODIGO_CATEGORIA GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
            Cursor = Cursors.WaitCursor
            Using lo_cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                lo_cn.Open()
                Using lo_da As New SqlDataAdapter(ls_sql1, lo_cn)
                    lo_da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", CStr(REGISTRO_CUIT))
                    lo_da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
                    lo_da.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
                    lo_da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", CInt(PARAMETRO_LIQUIDACION))
                    ' The category code is passed as the item's second-column text, the same
                    ' column Load uses to build its filter.
                    lo_da.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", vrRow.SubItems(1).Text)
                    lo_da.Fill(data_total)
                End Using
            End Using
            Cursor = Cursors.Default

            Dim VL_REMUNERATIVO As Decimal = 0
            Dim VL_REMUNERATIVO_AP As Decimal = 0
            Dim VL_REMUNERATIVO_SAC As Decimal = 0
            Dim VL_NO_REMUNERATIVO As Decimal = 0
            Dim VL_NO_REMUNERATIVO_EXENTO As Decimal = 0
            Dim VL_ASIGNACION_FAMILIAR As Decimal = 0
            Dim VL_RETENCION As Decimal = 0
            Dim VL_CONTRIBUCION As Decimal = 0
            Dim VL_PROVISION_SAC As Decimal = 0
            For Each dr As DataRow In data_total.Rows
                Dim row As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow = dataset1.TOTALES_GENERALES.NewTOTALES_GENERALESRow
                row.CODIGO = CInt(dr("codigo"))
                row.DESCRIPCION = dr("descripcion").ToString
                row.CANTIDAD = CDec(dr("suma_cantidad"))
                ' Same default key as in Load, e.g. type 1, code 5 gives 10000005. Types 1 and 2
                ' keep it and the other cases replace it.
                row.ORDEN = 10000000 * CLng(dr("tipo")) + CLng(dr("codigo"))
                ' Here the type is matched by literal numbers 1 to 9 instead of the enum used in
                ' Load; a value outside that range keeps the default key and adds to no total.
                Select Case CUShort(dr("tipo"))
                    Case 1
                        row.REMUNERATIVO = CDec(dr("suma_monto"))
                        VL_REMUNERATIVO = VL_REMUNERATIVO + CDec(dr("suma_monto"))
                    Case 2
                        row.REMUNERATIVO = -CDec(dr("suma_monto"))
                        VL_REMUNERATIVO_AP = VL_REMUNERATIVO_AP + CDec(dr("suma_monto"))
                    Case 3
                        ' Sets ORDEN through the row's name indexer instead of the typed property,
                        ' which yields the same value in the same column.
                        row("orden") = 20000000 + CLng(dr("codigo"))
                        row.SAC = CDec(dr("suma_monto"))
                        VL_REMUNERATIVO_SAC = VL_REMUNERATIVO_SAC + CDec(dr("suma_monto"))
                    Case 4
                        row("orden") = 30000000 + CLng(dr("codigo"))
                        row.NO_REMUNERATIVO = CDec(dr("suma_monto"))
                        VL_NO_REMUNERATIVO = VL_NO_REMUNERATIVO + CDec(dr("suma_monto"))
                    Case 5
                        row("orden") = 40000000 + CLng(dr("codigo"))
                        row.NO_REMUNERATIVO = CDec(dr("suma_monto"))
                        VL_NO_REMUNERATIVO_EXENTO = VL_NO_REMUNERATIVO_EXENTO + CDec(dr("suma_monto"))
                    Case 6
                        row.ORDEN = 50000000 + CLng(dr("codigo"))
                        row.ASIGNACION_FAMILIAR = CDec(dr("suma_monto"))
                        VL_ASIGNACION_FAMILIAR = VL_ASIGNACION_FAMILIAR + CDec(dr("suma_monto"))
                    Case 7
                        row.ORDEN = 60000000 + CLng(dr("codigo"))
                        row.RETENCION = CDec(dr("suma_monto"))
                        VL_RETENCION = VL_RETENCION + CDec(dr("suma_monto"))
                    Case 8
                        row.ORDEN = 70000000 + CLng(dr("codigo"))
                        row.CONTRIBUCION = CDec(dr("suma_monto"))
                        VL_CONTRIBUCION = VL_CONTRIBUCION + CDec(dr("suma_monto"))
                    Case 9
                        row.ORDEN = 80000000 + CLng(dr("codigo"))
                        row.PROVISION_SAC = CDec(dr("suma_monto"))
                        VL_PROVISION_SAC = VL_PROVISION_SAC + CDec(dr("suma_monto"))
                End Select
                dataset1.TOTALES_GENERALES.AddTOTALES_GENERALESRow(row)

            Next

            ' A fresh typed dataset per selection means rows from an earlier category never mix
            ' with the current one.
            Dim bs As New BindingSource
            bs.DataSource = dataset1.TOTALES_GENERALES
            bs.Sort = "ORDEN"
            dgAgrupado.AutoGenerateColumns = False
            dgAgrupado.DataSource = bs


            ' The grouped boxes use the same formulas as the grand totals, applied to this
            ' category's sums only.
            txtTotal_agrupado_remunerativo.Text = Format(VL_REMUNERATIVO - VL_REMUNERATIVO_AP, "#,###,##0.00")
            txtTotal_agrupado_sac.Text = Format(VL_REMUNERATIVO_SAC, "#,###,##0.00")
            txtTotal_agrupado_no_remunerativo.Text = Format(VL_NO_REMUNERATIVO + VL_NO_REMUNERATIVO_EXENTO, "#,###,##0.00")
            txtTotal_agrupado_asignacion_familiar.Text = Format(VL_ASIGNACION_FAMILIAR, "#,###,##0.00")
            txtTotal_agrupado_retencion.Text = Format(VL_RETENCION, "#,###,##0.00")
            txtTotal_agrupado_contribucion.Text = Format(VL_CONTRIBUCION, "#,###,##0.00")
            txtTotal_agrupado_provision_sac.Text = Format(VL_PROVISION_SAC, "#,###,##0.00")
            ' Net for the category: remunerative minus deductions plus SAC, non-remunerative,
            ' rounding and family allowance, minus retentions.
            txtTotal_agrupado_neto.Text = Format(VL_REMUNERATIVO - VL_REMUNERATIVO_AP + VL_REMUNERATIVO_SAC + VL_NO_REMUNERATIVO + VL_NO_REMUNERATIVO_EXENTO + VL_ASIGNACION_FAMILIAR - VL_RETENCION, "#,###,##0.00")
            txtTotal_agrupado_compromiso.Text = Format(VL_REMUNERATIVO - VL_REMUNERATIVO_AP + VL_REMUNERATIVO_SAC + VL_NO_REMUNERATIVO + VL_NO_REMUNERATIVO_EXENTO + VL_ASIGNACION_FAMILIAR + VL_CONTRIBUCION + VL_PROVISION_SAC, "#,###,##0.00")
            ' The count includes every aggregated row, also those whose type matched no case, and
            ' only this handler updates the label.
            RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dataset1.TOTALES_GENERALES.Rows.Count.ToString

        End If

    End Sub

End Class
