' Builds a checklist of extra columns for a spreadsheet export of payroll movements, from one of
' three sources: fixed employee-record fields, concepts settled in a chosen payroll period, or the
' full concept catalogue. Each row in lv carries the data field name in SubItems(1), a caption in
' SubItems(2) and a source tag in SubItems(3). The caller must set lvSeleccion before any load
' button is clicked, because every load drops rows whose field name is already a key in
' lvSeleccion. Accept or Cancel sets cancelado and hides the form, leaving its state readable by
' the caller.
Imports GalteMex

Public Class frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos

    ''' <summary>
    ''' Result flag read by the caller after the form hides. Only cmdAceptar and cmdCancelar change
    ''' it; the concept handlers declare a local variable with the same name that shadows this
    ''' field.
    ''' </summary>
    Public cancelado As Boolean = False
    ''' <summary>
    ''' Columns already chosen, keyed by field name. It must be non-null before any load button
    ''' runs, since each load calls lvSeleccion.Items.ContainsKey.
    ''' </summary>
    Public lvSeleccion As ListView

    ''' <summary>
    ''' Starts the totalling selector at index 0, the same value the two concept loaders restore.
    ''' </summary>
    Private Sub frmListadosMovimientosExportarXLSXDialogoColumnas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TotalizaToolStripButton.SelectedIndex = 0
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Hide rather than Close keeps the form undisposed, so the caller can still read cancelado
        ' and the checked rows in lv.
        cancelado = False
        Me.Hide()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Marks the dialog as abandoned before hiding, so the caller can skip whatever lv holds.
        cancelado = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Replaces the list with fixed employee-record fields, then removes any field already present
    ''' in lvSeleccion.
    ''' </summary>
    Private Sub DatosLegajosToolStripButton_Click(sender As Object, e As EventArgs) Handles DatosLegajosToolStripButton.Click

        ' Record fields force the totalling selector to index 1 and lock it; the concept loaders
        ' set it back to 0 and unlock it.
        TotalizaToolStripButton.SelectedIndex = 1
        TotalizaToolStripButton.Enabled = False
        ' Clearing first means each load shows only one source, never a mix of two.
        lv.Items.Clear()

        Dim objCol As ListViewItem
        ' Row layout shared by all loaders: the key is the first argument, the item text is empty
        ' and the image index is 0. SubItems(1) holds the data field name, SubItems(2) the caption
        ' and SubItems(3) the source tag.
        objCol = lv.Items.Add("LEGAJO", "", 0)
        objCol.SubItems.Add("LEGAJO")
        objCol.SubItems.Add("LEGAJO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("NOMBRE", "", 0)
        objCol.SubItems.Add("NOMBRE")
        objCol.SubItems.Add("NOMBRE")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("TIPO_DOCUMENTO", "", 0)
        objCol.SubItems.Add("TIPO_DOCUMENTO")
        objCol.SubItems.Add("TIPO DOCUMENTO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("NUMERO_DOCUMENTO", "", 0)
        objCol.SubItems.Add("NUMERO_DOCUMENTO")
        objCol.SubItems.Add("NUMERO DOCUMENTO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("FECHA_NACIMIENTO", "", 0)
        objCol.SubItems.Add("FECHA_NACIMIENTO")
        objCol.SubItems.Add("NACIMIENTO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("EDAD", "", 0)
        objCol.SubItems.Add("EDAD")
        objCol.SubItems.Add("EDAD")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("CUIL", "", 0)
        objCol.SubItems.Add("CUIL")
        objCol.SubItems.Add("CUIL")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("SEXO", "", 0)
        objCol.SubItems.Add("SEXO")
        objCol.SubItems.Add("SEXO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("NACIONALIDAD", "", 0)
        objCol.SubItems.Add("NACIONALIDAD")
        objCol.SubItems.Add("NACIONALIDAD")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("ESTADO_CIVIL", "", 0)
        objCol.SubItems.Add("ESTADO_CIVIL")
        objCol.SubItems.Add("ESTADO CIVIL")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("TITULO", "", 0)
        objCol.SubItems.Add("TITULO")
        objCol.SubItems.Add("TITULO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        ' Here the key "INGRESO" differs from the field name "FECHA_INGRESO" in SubItems(1). The
        ' same holds for EGRESO and CONDICION, so these rows cannot be found by key using their
        ' field name.
        objCol = lv.Items.Add("INGRESO", "", 0)
        objCol.SubItems.Add("FECHA_INGRESO")
        objCol.SubItems.Add("INGRESO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("EGRESO", "", 0)
        objCol.SubItems.Add("FECHA_EGRESO")
        objCol.SubItems.Add("EGRESO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("ANTIGUEDAD_RECONOCIDA", "", 0)
        objCol.SubItems.Add("ANTIGUEDAD_RECONOCIDA")
        objCol.SubItems.Add("ANTIGUEDAD_RECONOCIDA")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("CONDICION", "", 0)
        objCol.SubItems.Add("DESCRIPCION_CONDICION")
        objCol.SubItems.Add("CONDICION")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("CODIGO_SITUACION", "", 0)
        objCol.SubItems.Add("CODIGO_SITUACION")
        objCol.SubItems.Add("CODIGO SITUACION")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("DESCRIPCION_SITUACION", "", 0)
        objCol.SubItems.Add("DESCRIPCION_SITUACION")
        objCol.SubItems.Add("DESCRIPCION SITUACION")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("ANTIGUEDAD", "", 0)
        objCol.SubItems.Add("ANTIGUEDAD")
        objCol.SubItems.Add("ANTIGUEDAD")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("ADHERENTES_OS", "", 0)
        objCol.SubItems.Add("ADHERENTES_OS")
        objCol.SubItems.Add("ADHERENTES_OS OS")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("ADHERENTES_SF", "", 0)
        objCol.SubItems.Add("ADHERENTES_SF")
        objCol.SubItems.Add("ADHERENTES_SF SF")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("DEJOS_TIPO_PORCENTAJE", "", 0)
        objCol.SubItems.Add("DEJOS_TIPO_PORCENTAJE")
        objCol.SubItems.Add("REG. JUB.")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("CODIGO_CATEGORIA", "", 0)
        objCol.SubItems.Add("CODIGO_CATEGORIA")
        objCol.SubItems.Add("CODIGO CATEGORIA")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("DESCRIPCION_CATEGORIA", "", 0)
        objCol.SubItems.Add("DESCRIPCION_CATEGORIA")
        objCol.SubItems.Add("DESCRIPCION CATEGORIA")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("FECHA_CATEGORIA", "", 0)
        objCol.SubItems.Add("FECHA_CATEGORIA")
        objCol.SubItems.Add("FECHA CATEGORIA")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("CODIGO_CONVENIO", "", 0)
        objCol.SubItems.Add("CODIGO_CONVENIO")
        objCol.SubItems.Add("CODIGO CONVENIO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("DESCRIPCION_CONVENIO", "", 0)
        objCol.SubItems.Add("DESCRIPCION_CONVENIO")
        objCol.SubItems.Add("DESCRIPCION CONVENIO")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("FUNCION", "", 0)
        objCol.SubItems.Add("FUNCION")
        objCol.SubItems.Add("FUNCION")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("CODIGO_AREA", "", 0)
        objCol.SubItems.Add("CODIGO_AREA")
        objCol.SubItems.Add("CODIGO AREA")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("DESCRIPCION_AREA", "", 0)
        objCol.SubItems.Add("DESCRIPCION_AREA")
        objCol.SubItems.Add("DESCRIPCION AREA")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("CODIGO_PARTICION", "", 0)
        objCol.SubItems.Add("CODIGO_PARTICION")
        objCol.SubItems.Add("CODIGO PARTICION")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("CORTE_CONTROL", "", 0)
        objCol.SubItems.Add("CORTE_CONTROL")
        objCol.SubItems.Add("CORTE CONTROL")
        objCol.SubItems.Add("CAMPO_LEGAJO")
        objCol = lv.Items.Add("BASICO", "", 0)
        objCol.SubItems.Add("BASICO")
        objCol.SubItems.Add("BASICO")
        objCol.SubItems.Add("CAMPO_LEGAJO")

        ' Matches on SubItems(1), the field name, against lvSeleccion keys. It removes the item
        ' object itself, so rows whose key differs from their field name are still removed.
        For Each objCol In lv.Items
            If lvSeleccion.Items.ContainsKey(objCol.SubItems(1).Text) Then
                lv.Items.Remove(objCol)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Asks which value kinds and concept types to offer, then asks for a payroll period. It lists
    ''' only the concepts that appear in settled receipts for that period and REGISTRO_CUIT, with
    ''' one row per selected value kind for each concept.
    ''' </summary>
    Private Sub ConceptosLiquidadosToolStripButton_Click(sender As Object, e As EventArgs) Handles ConceptosLiquidadosToolStripButton.Click

        TotalizaToolStripButton.SelectedIndex = 0
        TotalizaToolStripButton.Enabled = True

        ' Local flags copied out of the option dialog before it is disposed. Everything after the
        ' With block uses these copies, not the dialog's controls.
        Dim cancelado As Boolean
        Dim chkMonto As Boolean
        Dim chkImporte As Boolean
        Dim chkPorcentaje As Boolean
        Dim chkPrecio As Boolean
        Dim chkCantidad As Boolean
        Dim tip1 As Boolean
        Dim tip2 As Boolean
        Dim tip3 As Boolean
        Dim tip4 As Boolean
        Dim tip5 As Boolean
        Dim tip6 As Boolean
        Dim tip7 As Boolean
        Dim tip8 As Boolean
        Dim tip9 As Boolean
        Dim tip10 As Boolean
        Dim tip11 As Boolean
        ' Reads from the default instance of the option dialog. Disposing it at the end makes the
        ' next access create a new dialog, so the options start from their initial state on each
        ' click.
        With frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos_opcion
            .ShowDialog()
            If Not .cancelado Then
                chkMonto = .chkMonto.Checked
                chkImporte = .chkImporte.Checked
                chkPorcentaje = .chkPorcentaje.Checked
                chkPrecio = .chkPrecio.Checked
                chkCantidad = .chkCantidad.Checked
                ' chkTipos item 0 maps to concept TIPO 1, and so on up to item 10 for TIPO 11. The
                ' dialog's list must therefore have at least 11 items, or GetItemChecked throws.
                tip1 = .chkTipos.GetItemChecked(0)
                tip2 = .chkTipos.GetItemChecked(1)
                tip3 = .chkTipos.GetItemChecked(2)
                tip4 = .chkTipos.GetItemChecked(3)
                tip5 = .chkTipos.GetItemChecked(4)
                tip6 = .chkTipos.GetItemChecked(5)
                tip7 = .chkTipos.GetItemChecked(6)
                tip8 = .chkTipos.GetItemChecked(7)
                tip9 = .chkTipos.GetItemChecked(8)
                tip10 = .chkTipos.GetItemChecked(9)
                tip11 = .chkTipos.GetItemChecked(10)
                cancelado = False
            Else
                cancelado = True
            End If
            ' Disposed only after every checkbox value has been copied into the locals above.
            .Dispose()
        End With

        If Not cancelado Then

            ' The list is cleared before the period prompt, so cancelling the period search leaves
            ' an empty list rather than the previous one.
            lv.Items.Clear()

            ' The query runs only when the period search returns a non-empty string. ANIO, MES and
            ' LIQUIDACION are then read from oSJ_Buscar_periodo and converted with CInt.
            If oSJ_Buscar_periodo.Buscar(True, True) <> "" Then


                Using cnSqlServer As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnSqlServer.Open()
                    ' Each "TIPO = n AND 1 = @TIPOn" clause is true only when its flag is 1. For
                    ' example, with only tip1 and tip3 checked, only TIPO 1 and 3 rows pass, and
                    ' with none checked nothing is returned. GROUP BY gives one row per type and
                    ' code, and the correlated TOP 1 subquery supplies a description that the
                    ' grouping would otherwise exclude. The ordering key puts TIPO 2 CODIGO 150 at
                    ' 2000150, after every TIPO 1 row while codes stay below 1000000.
                    Dim seleccionar_conceptos As String = "SELECT TIPO, CODIGO, (SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND X.ANIO = @ANIO AND X.MES = @MES AND X.LIQUIDACION = @LIQUIDACION) AS DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND (TIPO = 1 AND 1 = @TIPO1 OR TIPO = 2 AND 1 = @TIPO2 OR TIPO = 3 AND 1 = @TIPO3 OR TIPO = 4 AND 1 = @TIPO4 OR TIPO = 5 AND 1 = @TIPO5 OR TIPO = 6 AND 1 = @TIPO6 OR TIPO = 7 AND 1 = @TIPO7 OR TIPO = 8 AND 1 = @TIPO8 OR TIPO = 9 AND 1 = @TIPO9 OR TIPO = 10 AND 1 = @TIPO10 OR TIPO = 11 AND 1 = @TIPO11) GROUP BY REGISTRO_CUIT, TIPO, CODIGO ORDER BY TIPO * 1000000 + CODIGO"
                    Using adaptador As New SqlClient.SqlDataAdapter(seleccionar_conceptos, cnSqlServer)
                        With adaptador.SelectCommand.Parameters
                            .AddWithValue("@ANIO", CInt(oSJ_Buscar_periodo.ANIO))
                            .AddWithValue("@MES", CInt(oSJ_Buscar_periodo.MES))
                            .AddWithValue("@LIQUIDACION", CInt(oSJ_Buscar_periodo.LIQUIDACION))
                            .AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            ' Checkbox states become integers 1 or 0 so they can be compared with
                            ' the literal 1 in the query.
                            .AddWithValue("@TIPO1", CInt(IIf(tip1, 1, 0)))
                            .AddWithValue("@TIPO2", CInt(IIf(tip2, 1, 0)))
                            .AddWithValue("@TIPO3", CInt(IIf(tip3, 1, 0)))
                            .AddWithValue("@TIPO4", CInt(IIf(tip4, 1, 0)))
                            .AddWithValue("@TIPO5", CInt(IIf(tip5, 1, 0)))
                            .AddWithValue("@TIPO6", CInt(IIf(tip6, 1, 0)))
                            .AddWithValue("@TIPO7", CInt(IIf(tip7, 1, 0)))
                            .AddWithValue("@TIPO8", CInt(IIf(tip8, 1, 0)))
                            .AddWithValue("@TIPO9", CInt(IIf(tip9, 1, 0)))
                            .AddWithValue("@TIPO10", CInt(IIf(tip10, 1, 0)))
                            .AddWithValue("@TIPO11", CInt(IIf(tip11, 1, 0)))
                        End With
                        Dim tablaConceptos As New DataTable
                        adaptador.Fill(tablaConceptos)
                        ' Each concept row yields up to five list rows, one for each checked kind.
                        ' For example, with Monto and Importe checked, concept 150 gives keys
                        ' MONTO_150 and IMPORTE_150.
                        For Each registro As DataRow In tablaConceptos.Rows
                            Dim objCol As ListViewItem
                            If chkMonto Then
                                ' Key and SubItems(1) hold the same text here, so RemoveByKey in
                                ' the filter loop below finds these rows.
                                objCol = lv.Items.Add("MONTO_" & registro("codigo").ToString, "", 0)
                                objCol.SubItems.Add("MONTO_" & registro("codigo").ToString)
                                ' For code 150 with description D, the caption becomes "150 - D -
                                ' [MONTO]". The other kinds omit the second dash, as in "150 - D
                                ' [IMPORTE]".
                                objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " - [MONTO]")
                                objCol.SubItems.Add("MONTO_CONCEPTO")
                            End If
                            If chkImporte Then
                                objCol = lv.Items.Add("IMPORTE_" & registro("codigo").ToString, "", 0)
                                objCol.SubItems.Add("IMPORTE_" & registro("codigo").ToString)
                                objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [IMPORTE]")
                                objCol.SubItems.Add("IMPORTE_CONCEPTO")
                            End If
                            If chkPorcentaje Then
                                objCol = lv.Items.Add("PORCENTAJE_" & registro("codigo").ToString, "", 0)
                                objCol.SubItems.Add("PORCENTAJE_" & registro("codigo").ToString)
                                objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [PORCENTAJE]")
                                objCol.SubItems.Add("PORCENTAJE_CONCEPTO")
                            End If
                            If chkPrecio Then
                                objCol = lv.Items.Add("PRECIO_" & registro("codigo").ToString, "", 0)
                                objCol.SubItems.Add("PRECIO_" & registro("codigo").ToString)
                                objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [PRECIO]")
                                objCol.SubItems.Add("PRECIO_CONCEPTO")
                            End If
                            If chkCantidad Then
                                objCol = lv.Items.Add("CANTIDAD_" & registro("codigo").ToString, "", 0)
                                objCol.SubItems.Add("CANTIDAD_" & registro("codigo").ToString)
                                objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [CANTIDAD]")
                                objCol.SubItems.Add("CANTIDAD_CONCEPTO")
                            End If
                        Next
                    End Using
                End Using

            End If

            ' Drops concepts already chosen. This works by key because, for concept rows, the key
            ' equals SubItems(1).
            For Each obj As ListViewItem In lv.Items
                If lvSeleccion.Items.ContainsKey(obj.SubItems(1).Text) Then
                    lv.Items.RemoveByKey(obj.SubItems(1).Text)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Same flow as the settled-concepts loader, but it reads the whole concept table filtered only
    ''' by the checked types. There is no period prompt and no REGISTRO_CUIT filter, so rows appear
    ''' even if they were never settled.
    ''' </summary>
    Private Sub PadronConceptosToolStripButton_Click(sender As Object, e As EventArgs) Handles PadronConceptosToolStripButton.Click

        TotalizaToolStripButton.SelectedIndex = 0
        TotalizaToolStripButton.Enabled = True

        Dim cancelado As Boolean
        Dim chkMonto As Boolean
        Dim chkImporte As Boolean
        Dim chkPorcentaje As Boolean
        Dim chkPrecio As Boolean
        Dim chkCantidad As Boolean
        Dim tip1 As Boolean
        Dim tip2 As Boolean
        Dim tip3 As Boolean
        Dim tip4 As Boolean
        Dim tip5 As Boolean
        Dim tip6 As Boolean
        Dim tip7 As Boolean
        Dim tip8 As Boolean
        Dim tip9 As Boolean
        Dim tip10 As Boolean
        Dim tip11 As Boolean
        With frmListados_movimientos_liquidacion_exportarXLSX_agregar_campos_opcion
            .ShowDialog()
            If Not .cancelado Then
                chkMonto = .chkMonto.Checked
                chkImporte = .chkImporte.Checked
                chkPorcentaje = .chkPorcentaje.Checked
                chkPrecio = .chkPrecio.Checked
                chkCantidad = .chkCantidad.Checked
                tip1 = .chkTipos.GetItemChecked(0)
                tip2 = .chkTipos.GetItemChecked(1)
                tip3 = .chkTipos.GetItemChecked(2)
                tip4 = .chkTipos.GetItemChecked(3)
                tip5 = .chkTipos.GetItemChecked(4)
                tip6 = .chkTipos.GetItemChecked(5)
                tip7 = .chkTipos.GetItemChecked(6)
                tip8 = .chkTipos.GetItemChecked(7)
                tip9 = .chkTipos.GetItemChecked(8)
                tip10 = .chkTipos.GetItemChecked(9)
                tip11 = .chkTipos.GetItemChecked(10)
                cancelado = False
            Else
                cancelado = True
            End If
            .Dispose()
        End With

        If Not cancelado Then

            lv.Items.Clear()

            Using cnSqlServer As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnSqlServer.Open()
                ' Uses the same on/off type filter as the settled-concepts query. Its ordering key
                ' uses 100000, so TIPO 2 CODIGO 150 sorts at 200150, and grouping by type holds
                ' only while codes stay below 100000.
                Dim seleccionar_conceptos As String = "SELECT * FROM SJ_TABLA_CONCEPTOS WHERE TIPO = 1 AND 1 = @TIPO1 OR TIPO = 2 AND 1 = @TIPO2 OR TIPO = 3 AND 1 = @TIPO3 OR TIPO = 4 AND 1 = @TIPO4 OR TIPO = 5 AND 1 = @TIPO5 OR TIPO = 6 AND 1 = @TIPO6 OR TIPO = 7 AND 1 = @TIPO7 OR TIPO = 8 AND 1 = @TIPO8 OR TIPO = 9 AND 1 = @TIPO9 OR TIPO = 10 AND 1 = @TIPO10 OR TIPO = 11 AND 1 = @TIPO11 ORDER BY TIPO * 100000 + CODIGO"
                Using adaptador As New SqlClient.SqlDataAdapter(seleccionar_conceptos, cnSqlServer)
                    With adaptador.SelectCommand.Parameters
                        .AddWithValue("@TIPO1", CInt(IIf(tip1, 1, 0)))
                        .AddWithValue("@TIPO2", CInt(IIf(tip2, 1, 0)))
                        .AddWithValue("@TIPO3", CInt(IIf(tip3, 1, 0)))
                        .AddWithValue("@TIPO4", CInt(IIf(tip4, 1, 0)))
                        .AddWithValue("@TIPO5", CInt(IIf(tip5, 1, 0)))
                        .AddWithValue("@TIPO6", CInt(IIf(tip6, 1, 0)))
                        .AddWithValue("@TIPO7", CInt(IIf(tip7, 1, 0)))
                        .AddWithValue("@TIPO8", CInt(IIf(tip8, 1, 0)))
                        .AddWithValue("@TIPO9", CInt(IIf(tip9, 1, 0)))
                        .AddWithValue("@TIPO10", CInt(IIf(tip10, 1, 0)))
                        .AddWithValue("@TIPO11", CInt(IIf(tip11, 1, 0)))
                    End With
                    Dim tablaConceptos As New DataTable
                    adaptador.Fill(tablaConceptos)
                    ' Builds rows in the same key, caption and tag format as the settled-concepts
                    ' loader, so the caller can treat both sources alike.
                    For Each registro As DataRow In tablaConceptos.Rows
                        Dim objCol As ListViewItem
                        If chkMonto Then
                            objCol = lv.Items.Add("MONTO_" & registro("codigo").ToString, "", 0)
                            objCol.SubItems.Add("MONTO_" & registro("codigo").ToString)
                            objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [MONTO]")
                            objCol.SubItems.Add("MONTO_CONCEPTO")
                        End If
                        If chkImporte Then
                            objCol = lv.Items.Add("IMPORTE_" & registro("codigo").ToString, "", 0)
                            objCol.SubItems.Add("IMPORTE_" & registro("codigo").ToString)
                            objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [IMPORTE]")
                            objCol.SubItems.Add("IMPORTE_CONCEPTO")
                        End If
                        If chkPorcentaje Then
                            objCol = lv.Items.Add("PORCENTAJE_" & registro("codigo").ToString, "", 0)
                            objCol.SubItems.Add("PORCENTAJE_" & registro("codigo").ToString)
                            objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [PORCENTAJE]")
                            objCol.SubItems.Add("PORCENTAJE_CONCEPTO")
                        End If
                        If chkPrecio Then
                            objCol = lv.Items.Add("PRECIO_" & registro("codigo").ToString, "", 0)
                            objCol.SubItems.Add("PRECIO_" & registro("codigo").ToString)
                            objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [PRECIO]")
                            objCol.SubItems.Add("PRECIO_CONCEPTO")
                        End If
                        If chkCantidad Then
                            objCol = lv.Items.Add("CANTIDAD_" & registro("codigo").ToString, "", 0)
                            objCol.SubItems.Add("CANTIDAD_" & registro("codigo").ToString)
                            objCol.SubItems.Add(registro("codigo").ToString & " - " & registro("descripcion").ToString & " [CANTIDAD]")
                            objCol.SubItems.Add("CANTIDAD_CONCEPTO")
                        End If
                    Next
                End Using
            End Using

            ' Same removal of already-selected fields as above, matched by key.
            For Each obj As ListViewItem In lv.Items
                If lvSeleccion.Items.ContainsKey(obj.SubItems(1).Text) Then
                    lv.Items.RemoveByKey(obj.SubItems(1).Text)
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Checks every row currently listed. This covers only the active source, since each load
    ''' replaces the whole list.
    ''' </summary>
    Private Sub TodoToolStripButton1_Click(sender As Object, e As EventArgs) Handles TodoToolStripButton1.Click
        For Each obj As ListViewItem In lv.Items
            obj.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every listed row and leaves the rows themselves in place.
    ''' </summary>
    Private Sub NadaToolStripButton1_Click(sender As Object, e As EventArgs) Handles NadaToolStripButton1.Click
        For Each obj As ListViewItem In lv.Items
            obj.Checked = False
        Next
    End Sub

End Class
