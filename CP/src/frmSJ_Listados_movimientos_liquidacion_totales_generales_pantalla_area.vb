' Shows concept totals of one liquidation (PARAMETRO_ANIO, PARAMETRO_MES, PARAMETRO_LIQUIDACION)
' for the current REGISTRO_CUIT. On load, one grouped query covers every area code in lv, or all
' areas when lv is empty, and fills dgTotal and the general total boxes. Selecting an item in lv
' repeats the query for that area and fills dgAgrupado, its own boxes and the record count. Both
' handlers copy result rows into a new TOTALES_GENERALES table with an ORDEN sort key, placing
' amounts by type and summing them per type. The parameters are read during Load, so set them
' before showing the form.
Imports GalteMex
Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_area

    ''' <summary>
    ''' The three parameters are concatenated into the WHERE clause of every query as plain numbers,
    ''' and Load reads them when the form is shown.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16
    Public PARAMETRO_LIQUIDACION As Int16

    ''' <summary>
    ''' Builds the area filter from every item in lv, not just the selected ones, taking each area
    ''' code from the item's second column (SubItems(1)). It then runs the grouped query and fills
    ''' dgTotal and the general totals. On a query error it shows the message and leaves the grid
    ''' and boxes as they were.
    ''' </summary>
    Private Sub frmListados_movimientos_liquidacion_totales_generales_pantalla_area_pantalla_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim conjunto_datos As New DataSetSJ_Listados_movimientos_totales_generales
        Dim liquidacion_dt As New DataTable
        Dim AREAS As String = "("
        ' Holds the area codes in the same order as the @CODIGO_AREA0, @CODIGO_AREA1...
        ' placeholders, so the index used when adding parameters matches the name written into the
        ' SQL.
        Dim AREAS_VALORES As New List(Of String)
        AREAS = "("
        For Each ITEM_SELECCIONADO As ListViewItem In Me.lv.Items
            ' The placeholder suffix is read from AREAS_VALORES.Count before the Add, so with two
            ' items AREAS becomes "(...CODIGO_AREA = @CODIGO_AREA0 OR ...CODIGO_AREA =
            ' @CODIGO_AREA1 OR " before trimming.
            AREAS = AREAS & "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA" & AREAS_VALORES.Count & " OR "
            AREAS_VALORES.Add(ITEM_SELECCIONADO.SubItems(1).Text)
        Next
        ' Removes the trailing " OR " (4 characters) and closes the parenthesis. When lv holds no
        ' items, AREAS is left empty so the query below runs without an area filter.
        AREAS = If(AREAS_VALORES.Count = 0, "", Microsoft.VisualBasic.Left(AREAS, AREAS.Length - 4) & ")")
        Dim sSQL As String = ""
        ' The filtered query wraps AREAS in one more pair of parentheses, so the OR chain stays
        ' separate from the AND conditions around it.
        If AREAS <> "" Then
            ' Groups concept lines by code and type and sums CANTIDAD and MONTO, so a code that
            ' appears under two types yields two rows. DESCRIPCION comes from a correlated TOP 1
            ' subquery without ORDER BY, taking the description of whichever matching line the
            ' server returns. The join on CUIT, year, month, liquidation and LEGAJO is what makes
            ' CODIGO_AREA of the receipt available to the filter.
            sSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO" & _
                    " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & _
                    " INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" & _
                    " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & PARAMETRO_ANIO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & PARAMETRO_MES & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & " AND (" & AREAS & ") AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9" & _
                    " GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"
        Else

            ' Without areas the join to SJ_LIQUIDACIONES_RECIBOS is still kept, so only concept
            ' lines that have a matching receipt row are summed.
            sSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO" & _
                    " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & _
                    " INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" & _
                    " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & PARAMETRO_ANIO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & PARAMETRO_MES & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9" & _
                    " GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

        End If
        ' Set when the query throws; it skips all processing below, so the grid and total boxes
        ' keep their previous contents.
        Dim reporte_error As Boolean = False
        'Cursor del mouse de reloj
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Connection and adapter are disposed at the end of their Using blocks even when Fill
            ' throws; the exception is then caught below.
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Using da As New SqlClient.SqlDataAdapter(sSQL, cn)
                    ' Only the CUIT and the area codes travel as parameters; each area code is
                    ' added as text under the placeholder name carrying the same index it got when
                    ' AREAS was built.
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    For indice As Integer = 0 To AREAS_VALORES.Count - 1
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA" & indice, AREAS_VALORES(indice))
                    Next
                    da.Fill(liquidacion_dt)
                End Using
            End Using
        Catch ex As Exception
            ' The wait cursor is still set while this message box is open, because it is reset
            ' only after the Try block.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            reporte_error = True
        End Try
        'Regreso el mouse a la normalidad
        Me.Cursor = Cursors.Default
        If reporte_error = False Then
            'Recorro el datatable para buscar los recibos y pasarlos al conjunto de datos
            Dim remunerativo As Decimal = 0
            Dim no_remunerativo_sin_ap As Decimal = 0
            Dim no_remunerativo_con_ap As Decimal = 0
            Dim sac As Decimal = 0
            Dim suma_noremunerativo As Decimal = 0
            Dim suma_asignacionfamiliar As Decimal = 0
            Dim suma_retencion As Decimal = 0
            Dim suma_contribucion As Decimal = 0
            Dim suma_provisionsac As Decimal = 0
            For Each prestacion_dts As DataRow In liquidacion_dt.Rows
                Dim total_generales_rw As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow
                total_generales_rw = conjunto_datos.TOTALES_GENERALES.NewTOTALES_GENERALESRow
                total_generales_rw.CODIGO = prestacion_dts.Item("codigo")
                ' ToString turns a DBNull description into an empty string, so a code without
                ' description still produces a row.
                total_generales_rw.DESCRIPCION = prestacion_dts.Item("descripcion").ToString
                total_generales_rw.CANTIDAD = prestacion_dts.Item("suma_cantidad")
                ' ORDEN sorts rows by type band, then by code; for example tipo 1 with codigo 123
                ' gives 10000123. Remunerative and discount rows keep this value, the later cases
                ' overwrite it with their own band, and a type matching no case keeps it and gets
                ' no amount column.
                total_generales_rw.ORDEN = 10000000 * CInt(prestacion_dts.Item("tipo")) + CLng(prestacion_dts.Item("codigo"))
                ' CByte throws an OverflowException for a negative type.
                Select Case CByte(prestacion_dts.Item("tipo"))
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.REMUNERATIVO
                        total_generales_rw.REMUNERATIVO = prestacion_dts.Item("suma_monto")
                        remunerativo += prestacion_dts.Item("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento
                        ' Discount rows show their amount negated in the REMUNERATIVO column, and
                        ' their sum goes into no_remunerativo_con_ap, which the totals subtract
                        ' from remunerativo.
                        total_generales_rw.REMUNERATIVO = -1 * prestacion_dts.Item("suma_monto")
                        no_remunerativo_con_ap += prestacion_dts.Item("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.SAC
                        total_generales_rw.ORDEN = 20000000 + CLng(prestacion_dts.Item("codigo"))
                        total_generales_rw.SAC = CDec(prestacion_dts.Item("suma_monto"))
                        sac += prestacion_dts.Item("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo
                        total_generales_rw.ORDEN = 30000000 + CLng(prestacion_dts.Item("codigo"))
                        total_generales_rw.NO_REMUNERATIVO = CDec(prestacion_dts.Item("suma_monto"))
                        suma_noremunerativo += prestacion_dts.Item("suma_monto")
                    ' Rounding rows share the NO_REMUNERATIVO column with non-remunerative rows
                    ' but sum into no_remunerativo_sin_ap, which is added back into the
                    ' non-remunerative total.
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo
                        total_generales_rw.ORDEN = 40000000 + CLng(prestacion_dts.Item("codigo"))
                        total_generales_rw.NO_REMUNERATIVO = CDec(prestacion_dts.Item("suma_monto"))
                        no_remunerativo_sin_ap += prestacion_dts.Item("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar
                        total_generales_rw.ORDEN = 50000000 + CLng(prestacion_dts.Item("codigo"))
                        total_generales_rw.ASIGNACION_FAMILIAR = CDec(prestacion_dts.Item("suma_monto"))
                        suma_asignacionfamiliar += prestacion_dts.Item("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Retencion
                        total_generales_rw.ORDEN = 60000000 + CLng(prestacion_dts.Item("codigo"))
                        total_generales_rw.RETENCION = CDec(prestacion_dts.Item("suma_monto"))
                        suma_retencion += prestacion_dts.Item("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion
                        total_generales_rw.ORDEN = 70000000 + CLng(prestacion_dts.Item("codigo"))
                        total_generales_rw.CONTRIBUCION = CDec(prestacion_dts.Item("suma_monto"))
                        suma_contribucion += prestacion_dts.Item("suma_monto")
                    Case mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC
                        total_generales_rw.ORDEN = 80000000 + CLng(prestacion_dts.Item("codigo"))
                        total_generales_rw.PROVISION_SAC = CDec(prestacion_dts.Item("suma_monto"))
                        suma_provisionsac += prestacion_dts.Item("suma_monto")
                End Select
                'AGREGO EL REGISTRO AL DATATABLE
                conjunto_datos.TOTALES_GENERALES.AddTOTALES_GENERALESRow(total_generales_rw)
            Next
            ' AGRUPACION TOTAL
            Dim OBJETO_ORDENADOR_AGRUPADO As New BindingSource
            ' The BindingSource sorts its view by ORDEN ascending without reordering the DataTable
            ' itself, so the grid lists rows by type band and then by code.
            OBJETO_ORDENADOR_AGRUPADO.DataSource = conjunto_datos.TOTALES_GENERALES
            OBJETO_ORDENADOR_AGRUPADO.Sort = "ORDEN"

            ' With AutoGenerateColumns off, the grid shows only its own defined columns, bound
            ' through their DataPropertyName.
            dgTotal.AutoGenerateColumns = False
            dgTotal.DataSource = OBJETO_ORDENADOR_AGRUPADO
            ' Format groups thousands and always shows two decimals, so 1234567.5 displays as
            ' 1,234,567.50 with the usual separators and zero as 0.00. The remunerative box shows
            ' remunerativo minus discounts.
            Me.txtTotal_remunerativo.Text = Format(remunerativo - no_remunerativo_con_ap, "#,###,##0.00")
            Me.txtTotal_sac.Text = Format(sac, "#,###,##0.00")
            Me.txtTotal_no_remunerativo.Text = Format(suma_noremunerativo + no_remunerativo_sin_ap, "#,###,##0.00")
            Me.txtTotal_asignacion_familiar.Text = Format(suma_asignacionfamiliar, "#,###,##0.00")
            Me.txtTotal_retencion.Text = Format(suma_retencion, "#,###,##0.00")
            Me.txtTotal_contribucion.Text = Format(suma_contribucion, "#,###,##0.00")
            Me.txtTotal_provision_sac.Text = Format(suma_provisionsac, "#,###,##0.00")
            ' Net is remunerative less discounts, plus SAC, non-remunerative, rounding and family
            ' allowance, minus retentions. Example: 1000 remunerative, 100 discounts, 50 SAC, 20
            ' non-remunerative, 0.30 rounding, 10 allowance and 170 retentions give 900 + 50 + 20
            ' + 0.30 + 10 - 170 = 810.30.
            Me.txtTotal_neto.Text = Format(remunerativo - no_remunerativo_con_ap + sac + suma_noremunerativo + no_remunerativo_sin_ap + suma_asignacionfamiliar - suma_retencion, "#,###,##0.00")
            ' Commitment uses the same base as net but adds contributions and SAC provision
            ' instead of subtracting retentions; with the numbers above plus 200 contributions and
            ' 80 provision it is 900 + 50 + 20.30 + 10 + 200 + 80 = 1260.30.
            Me.txtTotal_compromiso.Text = Format(remunerativo - no_remunerativo_con_ap + sac + suma_noremunerativo + no_remunerativo_sin_ap + suma_asignacionfamiliar + suma_contribucion + suma_provisionsac, "#,###,##0.00")
        End If
    End Sub
    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the concept query for the first selected area only and fills dgAgrupado, the agrupado
    ''' total boxes and the record count. The event also fires when the selection is cleared, which
    ''' is why the grid is emptied before the selection is checked.
    ''' </summary>
    Private Sub lv_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lv.SelectedIndexChanged
        'BORRO EL DATASOURCE
        Me.dgAgrupado.DataSource = Nothing
        ' With no selection only the grid is cleared; the agrupado text boxes and the status label
        ' keep their previous values.
        If lv.SelectedItems.Count = 0 Then
        Else
            txtTotal_agrupado_remunerativo.Text = ""
            txtTotal_agrupado_sac.Text = ""
            txtTotal_agrupado_no_remunerativo.Text = ""
            txtTotal_agrupado_asignacion_familiar.Text = ""
            txtTotal_agrupado_retencion.Text = ""
            txtTotal_agrupado_contribucion.Text = ""
            txtTotal_agrupado_provision_sac.Text = ""
            txtTotal_agrupado_neto.Text = ""
            txtTotal_agrupado_compromiso.Text = ""
            Dim conjunto_datos As New DataSetSJ_Listados_movimientos_totales_generales
            Dim liquidacion_dt As New DataTable

            ' Only the first selected item is used, even when several are selected.
            Dim ITEM_SELECCIONADO As ListViewItem = lv.SelectedItems.Item(0)
            ' Same grouping and description subquery as the filtered query in Load, but
            ' REGISTRO_CUIT is left out of the select list and the area filter is a single
            ' equality instead of an OR chain.
            Dim sSQL As String = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND X.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND X.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO) AS DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO" & _
                       " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & _
                       " INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" & _
                       " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & PARAMETRO_ANIO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & PARAMETRO_MES & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = " & PARAMETRO_LIQUIDACION & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <= 9 AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA" & _
                       " GROUP BY SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO"

            'Cursor del mouse de reloj
            Me.Cursor = Cursors.WaitCursor
            Dim reporte_error As Boolean = False
            Try
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Using da As New SqlClient.SqlDataAdapter(sSQL, cn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The area code comes from the selected item's second column and is sent
                        ' as text.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", ITEM_SELECCIONADO.SubItems(1).Text)
                        da.Fill(liquidacion_dt)
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                reporte_error = True
            End Try
            'Regreso el mouse a la normalidad
            Me.Cursor = Cursors.Default
            ' On failure the agrupado boxes stay empty, since they were cleared before the query
            ' ran.
            If reporte_error = False Then
                'Recorro el datatable para buscar los recibos y pasarlos al conjunto de datos
                Dim remunerativo As Decimal = 0
                Dim no_remunerativo_sin_ap As Decimal = 0
                Dim no_remunerativo_con_ap As Decimal = 0
                Dim sac As Decimal = 0
                Dim suma_noremunerativo As Decimal = 0
                Dim suma_asignacionfamiliar As Decimal = 0
                Dim suma_retencion As Decimal = 0
                Dim suma_contribucion As Decimal = 0
                Dim suma_provisionsac As Decimal = 0

                For Each prestacion_dts As DataRow In liquidacion_dt.Rows

                    Dim total_generales_rw As DataSetSJ_Listados_movimientos_totales_generales.TOTALES_GENERALESRow
                    total_generales_rw = conjunto_datos.TOTALES_GENERALES.NewTOTALES_GENERALESRow
                    total_generales_rw.CODIGO = prestacion_dts.Item("codigo")
                    total_generales_rw.DESCRIPCION = prestacion_dts.Item("descripcion").ToString
                    total_generales_rw.CANTIDAD = prestacion_dts.Item("suma_cantidad")
                    ' Uses CLng for the type where Load uses CInt; with TIPO at most 9 the product
                    ' stays well inside Int32, for example 9 × 10000000 = 90000000.
                    total_generales_rw.ORDEN = 10000000 * CLng(prestacion_dts.Item("tipo")) + CLng(prestacion_dts.Item("codigo"))
                    ' Cases use the numeric type directly. Cases 3 to 9 overwrite ORDEN with (tipo
                    ' - 1) × 10000000 + codigo, so tipo 5 with codigo 123 first gets 50000123 and
                    ' ends as 40000123. Types 1 and 2 keep tipo × 10000000 + codigo, so tipo 2 and
                    ' tipo 3 rows share the 20000000 band. Type 0 matches no case and is added
                    ' with ORDEN equal to its code and no amount set. CUShort throws for a
                    ' negative type.
                    Select Case CUShort(prestacion_dts.Item("tipo"))
                        Case 1
                            total_generales_rw.REMUNERATIVO = CDec(prestacion_dts.Item("suma_monto"))
                            remunerativo += prestacion_dts.Item("suma_monto")
                        ' Type 2 rows show their amount negated in REMUNERATIVO and sum into the
                        ' variable named sac, which the totals below subtract from remunerativo.
                        Case 2
                            total_generales_rw.REMUNERATIVO = -1 * CDec(prestacion_dts.Item("suma_monto"))
                            sac += prestacion_dts.Item("suma_monto")
                        ' Type 3 rows fill the SAC column and sum into suma_noremunerativo, which
                        ' is the value the agrupado SAC box shows.
                        Case 3
                            total_generales_rw.ORDEN = 20000000 + CLng(prestacion_dts.Item("codigo"))
                            total_generales_rw.SAC = CDec(prestacion_dts.Item("suma_monto"))
                            suma_noremunerativo += prestacion_dts.Item("suma_monto")
                        ' Types 4 and 5 both fill NO_REMUNERATIVO, summing into
                        ' no_remunerativo_sin_ap and no_remunerativo_con_ap respectively; the
                        ' non-remunerative box adds the two.
                        Case 4
                            total_generales_rw.ORDEN = 30000000 + CLng(prestacion_dts.Item("codigo"))
                            total_generales_rw.NO_REMUNERATIVO = CDec(prestacion_dts.Item("suma_monto"))
                            no_remunerativo_sin_ap += prestacion_dts.Item("suma_monto")
                        Case 5
                            total_generales_rw.ORDEN = 40000000 + CLng(prestacion_dts.Item("codigo"))
                            total_generales_rw.NO_REMUNERATIVO = CDec(prestacion_dts.Item("suma_monto"))
                            no_remunerativo_con_ap += prestacion_dts.Item("suma_monto")
                        Case 6
                            total_generales_rw.ORDEN = 50000000 + CLng(prestacion_dts.Item("codigo"))
                            ' From type 6 on the column is set by name through Item with the raw
                            ' query value, leaving the conversion to the DataTable column instead
                            ' of the typed property.
                            total_generales_rw.Item("asignacion_familiar") = prestacion_dts.Item("suma_monto")
                            suma_asignacionfamiliar += prestacion_dts.Item("suma_monto")
                        Case 7
                            total_generales_rw.ORDEN = 60000000 + CLng(prestacion_dts.Item("codigo"))
                            total_generales_rw.Item("retencion") = prestacion_dts.Item("suma_monto")
                            suma_retencion += prestacion_dts.Item("suma_monto")
                        Case 8
                            total_generales_rw.ORDEN = 70000000 + CLng(prestacion_dts.Item("codigo"))
                            total_generales_rw.Item("contribucion") = prestacion_dts.Item("suma_monto")
                            suma_contribucion += prestacion_dts.Item("suma_monto")
                        Case 9
                            total_generales_rw.ORDEN = 80000000 + CLng(prestacion_dts.Item("codigo"))
                            total_generales_rw.Item("provision_sac") = prestacion_dts.Item("suma_monto")
                            suma_provisionsac += prestacion_dts.Item("suma_monto")
                    End Select
                    'AGREGO EL REGISTRO AL DS
                    conjunto_datos.TOTALES_GENERALES.Rows.Add(total_generales_rw)
                Next
                ' AGRUPACION AGRUPADO
                Dim OBJETO_ORDENADOR_AGRUPADO As New BindingSource
                OBJETO_ORDENADOR_AGRUPADO.DataSource = conjunto_datos.TOTALES_GENERALES
                OBJETO_ORDENADOR_AGRUPADO.Sort = "ORDEN"
                dgAgrupado.AutoGenerateColumns = False
                Me.dgAgrupado.DataSource = OBJETO_ORDENADOR_AGRUPADO
                ' The remunerative box shows the type 1 sum minus the type 2 sum.
                Me.txtTotal_agrupado_remunerativo.Text = Format(remunerativo - sac, "#,###,##0.00")
                Me.txtTotal_agrupado_sac.Text = Format(suma_noremunerativo, "#,###,##0.00")
                Me.txtTotal_agrupado_no_remunerativo.Text = Format(no_remunerativo_sin_ap + no_remunerativo_con_ap, "#,###,##0.00")
                Me.txtTotal_agrupado_asignacion_familiar.Text = Format(suma_asignacionfamiliar, "#,###,##0.00")
                Me.txtTotal_agrupado_retencion.Text = Format(suma_retencion, "#,###,##0.00")
                Me.txtTotal_agrupado_contribucion.Text = Format(suma_contribucion, "#,###,##0.00")
                Me.txtTotal_agrupado_provision_sac.Text = Format(suma_provisionsac, "#,###,##0.00")
                ' Net and commitment repeat the Load formulas with the accumulators taken by type
                ' number: type 1 minus type 2, plus types 3, 4, 5 and 6, then minus type 7 for net
                ' or plus types 8 and 9 for commitment.
                Me.txtTotal_agrupado_neto.Text = Format(remunerativo - sac + suma_noremunerativo + no_remunerativo_sin_ap + no_remunerativo_con_ap + suma_asignacionfamiliar - suma_retencion, "#,###,##0.00")
                Me.txtTotal_agrupado_compromiso.Text = Format(remunerativo - sac + suma_noremunerativo + no_remunerativo_sin_ap + no_remunerativo_con_ap + suma_asignacionfamiliar + suma_contribucion + suma_provisionsac, "#,###,##0.00")
                ' The count includes every row added, also rows whose type matched no case.
                Me.RegistrosToolStripStatusLabel.Text = "REGISTROS: " & conjunto_datos.TOTALES_GENERALES.Rows.Count.ToString
            End If
        End If

    End Sub

End Class
