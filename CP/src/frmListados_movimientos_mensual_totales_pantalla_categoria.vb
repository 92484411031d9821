' Sums concept quantities and amounts from receipt rows of one year and month (PARAMETRO_ANIO,
' PARAMETRO_MES) for the current REGISTRO_CUIT, one row per concept code and type, and shows them
' with per-type totals. On load it queries across every category listed in lv and fills dgTotal
' and the txtTotal_ boxes. Selecting one item in lv repeats the same query for that category
' alone, into dgAgrupado and the txtTotal_agrupado_ boxes. Both handlers build the same column
' layout, place each summed amount in one column chosen by TIPO, and sort the grid by a computed
' ORDEN value.
Imports System.Data.SqlClient
Imports GalteMex
Public Class frmListados_movimientos_mensual_totales_pantalla_categoria

    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short

    ''' <summary>
    ''' Reads every item of lv when the form loads, so the category list must already be filled by
    ''' then; each item's second column holds the category code used as a filter.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionTotalesGeneralesAgrupadoArea_pantalla_Load(sender As Object, e As EventArgs) Handles Me.Load


        ' Only ORDEN, CODIGO, DESCRIPCION, CANTIDAD and the amount columns used by the TIPO
        ' mapping below are filled; ORDEN exists only to sort the grid.
        Dim dxAgrupado As DataTable = New DataTable

        dxAgrupado.Columns.Add("ORDEN", GetType(Integer))
        dxAgrupado.Columns.Add("CODIGO", GetType(Integer))
        dxAgrupado.Columns.Add("DESCRIPCION", GetType(String))
        dxAgrupado.Columns.Add("CANTIDAD", GetType(Decimal))
        dxAgrupado.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dxAgrupado.Columns.Add("SAC", GetType(Decimal))
        dxAgrupado.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dxAgrupado.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dxAgrupado.Columns.Add("RETENCION", GetType(Decimal))
        dxAgrupado.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dxAgrupado.Columns.Add("PROVISION_SAC", GetType(Decimal))

        ' Receives the raw query result: CODIGO, TIPO, DESCRIPCION, SUMA_CANTIDAD and SUMA_MONTO.
        Dim dxTotales As DataTable = New DataTable


        Dim criterio As String = "("

        criterio = "("
        Dim categorias As New List(Of String)
        For Each x As ListViewItem In lv.Items

            ' The parameter index is taken from categorias.Count before the Add, so the Nth item
            ' gets @categoriaN and matches the parameter loop further down. With two items this
            ' builds "(... = @categoria0 OR ... = @categoria1 OR ".
            criterio = criterio & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @categoria" & categorias.Count & " OR "
            categorias.Add(x.SubItems(1).Text)

        Next

        ' Drops the trailing " OR " (four characters) and closes the group, e.g. "(A OR B OR "
        ' becomes "(A OR B)".
        criterio = Strings.Left(criterio, criterio.Length - 4) & ")"

        Dim strSQL As String = ""

        ' The WHERE fixes REGISTRO_CUIT, ANIO and MES, so grouping on them plus CODIGO and TIPO
        ' yields one row per code and type, summed over every receipt of the selected categories.
        ' The subquery fetches a DESCRIPCION for the code from any concept row of the same period.
        ' TIPO is capped at 9 to match the Select Case below.
        strSQL = "SELECT " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                    "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = @registro_cuit AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND X.ANIO = @anio AND X.MES = @mes) AS DESCRIPCION, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes AND " & _
                    "(" & criterio & ") " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.ANIO, SJ_LIQUIDACIONES_RECIBOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        Dim flagError = False

        Me.Cursor = Cursors.WaitCursor

        Try

            ' Every lookup value, including each category code, goes in as a parameter; only the
            ' parameter names are concatenated into the SQL.
            Using objConnection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                objConnection.Open()
                'Aca definimos el objeto para el DataAdapter
                Using objDataAdapter As New SqlDataAdapter(strSQL, objConnection)
                    objDataAdapter.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
                    objDataAdapter.SelectCommand.Parameters.AddWithValue("@anio", PARAMETRO_ANIO)
                    objDataAdapter.SelectCommand.Parameters.AddWithValue("@mes", PARAMETRO_MES)
                    For indiceCategoria As Integer = 0 To categorias.Count - 1
                        objDataAdapter.SelectCommand.Parameters.AddWithValue("@categoria" & indiceCategoria, categorias(indiceCategoria))
                    Next
                    'y lo llenamos
                    objDataAdapter.Fill(dxTotales)
                End Using
            End Using

        Catch ex As Exception
            ' On any error the cursor is restored and the message shown, and the handler returns
            ' before touching the grid or the totals.
            Me.Cursor = Cursors.Default
            flagError = True
            MessageBox.Show(ex.Message)
            If flagError Then
                Exit Sub
            End If
        End Try

        Me.Cursor = Cursors.Default

        If Not flagError Then

            ' One accumulator per TIPO. Each is later shown in the total box that the Select Case
            ' pairs it with, not necessarily the box whose name it resembles.
            Dim totalCategoria_remunerativo As Decimal = 0
            Dim totalCategoria_no_remunerativo As Decimal = 0
            Dim totalCategoria_sac As Decimal = 0
            Dim totalCategoria_contribucion As Decimal = 0
            Dim totalCategoria_asignacion_familiar As Decimal = 0
            Dim totalCategoria_retencion As Decimal = 0
            Dim totalCategoria_contribucion_2 As Decimal = 0
            Dim totalCategoria_provision_sac As Decimal = 0
            Dim totalCategoria_no_remunerativo_2 As Decimal = 0

            For Each rowTotal As DataRow In dxTotales.Rows
                Dim newRowAgrupado As DataRow = dxAgrupado.NewRow()
                newRowAgrupado("codigo") = rowTotal("codigo")
                newRowAgrupado("descripcion") = rowTotal("descripcion")
                newRowAgrupado("cantidad") = rowTotal("suma_cantidad")

                ' Default sort key is TIPO times 10,000,000 plus CODIGO. Types 3 to 9 overwrite it
                ' with (TIPO - 1) times 10,000,000, so both type 2 and type 3 fall in the
                ' 20,000,000 band. For example, type 2 code 150 and type 3 code 150 both give
                ' 20000150. A code of 10,000,000 or more reaches into the next band.
                newRowAgrupado("orden") = 10000000 * CInt(rowTotal("tipo")) + CLng(rowTotal("codigo"))

                ' A row with TIPO 0 passes the SQL filter but matches no case: it keeps ORDEN =
                ' CODIGO, sorts first, and carries no amount.
                Select Case CUShort(rowTotal("tipo"))

                    Case 1
                        newRowAgrupado("remunerativo") = rowTotal("suma_monto")
                        totalCategoria_remunerativo += CDec(rowTotal("suma_monto"))
                    ' Type 2 amounts are shown negated in the REMUNERATIVO column but summed
                    ' positive into their own accumulator. That accumulator is subtracted in the
                    ' totals, so 1,000 of type 1 and 100 of type 2 display as 900.
                    Case 2
                        newRowAgrupado("remunerativo") = -CDec(rowTotal("suma_monto"))
                        totalCategoria_no_remunerativo += CDec(rowTotal("suma_monto"))
                    Case 3

                        newRowAgrupado("orden") = 20000000 + CLng(rowTotal("codigo"))

                        newRowAgrupado("sac") = rowTotal("suma_monto")
                        totalCategoria_sac += CDec(rowTotal("suma_monto"))
                    Case 4

                        newRowAgrupado("orden") = 30000000 + CLng(rowTotal("codigo"))

                        newRowAgrupado("no_remunerativo") = rowTotal("suma_monto")
                        totalCategoria_no_remunerativo_2 += CDec(rowTotal("suma_monto"))
                    ' Types 4 and 5 share the NO_REMUNERATIVO column but keep separate
                    ' accumulators. Both are added together for txtTotal_no_remunerativo.
                    Case 5

                        newRowAgrupado("orden") = 40000000 + CLng(rowTotal("codigo"))

                        newRowAgrupado("no_remunerativo") = rowTotal("suma_monto")
                        totalCategoria_asignacion_familiar += CDec(rowTotal("suma_monto"))


                    ' Types 6 to 9 each shift one column along: type 6 goes to
                    ' ASIGNACION_FAMILIAR, type 7 to RETENCION, type 8 to CONTRIBUCION and type 9
                    ' to PROVISION_SAC. Each accumulator feeds the matching txtTotal_ box.
                    Case 6
                        newRowAgrupado("orden") = 50000000 + CLng(rowTotal("codigo"))

                        newRowAgrupado("asignacion_familiar") = rowTotal("suma_monto")
                        totalCategoria_retencion += CDec(rowTotal("suma_monto"))
                    Case 7
                        newRowAgrupado("orden") = 60000000 + CLng(rowTotal("codigo"))
                        newRowAgrupado("retencion") = rowTotal("suma_monto")
                        totalCategoria_contribucion += CDec(rowTotal("suma_monto"))
                    Case 8
                        newRowAgrupado("orden") = 70000000 + CLng(rowTotal("codigo"))
                        newRowAgrupado("contribucion") = rowTotal("suma_monto")
                        totalCategoria_contribucion_2 += CDec(rowTotal("suma_monto"))
                    Case 9
                        newRowAgrupado("orden") = 80000000 + CLng(rowTotal("codigo"))
                        newRowAgrupado("provision_sac") = rowTotal("suma_monto")
                        totalCategoria_provision_sac += CDec(rowTotal("suma_monto"))

                End Select


                dxAgrupado.Rows.Add(newRowAgrupado)

            Next


            ' Sorting through a BindingSource orders the view by ORDEN without reordering
            ' dxAgrupado. AutoGenerateColumns is off, so dgTotal shows only the columns already
            ' defined on the grid.
            Dim bs As New BindingSource
            bs.DataSource = dxAgrupado
            bs.Sort = "ORDEN"
            dgTotal.AutoGenerateColumns = False
            dgTotal.DataSource = bs

            ' "#,###,##0.00" gives thousands grouping and two decimals, e.g. 1234.5 becomes
            ' "1,234.50", with separators taken from the current culture.
            txtTotal_remunerativo.Text = Format(totalCategoria_remunerativo - totalCategoria_no_remunerativo, "#,###,##0.00")
            txtTotal_sac.Text = Format(totalCategoria_sac, "#,###,##0.00")
            txtTotal_no_remunerativo.Text = Format(totalCategoria_no_remunerativo_2 + totalCategoria_asignacion_familiar, "#,###,##0.00")
            txtTotal_asignacion_familiar.Text = Format(totalCategoria_retencion, "#,###,##0.00")
            txtTotal_retencion.Text = Format(totalCategoria_contribucion, "#,###,##0.00")
            txtTotal_contribucion.Text = Format(totalCategoria_contribucion_2, "#,###,##0.00")
            txtTotal_provision_sac.Text = Format(totalCategoria_provision_sac, "#,###,##0.00")

            ' Neto adds types 1, 3, 4, 5 and 6, then subtracts types 2 and 7. For example, type 1
            ' = 1,000, type 2 = 100 and type 7 = 150 give 750.
            txtTotal_neto.Text = Format(totalCategoria_remunerativo - totalCategoria_no_remunerativo + totalCategoria_sac + totalCategoria_no_remunerativo_2 + totalCategoria_asignacion_familiar + totalCategoria_retencion - totalCategoria_contribucion, "#,###,##0.00")
            ' Compromiso leaves out type 7 and adds types 8 and 9 instead. With the same figures
            ' plus type 8 = 200, it gives 900 + 200 = 1,100.
            txtTotal_compromiso.Text = Format(totalCategoria_remunerativo - totalCategoria_no_remunerativo + totalCategoria_sac + totalCategoria_no_remunerativo_2 + totalCategoria_asignacion_familiar + totalCategoria_retencion + totalCategoria_contribucion_2 + totalCategoria_provision_sac, "#,###,##0.00")


        End If


    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when the selection is cleared. Emptying the grid first means
    ''' a deselect leaves no stale rows, while the grouped text boxes keep their last values until
    ''' the next selection.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged

        dgAgrupado.DataSource = Nothing

        ' Only the first selected item is used, so with several selected the others are ignored.
        If lv.SelectedItems.Count = 0 Then Exit Sub

        txtTotal_agrupado_remunerativo.Text = ""
        txtTotal_agrupado_sac.Text = ""
        txtTotal_agrupado_no_remunerativo.Text = ""
        txtTotal_agrupado_asignacion_familiar.Text = ""

        txtTotal_agrupado_retencion.Text = ""
        txtTotal_agrupado_contribucion.Text = ""
        txtTotal_agrupado_provision_sac.Text = ""

        txtTotal_agrupado_neto.Text = ""
        txtTotal_agrupado_compromiso.Text = ""


        ' Same column layout as in Load, rebuilt on every selection, so nothing carries over from
        ' the previous category.
        Dim dxAgrupado As DataTable = New DataTable

        dxAgrupado.Columns.Add("ORDEN", GetType(Integer))
        dxAgrupado.Columns.Add("CODIGO", GetType(Integer))
        dxAgrupado.Columns.Add("DESCRIPCION", GetType(String))
        dxAgrupado.Columns.Add("CANTIDAD", GetType(Decimal))
        dxAgrupado.Columns.Add("REMUNERATIVO", GetType(Decimal))
        dxAgrupado.Columns.Add("SAC", GetType(Decimal))
        dxAgrupado.Columns.Add("NO_REMUNERATIVO", GetType(Decimal))
        dxAgrupado.Columns.Add("ASIGNACION_FAMILIAR", GetType(Decimal))
        dxAgrupado.Columns.Add("RETENCION", GetType(Decimal))
        dxAgrupado.Columns.Add("CONTRIBUCION", GetType(Decimal))
        dxAgrupado.Columns.Add("PROVISION_SAC", GetType(Decimal))

        Dim dxTotales As DataTable = New DataTable

        Dim x As ListViewItem = lv.SelectedItems(0)


        Dim strSQL As String = ""

        ' As in Load, this description lookup matches REGISTRO_CUIT.
        strSQL = "SELECT " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, " & _
                    "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS T WHERE T.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT  AND T.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND T.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND T.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @registro_cuit AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @anio AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @mes AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @categoria " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        Me.Cursor = Cursors.WaitCursor

        ' Given a connection string, the adapter opens and closes its own connection around Fill.
        ' Unlike Load, there is no error handling here, so a database failure propagates out of
        ' the handler.
        Using objDataAdapter As New SqlDataAdapter(strSQL, CADENA_CONEXION_SQLSERVER)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@registro_cuit", REGISTRO_CUIT)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@anio", PARAMETRO_ANIO)
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@mes", PARAMETRO_MES)
            ' A single @categoria parameter replaces the OR list used in Load, restricting the
            ' sums to the clicked category's code.
            objDataAdapter.SelectCommand.Parameters.AddWithValue("@categoria", x.SubItems(1).Text)
            objDataAdapter.Fill(dxTotales)
        End Using

        Me.Cursor = Cursors.Default

        Dim totalCategoria_remunerativo As Decimal = 0
        Dim totalCategoria_no_remunerativo As Decimal = 0
        Dim totalCategoria_sac As Decimal = 0
        Dim totalCategoria_contribucion As Decimal = 0
        Dim totalCategoria_asignacion_familiar As Decimal = 0
        Dim totalCategoria_retencion As Decimal = 0
        Dim totalCategoria_contribucion_2 As Decimal = 0
        Dim totalCategoria_provision_sac As Decimal = 0
        Dim totalCategoria_no_remunerativo_2 As Decimal = 0

        For Each rowTotal As DataRow In dxTotales.Rows
            Dim newRowAgrupado As DataRow = dxAgrupado.NewRow()
            newRowAgrupado("codigo") = rowTotal("codigo")
            newRowAgrupado("descripcion") = rowTotal("descripcion")
            newRowAgrupado("cantidad") = rowTotal("suma_cantidad")

            ' Same ORDEN rule and TIPO-to-column mapping as in Load; any change to one copy must
            ' be made in both to keep the two grids consistent.
            newRowAgrupado("orden") = 10000000 * CInt(rowTotal("tipo")) + CLng(rowTotal("codigo"))

            Select Case CUShort(rowTotal("tipo"))

                Case 1
                    newRowAgrupado("remunerativo") = rowTotal("suma_monto")
                    totalCategoria_remunerativo += CDec(rowTotal("suma_monto"))
                Case 2
                    ' Negated for display, summed positive, and subtracted from the type 1 total
                    ' below.
                    newRowAgrupado("remunerativo") = -CDec(rowTotal("suma_monto"))
                    totalCategoria_no_remunerativo += CDec(rowTotal("suma_monto"))
                Case 3

                    newRowAgrupado("orden") = 20000000 + CLng(rowTotal("codigo"))

                    newRowAgrupado("sac") = rowTotal("suma_monto")
                    totalCategoria_sac += CDec(rowTotal("suma_monto"))
                Case 4

                    newRowAgrupado("orden") = 30000000 + CLng(rowTotal("codigo"))

                    newRowAgrupado("no_remunerativo") = rowTotal("suma_monto")
                    totalCategoria_no_remunerativo_2 += CDec(rowTotal("suma_monto"))
                Case 5

                    newRowAgrupado("orden") = 40000000 + CLng(rowTotal("codigo"))

                    newRowAgrupado("no_remunerativo") = rowTotal("suma_monto")
                    totalCategoria_asignacion_familiar += CDec(rowTotal("suma_monto"))


                Case 6
                    newRowAgrupado("orden") = 50000000 + CLng(rowTotal("codigo"))

                    newRowAgrupado("asignacion_familiar") = rowTotal("suma_monto")
                    totalCategoria_retencion += CDec(rowTotal("suma_monto"))
                Case 7
                    newRowAgrupado("orden") = 60000000 + CLng(rowTotal("codigo"))
                    newRowAgrupado("retencion") = rowTotal("suma_monto")
                    totalCategoria_contribucion += CDec(rowTotal("suma_monto"))
                Case 8
                    newRowAgrupado("orden") = 70000000 + CLng(rowTotal("codigo"))
                    newRowAgrupado("contribucion") = rowTotal("suma_monto")
                    totalCategoria_contribucion_2 += CDec(rowTotal("suma_monto"))
                Case 9
                    newRowAgrupado("orden") = 80000000 + CLng(rowTotal("codigo"))
                    newRowAgrupado("provision_sac") = rowTotal("suma_monto")
                    totalCategoria_provision_sac += CDec(rowTotal("suma_monto"))

            End Select


            dxAgrupado.Rows.Add(newRowAgrupado)

        Next

        ' Rebinding a new BindingSource each time replaces the grid contents, sorted by ORDEN.
        Dim bs As New BindingSource
        bs.DataSource = dxAgrupado
        bs.Sort = "ORDEN"
        dgAgrupado.AutoGenerateColumns = False
        dgAgrupado.DataSource = bs

        txtTotal_agrupado_remunerativo.Text = Format(totalCategoria_remunerativo - totalCategoria_no_remunerativo, "#,###,##0.00")
        txtTotal_agrupado_sac.Text = Format(totalCategoria_sac, "#,###,##0.00")
        txtTotal_agrupado_no_remunerativo.Text = Format(totalCategoria_no_remunerativo_2 + totalCategoria_asignacion_familiar, "#,###,##0.00")

        txtTotal_agrupado_asignacion_familiar.Text = Format(totalCategoria_retencion, "#,###,##0.00")
        txtTotal_agrupado_retencion.Text = Format(totalCategoria_contribucion, "#,###,##0.00")
        txtTotal_agrupado_contribucion.Text = Format(totalCategoria_contribucion_2, "#,###,##0.00")
        txtTotal_agrupado_provision_sac.Text = Format(totalCategoria_provision_sac, "#,###,##0.00")

        ' Same neto and compromiso formulas as in Load, computed over this one category.
        txtTotal_agrupado_neto.Text = Format(totalCategoria_remunerativo - totalCategoria_no_remunerativo + totalCategoria_sac + totalCategoria_no_remunerativo_2 + totalCategoria_asignacion_familiar + totalCategoria_retencion - totalCategoria_contribucion, "#,###,##0.00")
        txtTotal_agrupado_compromiso.Text = Format(totalCategoria_remunerativo - totalCategoria_no_remunerativo + totalCategoria_sac + totalCategoria_no_remunerativo_2 + totalCategoria_asignacion_familiar + totalCategoria_retencion + totalCategoria_contribucion_2 + totalCategoria_provision_sac, "#,###,##0.00")

        ' Counts the code-and-type rows for the selected category, not the receipts behind them.
        RegistrosToolStripStatusLabel.Text = "Registros: " & dxAgrupado.Rows.Count.ToString

    End Sub
End Class
