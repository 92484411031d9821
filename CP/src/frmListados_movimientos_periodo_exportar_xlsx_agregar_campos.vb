' Lets the user pick extra columns for a period-movements spreadsheet export. Each list button
' refills lv with candidate fields: fixed employee-record fields, concepts settled in a chosen
' period range, or every concept in the master table. It then drops any candidate whose field name
' is already a key in lvSeleccion. Every lv item carries its key as Name, an empty first column,
' then the field name, the column caption and a field kind in sub-items 1 to 3. The concept
' buttons first run a modal options dialog whose checkboxes choose the value kinds and concept
' types to list, and the form only hides on accept or cancel, so cancelado and lv remain readable
' afterwards.
Imports GalteMex

Public Class frmListados_movimientos_periodo_exportar_xlsx_agregar_campos
    ''' <summary>
    ''' Set to False by cmdAceptar and to True by cmdCancelar, each just before hiding; a later
    ''' accept after a cancel resets it to False.
    ''' </summary>
    Public cancelado As Boolean = False
    ''' <summary>
    ''' Must be assigned before any list button is clicked, because all three fill methods call
    ''' Items.ContainsKey on it without a null check. Its item keys are matched against sub-item 1,
    ''' the field name, of each candidate.
    ''' </summary>
    Public lvSeleccion As ListView

    Private Sub frmListadosMovimientosExportarXLSXDialogoColumnas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 0 is also the value both concept buttons set, so the form opens in the
        ' concept-field state.
        Me.TotalizaToolStripButton.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Rebuilds lv from scratch with the fixed record fields, all of kind CAMPO_LEGAJO. It forces
    ''' TotalizaToolStripButton to index 1 and disables it, so that choice cannot be changed while
    ''' these fields are listed; the concept buttons re-enable it.
    ''' </summary>
    Private Sub DatosLegajosToolStripButton_Click(sender As Object, e As EventArgs) Handles DatosLegajosToolStripButton.Click
        Me.TotalizaToolStripButton.SelectedIndex = 1
        Me.TotalizaToolStripButton.Enabled = False

        Me.lv.Items.Clear()

        Dim lvi As ListViewItem

        ' Items.Add(key, text, imageIndex) stores the key as the item's Name and leaves the
        ' visible first column empty. The key and the field name in sub-item 1 usually match, but
        ' not for INGRESO, EGRESO and CONDICION (for example, key INGRESO with field
        ' FECHA_INGRESO).
        lvi = Me.lv.Items.Add("LEGAJO", "", 0)
        lvi.SubItems.Add("LEGAJO")
        lvi.SubItems.Add("LEGAJO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("NOMBRE", "", 0)
        lvi.SubItems.Add("NOMBRE")
        lvi.SubItems.Add("NOMBRE")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("TIPO_DOCUMENTO", "", 0)
        lvi.SubItems.Add("TIPO_DOCUMENTO")
        lvi.SubItems.Add("TIPO DOCUMENTO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("NUMERO_DOCUMENTO", "", 0)
        lvi.SubItems.Add("NUMERO_DOCUMENTO")
        lvi.SubItems.Add("NUMERO DOCUMENTO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("FECHA_NACIMIENTO", "", 0)
        lvi.SubItems.Add("FECHA_NACIMIENTO")
        lvi.SubItems.Add("NACIMIENTO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("EDAD", "", 0)
        lvi.SubItems.Add("EDAD")
        lvi.SubItems.Add("EDAD")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CUIL", "", 0)
        lvi.SubItems.Add("CUIL")
        lvi.SubItems.Add("CUIL")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("SEXO", "", 0)
        lvi.SubItems.Add("SEXO")
        lvi.SubItems.Add("SEXO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("NACIONALIDAD", "", 0)
        lvi.SubItems.Add("NACIONALIDAD")
        lvi.SubItems.Add("NACIONALIDAD")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ESTADO_CIVIL", "", 0)
        lvi.SubItems.Add("ESTADO_CIVIL")
        lvi.SubItems.Add("ESTADO CIVIL")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("TITULO", "", 0)
        lvi.SubItems.Add("TITULO")
        lvi.SubItems.Add("TITULO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("INGRESO", "", 0)
        lvi.SubItems.Add("FECHA_INGRESO")
        lvi.SubItems.Add("INGRESO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("EGRESO", "", 0)
        lvi.SubItems.Add("FECHA_EGRESO")
        lvi.SubItems.Add("EGRESO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ANTIGUEDAD_RECONOCIDA", "", 0)
        lvi.SubItems.Add("ANTIGUEDAD_RECONOCIDA")
        lvi.SubItems.Add("ANTIGUEDAD RECONOCIDA")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CONDICION", "", 0)
        lvi.SubItems.Add("DESCRIPCION_CONDICION")
        lvi.SubItems.Add("CONDICION")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_SITUACION", "", 0)
        lvi.SubItems.Add("CODIGO_SITUACION")
        lvi.SubItems.Add("CODIGO SITUACION")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DESCRIPCION_SITUACION", "", 0)
        lvi.SubItems.Add("DESCRIPCION_SITUACION")
        lvi.SubItems.Add("DESCRIPCION SITUACION")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ANTIGUEDAD", "", 0)
        lvi.SubItems.Add("ANTIGUEDAD")
        lvi.SubItems.Add("ANTIGUEDAD")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ADHERENTES_OS", "", 0)
        lvi.SubItems.Add("ADHERENTES_OS")
        lvi.SubItems.Add("ADHERENTES_OS OS")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("ADHERENTES_SF", "", 0)
        lvi.SubItems.Add("ADHERENTES_SF")
        lvi.SubItems.Add("ADHERENTES_SF SF")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DEJOS_TIPO_PORCENTAJE", "", 0)
        lvi.SubItems.Add("DEJOS_TIPO_PORCENTAJE")
        lvi.SubItems.Add("REG. JUB.")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_CATEGORIA", "", 0)
        lvi.SubItems.Add("CODIGO_CATEGORIA")
        lvi.SubItems.Add("CODIGO CATEGORIA")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DESCRIPCION_CATEGORIA", "", 0)
        lvi.SubItems.Add("DESCRIPCION_CATEGORIA")
        lvi.SubItems.Add("DESCRIPCION CATEGORIA")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("FECHA_CATEGORIA", "", 0)
        lvi.SubItems.Add("FECHA_CATEGORIA")
        lvi.SubItems.Add("FECHA CATEGORIA")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_CONVENIO", "", 0)
        lvi.SubItems.Add("CODIGO_CONVENIO")
        lvi.SubItems.Add("CODIGO CONVENIO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DESCRIPCION_CONVENIO", "", 0)
        lvi.SubItems.Add("DESCRIPCION_CONVENIO")
        lvi.SubItems.Add("DESCRIPCION CONVENIO")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("FUNCION", "", 0)
        lvi.SubItems.Add("FUNCION")
        lvi.SubItems.Add("FUNCION")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_AREA", "", 0)
        lvi.SubItems.Add("CODIGO_AREA")
        lvi.SubItems.Add("CODIGO AREA")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("DESCRIPCION_AREA", "", 0)
        lvi.SubItems.Add("DESCRIPCION_AREA")
        lvi.SubItems.Add("DESCRIPCION AREA")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CODIGO_PARTICION", "", 0)
        lvi.SubItems.Add("CODIGO_PARTICION")
        lvi.SubItems.Add("CODIGO PARTICION")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("CORTE_CONTROL", "", 0)
        lvi.SubItems.Add("CORTE_CONTROL")
        lvi.SubItems.Add("CORTE CONTROL")
        lvi.SubItems.Add("CAMPO_LEGAJO")
        lvi = Me.lv.Items.Add("BASICO", "", 0)
        lvi.SubItems.Add("BASICO")
        lvi.SubItems.Add("BASICO")
        lvi.SubItems.Add("CAMPO_LEGAJO")

        'Chequear si ya esta seleccionado
        For Each lvii As ListViewItem In Me.lv.Items
            ' Duplicates are found by field name, not by item key. For example, INGRESO is hidden
            ' when lvSeleccion already holds a key FECHA_INGRESO, and not when it holds INGRESO.
            If Me.lvSeleccion.Items.ContainsKey(lvii.SubItems.Item(1).Text) Then
                Me.lv.Items.Remove(lvii)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Lists concepts that appear in settled receipts within a chosen period range for the current
    ''' REGISTRO_CUIT. The flow is: the options dialog (value kinds and concept types), then the
    ''' period dialog, then the query, then removal of already selected fields. A cancel in the
    ''' options dialog leaves lv as it was.
    ''' </summary>
    Private Sub ConceptosLiquidadosToolStripButton_Click(sender As Object, e As EventArgs) Handles ConceptosLiquidadosToolStripButton.Click
        Me.TotalizaToolStripButton.SelectedIndex = 0
        Me.TotalizaToolStripButton.Enabled = True

        Dim chkMonto, chkImporte, chkPorcentaje, chkPrecio, chkCantidad As Boolean
        Dim chk1, chk2, chk3, chk4, chk5, chk6, chk7, chk8, chk9, chk10, chk11 As Boolean
        Dim lvi As ListViewItem
        Dim rTR As DataRow

        Dim cancelado_opciones As Boolean
        ' Uses the form's default instance modally. Disposing it afterwards means the next use of
        ' the default instance builds a new form, so checkbox states from this run are not carried
        ' over.
        With frmListados_movimientos_periodo_exportar_xlsx_agregar_campos_opciones
            .ShowDialog()

            If Not .cancelado Then
                chkMonto = .chkMonto.Checked
                chkImporte = .chkImporte.Checked
                chkPorcentaje = .chkPorcentaje.Checked
                chkPrecio = .chkPrecio.Checked
                chkCantidad = .chkCantidad.Checked

                ' Index 0 to 10 of chkTipos stands for TIPO 1 to 11 in the SQL below, so the
                ' checked list needs at least eleven entries or GetItemChecked throws.
                chk1 = .chkTipos.GetItemChecked(0)
                chk2 = .chkTipos.GetItemChecked(1)
                chk3 = .chkTipos.GetItemChecked(2)
                chk4 = .chkTipos.GetItemChecked(3)
                chk5 = .chkTipos.GetItemChecked(4)
                chk6 = .chkTipos.GetItemChecked(5)
                chk7 = .chkTipos.GetItemChecked(6)
                chk8 = .chkTipos.GetItemChecked(7)
                chk9 = .chkTipos.GetItemChecked(8)
                chk10 = .chkTipos.GetItemChecked(9)
                chk11 = .chkTipos.GetItemChecked(10)

                cancelado_opciones = False
            Else
                cancelado_opciones = True
            End If
            .Dispose()
        End With

        If Not cancelado_opciones Then
            ' lv is cleared before the period dialog opens, so cancelling that dialog leaves lv
            ' empty rather than restoring the previous list.
            Me.lv.Items.Clear()

            With frmListados_movimientos_periodo_exportar_xlsx_agregar_campos_periodos
                .ShowDialog()

                If Not .cancelado Then
                    Dim SQL As String

                    ' ANIO and MES are turned into a fixed-width 'YYYY/MM' text: STR pads with
                    ' spaces, LTRIM strips them, and RIGHT('00' + ..., 2) zero-pads the month, so
                    ' MES 4 becomes '04'. Because the width is fixed, comparing these strings with
                    ' @DESDE and @HASTA orders periods correctly. Each type term reads 'TIPO = n
                    ' AND 1 = 1' when checked and 'AND 1 = 0' when not; AND binds tighter than OR,
                    ' so only checked types pass, and none checked yields no rows. GROUP BY gives
                    ' one row per code and type, and the subquery fetches one description for that
                    ' code within the same range.
                    SQL = "SELECT CODIGO, TIPO, " & _
                            "(SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS AS X WHERE X.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND X.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @DESDE AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @HASTA) AS DESCRIPCION " & _
                            "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                            "AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @DESDE " & _
                            "AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @HASTA " & _
                            "AND (" & _
                            "TIPO = 1 AND 1 = " & CInt(IIf(chk1, 1, 0)) & " OR " & _
                            "TIPO = 2 AND 1 = " & CInt(IIf(chk2, 1, 0)) & " OR " & _
                            "TIPO = 3 AND 1 = " & CInt(IIf(chk3, 1, 0)) & " OR " & _
                            "TIPO = 4 AND 1 = " & CInt(IIf(chk4, 1, 0)) & " OR " & _
                            "TIPO = 5 AND 1 = " & CInt(IIf(chk5, 1, 0)) & " OR " & _
                            "TIPO = 6 AND 1 = " & CInt(IIf(chk6, 1, 0)) & " OR " & _
                            "TIPO = 7 AND 1 = " & CInt(IIf(chk7, 1, 0)) & " OR " & _
                            "TIPO = 8 AND 1 = " & CInt(IIf(chk8, 1, 0)) & " OR " & _
                            "TIPO = 9 AND 1 = " & CInt(IIf(chk9, 1, 0)) & " OR " & _
                            "TIPO = 10 AND 1 = " & CInt(IIf(chk10, 1, 0)) & " OR " & _
                            "TIPO = 11 AND 1 = " & CInt(IIf(chk11, 1, 0)) & _
                            ") GROUP BY REGISTRO_CUIT, CODIGO, TIPO " & _
                            "ORDER BY CODIGO"

                    Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                        ' If GetPeriodoYYYYMM returns Nothing, the If operator sends an empty
                        ' string instead, so the parameter always carries a value.
                        da.SelectCommand.Parameters.AddWithValue("@DESDE", If(GetPeriodoYYYYMM(.txtDesde.Text), ""))
                        da.SelectCommand.Parameters.AddWithValue("@HASTA", If(GetPeriodoYYYYMM(.txtHasta.Text), ""))
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

                        Dim dtT As New DataTable()

                        da.Fill(dtT)

                        ' Each row yields up to five items, one per checked value kind. For
                        ' example, code 100 with Monto and Importe checked gives keys MONTO_100
                        ' and IMPORTE_100 with captions '100 - desc - [MONTO]' and '100 - desc
                        ' [IMPORTE]', and kinds MONTO_CONCEPTO and IMPORTE_CONCEPTO.
                        For Each rTR In dtT.Rows
                            If chkMonto Then
                                lvi = Me.lv.Items.Add("MONTO_" & rTR.Item("codigo").ToString, "", 0)
                                lvi.SubItems.Add("MONTO_" & rTR.Item("codigo").ToString)
                                lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " - [MONTO]")
                                lvi.SubItems.Add("MONTO_CONCEPTO")
                            End If
                            If chkImporte Then
                                lvi = Me.lv.Items.Add("IMPORTE_" & rTR.Item("codigo").ToString, "", 0)
                                lvi.SubItems.Add("IMPORTE_" & rTR.Item("codigo").ToString)
                                lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [IMPORTE]")
                                lvi.SubItems.Add("IMPORTE_CONCEPTO")
                            End If
                            If chkPorcentaje Then
                                lvi = Me.lv.Items.Add("PORCENTAJE_" & rTR.Item("codigo").ToString, "", 0)
                                lvi.SubItems.Add("PORCENTAJE_" & rTR.Item("codigo").ToString)
                                lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [PORCENTAJE]")
                                lvi.SubItems.Add("PORCENTAJE_CONCEPTO")
                            End If
                            If chkPrecio Then
                                lvi = Me.lv.Items.Add("PRECIO_" & rTR.Item("codigo").ToString, "", 0)
                                lvi.SubItems.Add("PRECIO_" & rTR.Item("codigo").ToString)
                                lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [PRECIO]")
                                lvi.SubItems.Add("PRECIO_CONCEPTO")
                            End If
                            If chkCantidad Then
                                lvi = Me.lv.Items.Add("CANTIDAD_" & rTR.Item("codigo").ToString, "", 0)
                                lvi.SubItems.Add("CANTIDAD_" & rTR.Item("codigo").ToString)
                                lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [CANTIDAD]")
                                lvi.SubItems.Add("CANTIDAD_CONCEPTO")
                            End If
                        Next rTR
                    End Using


                End If
                ' The period dialog is disposed whether or not it was cancelled, like the options
                ' dialog above.
                .Dispose()
            End With

            'Chequear si ya esta seleccionado
            For Each lvii As ListViewItem In Me.lv.Items
                ' For concept items the key and sub-item 1 hold the same text (for example
                ' MONTO_100), so RemoveByKey with the field name removes that same item.
                If Me.lvSeleccion.Items.ContainsKey(lvii.SubItems.Item(1).Text) Then
                    Me.lv.Items.RemoveByKey(lvii.SubItems.Item(1).Text)
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Uses the same options dialog and item layout as ConceptosLiquidadosToolStripButton_Click,
    ''' but reads every concept of the checked types from SJ_TABLA_CONCEPTOS. It skips the period
    ''' dialog and applies no CUIT or period filter.
    ''' </summary>
    Private Sub PadronConceptosToolStripButton_Click(sender As Object, e As EventArgs) Handles PadronConceptosToolStripButton.Click
        Me.TotalizaToolStripButton.SelectedIndex = 0
        Me.TotalizaToolStripButton.Enabled = True

        Dim chkMonto, chkImporte, chkPorcentaje, chkPrecio, chkCantidad As Boolean
        Dim chk1, chk2, chk3, chk4, chk5, chk6, chk7, chk8, chk9, chk10, chk11 As Boolean
        Dim lvi As ListViewItem
        Dim SQL As String, rTR As DataRow
        Dim cancelado_opciones As Boolean
        With frmListados_movimientos_periodo_exportar_xlsx_agregar_campos_opciones
            .ShowDialog()
            If Not .cancelado Then
                chkMonto = .chkMonto.Checked
                chkImporte = .chkImporte.Checked
                chkPorcentaje = .chkPorcentaje.Checked
                chkPrecio = .chkPrecio.Checked
                chkCantidad = .chkCantidad.Checked

                chk1 = .chkTipos.GetItemChecked(0)
                chk2 = .chkTipos.GetItemChecked(1)
                chk3 = .chkTipos.GetItemChecked(2)
                chk4 = .chkTipos.GetItemChecked(3)
                chk5 = .chkTipos.GetItemChecked(4)
                chk6 = .chkTipos.GetItemChecked(5)
                chk7 = .chkTipos.GetItemChecked(6)
                chk8 = .chkTipos.GetItemChecked(7)
                chk9 = .chkTipos.GetItemChecked(8)
                chk10 = .chkTipos.GetItemChecked(9)
                chk11 = .chkTipos.GetItemChecked(10)
                cancelado_opciones = False
            Else
                cancelado_opciones = True
            End If
            .Dispose()
        End With


        ' A cancel in the options dialog leaves the current lv contents untouched.
        If Not cancelado_opciones Then
            Me.lv.Items.Clear()

            ' This WHERE clause has no outer parentheses; it is safe only because the OR chain is
            ' the whole condition. Each 'TIPO = n AND 1 = 0|1' term is bound by AND before the ORs
            ' join them, so only checked types are returned.
            SQL = "SELECT * " & _
                      "FROM SJ_TABLA_CONCEPTOS " & _
                      "WHERE TIPO = 1 AND 1 = " & CInt(IIf(chk1, 1, 0)) & " OR " & _
                            "TIPO = 2 AND 1 = " & CInt(IIf(chk2, 1, 0)) & " OR " & _
                            "TIPO = 3 AND 1 = " & CInt(IIf(chk3, 1, 0)) & " OR " & _
                            "TIPO = 4 AND 1 = " & CInt(IIf(chk4, 1, 0)) & " OR " & _
                            "TIPO = 5 AND 1 = " & CInt(IIf(chk5, 1, 0)) & " OR " & _
                            "TIPO = 6 AND 1 = " & CInt(IIf(chk6, 1, 0)) & " OR " & _
                            "TIPO = 7 AND 1 = " & CInt(IIf(chk7, 1, 0)) & " OR " & _
                            "TIPO = 8 AND 1 = " & CInt(IIf(chk8, 1, 0)) & " OR " & _
                            "TIPO = 9 AND 1 = " & CInt(IIf(chk9, 1, 0)) & " OR " & _
                            "TIPO = 10 AND 1 = " & CInt(IIf(chk10, 1, 0)) & " OR " & _
                            "TIPO = 11 AND 1 = " & CInt(IIf(chk11, 1, 0)) & _
                      " ORDER BY CODIGO"

            Using da As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
                Dim dtT As New DataTable()
                da.Fill(dtT)
                ' Each concept row is expanded into one item per checked value kind, with the same
                ' keys, captions and kinds as the liquidated-concepts list.
                For Each rTR In dtT.Rows
                    If chkMonto Then
                        lvi = Me.lv.Items.Add("MONTO_" & rTR.Item("codigo").ToString, "", 0)
                        lvi.SubItems.Add("MONTO_" & rTR.Item("codigo").ToString)
                        lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [MONTO]")
                        lvi.SubItems.Add("MONTO_CONCEPTO")
                    End If
                    If chkImporte Then
                        lvi = Me.lv.Items.Add("IMPORTE_" & rTR.Item("codigo").ToString, "", 0)
                        lvi.SubItems.Add("IMPORTE_" & rTR.Item("codigo").ToString)
                        lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [IMPORTE]")
                        lvi.SubItems.Add("IMPORTE_CONCEPTO")
                    End If
                    If chkPorcentaje Then
                        lvi = Me.lv.Items.Add("PORCENTAJE_" & rTR.Item("codigo").ToString, "", 0)
                        lvi.SubItems.Add("PORCENTAJE_" & rTR.Item("codigo").ToString)
                        lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [PORCENTAJE]")
                        lvi.SubItems.Add("PORCENTAJE_CONCEPTO")
                    End If
                    If chkPrecio Then
                        lvi = Me.lv.Items.Add("PRECIO_" & rTR.Item("codigo").ToString, "", 0)
                        lvi.SubItems.Add("PRECIO_" & rTR.Item("codigo").ToString)
                        lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [PRECIO]")
                        lvi.SubItems.Add("PRECIO_CONCEPTO")
                    End If
                    If chkCantidad Then
                        lvi = Me.lv.Items.Add("CANTIDAD_" & rTR.Item("codigo").ToString, "", 0)
                        lvi.SubItems.Add("CANTIDAD_" & rTR.Item("codigo").ToString)
                        lvi.SubItems.Add(rTR.Item("codigo").ToString & " - " & rTR.Item("descripcion").ToString & " [CANTIDAD]")
                        lvi.SubItems.Add("CANTIDAD_CONCEPTO")
                    End If
                Next rTR
            End Using

            'Chequear si ya esta seleccionado
            For Each lvii As ListViewItem In Me.lv.Items
                If Me.lvSeleccion.Items.ContainsKey(lvii.SubItems.Item(1).Text) Then
                    Me.lv.Items.RemoveByKey(lvii.SubItems.Item(1).Text)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks every candidate currently in lv; only the visible list is affected, not lvSeleccion.
    ''' </summary>
    Private Sub TodoToolStripButton1_Click(sender As Object, e As EventArgs) Handles TodoToolStripButton1.Click
        For Each lvii As ListViewItem In Me.lv.Items
            lvii.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every candidate currently in lv.
    ''' </summary>
    Private Sub NadaToolStripButton1_Click(sender As Object, e As EventArgs) Handles NadaToolStripButton1.Click
        For Each lvii As ListViewItem In Me.lv.Items
            lvii.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Hides instead of closing, so the form, its lv contents and cancelado stay available after
    ''' the modal call returns.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Me.cancelado = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Also hides rather than closes; cancelado = True is the only thing that tells this exit apart
    ''' from an accept.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.cancelado = True
        Me.Hide()
    End Sub
End Class
