' Lets the user pick a liquidation period (year, month and liquidation number), lists the distinct
' area, partition and planilla combinations that have receipts in it, and sends the result to a
' screen preview, a Crystal report or an Excel workbook. Everything starts from the period text:
' Load, or leaving txtPeriodo, runs txtPeriodo_LostFocus, which fills the description and calls
' CargarLV only when the text has changed and PeriodoOk accepts it. CargarLV records the period it
' loaded in periodo_mostrado, so later focus changes on an unchanged period do not query again.
' The three output buttons each need oSeguridad.IMPRIMIR and PeriodoOk to pass. The preview and
' Excel paths read area, partition and planilla back from fixed subitem positions of
' lvParticiones, so they depend on the column order that CargarLV writes.
Option Explicit On

Imports GalteMex
Imports GalteMex.SJ_Module1
Imports GalteMex.Module1
Imports CrystalDecisions.CrystalReports.Engine
Imports TellaNo

Public Class frmSJ_Listados_movimientos_periodo_planilla_liquidacion_haberes

    Dim bs As New BindingSource
    Dim dt As New DataTable
    ''' <summary>
    ''' Holds the period text whose rows are currently in lvParticiones. It is empty when the list
    ''' is empty or the last load failed, and it is set only after CargarLV fills the list without
    ''' error.
    ''' </summary>
    Private periodo_mostrado As String = ""

    ''' <summary>
    ''' Setting txtPeriodo.Text from code does not raise LostFocus, so the handler is called
    ''' directly to load the description and the list for the active period. When SJ_ANIO_ACTIVADO
    ''' is 0 the form opens with an empty period and an empty list.
    ''' </summary>
    Private Sub frmListadosMovimientosLibro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
        If SJ_ANIO_ACTIVADO <> 0 Then
            txtPeriodo.Text = SJ_PERIODO_LIQUIDACION_ACTIVO()
            txtPeriodo_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fills lvParticiones with one checked row per distinct area, partition and planilla that has
    ''' receipts in the period, and does nothing beyond clearing the list when PeriodoOk rejects the
    ''' text. The year, month and liquidation are taken from txtPeriodo at call time, not from
    ''' periodo_mostrado.
    ''' </summary>
    Private Sub CargarLV()
        Const _proceso As String = "CP->Sueldos->Cargar lv."

        Dim dtTemporal As New DataTable
        lvParticiones.Items.Clear()

        If PeriodoOk(txtPeriodo.Text) Then

            Dim error_proceso As Boolean = False

            Me.Cursor = Cursors.WaitCursor

            Try

                Using cnx As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnx.Open()

                    Dim qry As String

                    ' GROUP BY over the code and description columns returns each area, partition
                    ' and planilla combination once, however many receipts share it. The LEFT
                    ' JOINs keep a combination whose area or partition has no matching row in the
                    ' lookup tables, and its description then comes back NULL.
                    qry = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA" _
                    & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                    & " LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA" _
                    & " LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION" _
                    & " WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT" _
                    & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO" _
                    & " AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES" _
                    & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION" _
                    & " GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA" _
                    & " ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA"

                    ' Each filter is a parameter built from the current period text plus
                    ' REGISTRO_CUIT, so only receipts of that registry and that year, month and
                    ' liquidation are counted.
                    Using da As New SqlClient.SqlDataAdapter(qry, cnx)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                        da.Fill(dtTemporal)
                    End Using
                End Using


            Catch ex As Exception
                ' On failure the list stays empty and periodo_mostrado stays empty. Because the
                ' empty string differs from any valid period, the next LostFocus on the same text
                ' tries the load again.
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                error_proceso = True
            End Try

            ' Runs after the Try block whatever its outcome, so the wait cursor is removed on both
            ' success and error.
            Me.Cursor = Cursors.Default

            If error_proceso = False Then

                For Each row As DataRow In dtTemporal.Rows

                    ' The first column holds an empty text and the check box. The codes go into
                    ' subitems 1 to 5, and Exportar_excel and the preview form read them back by
                    ' those indexes.
                    Dim lvSubItem As ListViewItem = lvParticiones.Items.Add("")

                    ' A NULL description from the LEFT JOIN reaches here as DBNull, and its
                    ' ToString gives an empty cell rather than an error.
                    lvSubItem.SubItems.Add(row.Item("codigo_area").ToString)
                    lvSubItem.SubItems.Add(row.Item("descripcion_area").ToString)
                    lvSubItem.SubItems.Add(row.Item("codigo_particion").ToString)
                    lvSubItem.SubItems.Add(row.Item("descripcion_particion").ToString)
                    ' Pads the planilla number to six digits, so 42 shows as 000042. This padded
                    ' text is what Exportar_excel later passes back as @NUMERO_PLANILLA.
                    lvSubItem.SubItems.Add(Format(row.Item("numero_planilla"), "000000"))

                    ' Every row starts checked, so the preview and the export include all
                    ' combinations unless the user unchecks some.
                    lvSubItem.Checked = True

                Next

                periodo_mostrado = txtPeriodo.Text

            End If

        End If

    End Sub

    ''' <summary>
    ''' Comparing against periodo_mostrado skips the reload and the description lookup when focus
    ''' leaves on the period already shown. Any other text clears the list and the description
    ''' first, so an invalid period leaves the form empty instead of showing stale rows.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        If txtPeriodo.Text <> periodo_mostrado Then
            lvParticiones.Items.Clear()
            periodo_mostrado = ""
            txtDescripcion.Text = ""
            If PeriodoOk(txtPeriodo.Text) Then
                ' The description line joins SELECT_DESCRIPCION and GRUPO_LEGAJOS with " - ".
                ' Exportar_excel repeats the same pair of calls for row 7 of each sheet.
                txtDescripcion.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                CargarLV()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selecting all the text on entry lets a new period be typed over the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub
    ''' <summary>
    ''' F3 opens the same period search as the search button.
    ''' </summary>
    Private Sub txtPeriodo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' A non-empty result from the search only replaces the text. The list and description reload
    ''' later, when txtPeriodo loses focus with text different from periodo_mostrado.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click
        Dim periodo As String = oSJ_Buscar_periodo.Buscar(True, True)
        If periodo <> "" Then txtPeriodo.Text = periodo
    End Sub
    Private Sub txtPeriodo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one worksheet per checked row of lvParticiones, each holding every receipt of that
    ''' area, partition and planilla, then saves the workbook and opens it. At least one row must be
    ''' checked, and the caller has already checked the period.
    ''' </summary>
    Private Sub Exportar_excel()
        Const _proceso As String = "Exportar_excel"

        If lvParticiones.CheckedItems.Count = 0 Then
            MessageBox.Show("No ha seleccionado las planillas.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim archivo_guardado As Boolean = True

        ' The suggested file name zero-pads the period parts, so month 3 and liquidation 12 give
        ' "-03-12". It is only the dialog's default, and it is replaced by the path the user
        ' chooses.
        Dim nombre_archivo As String = "PERIODO - PADRON DE LIQUIDACION PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00")

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombre_archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Nothing is created in Excel unless the dialog returns something other than Cancel.
        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then

            nombre_archivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim objExcel As New Microsoft.Office.Interop.Excel.Application
            Dim objLibro As Microsoft.Office.Interop.Excel.Workbook
            objLibro = objExcel.Workbooks.Add()

            Dim objhoja As Microsoft.Office.Interop.Excel.Worksheet

            ' Walks the checked items in CheckedItems order. Item i goes to worksheet i + 1,
            ' because Excel collections start at 1.
            For i As Integer = 0 To lvParticiones.CheckedItems.Count - 1

                Dim lvi As ListViewItem = lvParticiones.CheckedItems.Item(i)

                ' Reuses a sheet the new workbook already has and otherwise adds one after sheet
                ' i, the previous one, so the tabs follow list order. Each sheet is then named
                ' from the zero-based index, so the first is "HOJA 00" and the second "HOJA 01".
                If objLibro.Worksheets.Count >= (i + 1) Then
                    objhoja = objLibro.Worksheets(i + 1)
                Else
                    objhoja = objLibro.Worksheets.Add(, objLibro.Worksheets(i))
                End If

                'Nombre de la hoja
                objhoja.Name = "HOJA " & Format(i, "00")

                'Indico el titulo de la empresa
                objhoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                ' Rows 1 to 3 hold the company name, address and CUIT, taken from oTABLA_CUIT for
                ' REGISTRO_CUIT. Row 4 is left empty.
                objhoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                objhoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                'Indico el titulo del listado
                objhoja.Cells(5, 1) = "PERIODO - PADRON DE LIQUIDACION"
                ' Underlines only the title cell in row 5.
                objhoja.Range(objhoja.Cells(5, 1), objhoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Row 7 repeats the period text with the same description and GRUPO_LEGAJOS lookup
                ' that txtPeriodo_LostFocus shows on the form.
                objhoja.Cells(7, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
                ' Subitem 5 is the padded planilla, subitem 2 the area description and subitem 4
                ' the partition description, following the layout CargarLV writes.
                objhoja.Cells(8, 1) = "PLANILLA: " & lvi.SubItems(5).Text & " - PARTICION: " & lvi.SubItems(2).Text & " - " & lvi.SubItems(4).Text
                objhoja.Range(objhoja.Cells(8, 1), objhoja.Cells(8, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' A new table for each sheet, so rows from the previous planilla are not carried
                ' into this one.
                Dim dt As New DataTable

                ' Filters by area, partition and sheet number, so each tab holds only the receipts
                ' of that sheet in the period. The subqueries total the
                ' concepts per employee. In TOTAL_REMUNERATIVO, TIPO 1 adds and TIPO 2 subtracts:
                ' 1000 of type 1 and 150 of type 2 give 850. An employee with no concepts gets
                ' NULL totals. Under SQL Server's default null concatenation, TEXTO_BUSCAR is NULL
                ' if any of its parts is NULL.
                Dim qry As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.*," _
                        & " LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + SJ_LIQUIDACIONES_RECIBOS.NOMBRE" _
                        & " + SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + SJ_LIQUIDACIONES_RECIBOS.CUIL" _
                        & " + SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION" _
                        & " + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA" _
                        & " + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA AS TEXTO_BUSCAR," _
                        & " LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2)" _
                        & " + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) AS KEY_RECIBO," _
                        & " LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) AS YYYYMM," _
                        & " RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) + '/' + LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) AS PERIODO," _
                        & " SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION," _
                        & " SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO," _
                        & " SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO," _
                        & " SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL," _
                        & " SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION," _
                        & " SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_DEJOS," _
                        & " SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS," _
                        & " SJ_TIPOS_SICOSS_FORMA_PAGO.DESCRIPCION AS DESCRIPCION_TIPO_SICOSS_FORMA_PAGO," _
                        & " (SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                            & " WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" _
                            & " AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" _
                            & " AND MES = SJ_LIQUIDACIONES_RECIBOS.MES" _
                            & " AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                            & " AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO," _
                        & " (SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                            & " WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" _
                            & " AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" _
                            & " AND MES = SJ_LIQUIDACIONES_RECIBOS.MES" _
                            & " AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                            & " AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC," _
                        & " (SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                            & " WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" _
                            & " AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" _
                            & " AND MES = SJ_LIQUIDACIONES_RECIBOS.MES" _
                            & " AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                            & " AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO," _
                        & " (SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                            & " WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" _
                            & " AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" _
                            & " AND MES = SJ_LIQUIDACIONES_RECIBOS.MES" _
                            & " AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                            & " AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR," _
                        & " (SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                            & " WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" _
                            & " AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" _
                            & " AND MES = SJ_LIQUIDACIONES_RECIBOS.MES" _
                            & " AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                            & " AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION," _
                        & " (SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                            & " WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" _
                            & " AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" _
                            & " AND MES = SJ_LIQUIDACIONES_RECIBOS.MES" _
                            & " AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                            & " AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION," _
                        & " (SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" _
                            & " WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" _
                            & " AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" _
                            & " AND MES = SJ_LIQUIDACIONES_RECIBOS.MES" _
                            & " AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                            & " AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC" _
                        & " FROM SJ_LIQUIDACIONES_RECIBOS" _
                        & " LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO" _
                        & " LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO" _
                        & " LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL" _
                        & " LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION" _
                        & " LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE" _
                        & " LEFT JOIN SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS ON SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS" _
                        & " LEFT JOIN SJ_TIPOS_SICOSS_FORMA_PAGO ON SJ_TIPOS_SICOSS_FORMA_PAGO.TIPO = SJ_LIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGO" _
                        & " LEFT JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" _
                        & " LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA" _
                        & " LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION" _
                        & " WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT" _
                        & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO" _
                        & " AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES" _
                        & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION" _
                        & " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO_AREA" _
                        & " AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION = @CODIGO_PARTICION" _
                        & " AND SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA = @NUMERO_PLANILLA" _
                        & " ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

                ' This adapter gets a connection string instead of an open connection, so Fill
                ' opens and closes its own connection for each sheet.
                Using da As New SqlClient.SqlDataAdapter(qry, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                    ' Area, partition and planilla come from subitems 1, 3 and 5 of the checked
                    ' row. If CargarLV's column order changes, these indexes must change with it.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvi.SubItems(1).Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_PARTICION", lvi.SubItems(3).Text)
                    da.SelectCommand.Parameters.AddWithValue("@NUMERO_PLANILLA", lvi.SubItems(5).Text)
                    da.Fill(dt)
                End Using

                ' Row 9 holds the column headers, under the title block in rows 1 to 8, and data
                ' starts at row 10. With 3 receipts the data fills rows 10 to 12, and the closing
                ' border goes on row 12.
                Dim h As Integer = 9

                ' Headers are the DataTable column names. Because the query selects
                ' SJ_LIQUIDACIONES_RECIBOS.*, every column of that table appears, followed by the
                ' computed and joined ones.
                For i2 As Integer = 0 To dt.Columns.Count - 1
                    objhoja.Cells(h, i2 + 1).Value = dt.Columns(i2).ColumnName()
                Next

                ' Top and bottom borders frame the header row across exactly the filled columns.
                With objhoja.Range(objhoja.Cells(h, 1), objhoja.Cells(h, dt.Columns.Count))
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With


                ' Copies the data one cell at a time, row by row, matching each value to the
                ' header written above it by column name.
                For i3 As Integer = 0 To dt.Rows.Count - 1
                    For i4 As Integer = 0 To dt.Columns.Count - 1
                        objhoja.Cells(h + 1 + i3, i4 + 1).Value = dt.Rows(i3).Item(dt.Columns(i4).ColumnName)
                    Next
                Next

                For i5 As Integer = 0 To dt.Columns.Count - 1
                    ' Only columns whose .NET type is Decimal get the thousands format, so 1234.5
                    ' shows as 1,234.50. Integer and text columns keep Excel's default format.
                    If dt.Columns(i5).DataType Is GetType(System.Decimal) Then
                        objhoja.Range(objhoja.Cells(h + 1, i5 + 1), objhoja.Cells(h + dt.Rows.Count, i5 + 1)).NumberFormat() = "###,###,##0.00"
                    End If
                Next

                For i5 As Integer = 0 To dt.Columns.Count - 1
                    If dt.Columns(i5).DataType Is GetType(System.Decimal) Then
                        ' The range starts at row h, so the header of each Decimal column is
                        ' right-aligned together with its figures.
                        With objhoja.Range(objhoja.Cells(h, i5 + 1), objhoja.Cells(h + dt.Rows.Count, i5 + 1))
                            .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                        End With
                    End If
                Next

                ' Draws the closing line under the last data row. With no receipts, h + 0 is the
                ' header row, so the line lands under the headers.
                With objhoja.Range(objhoja.Cells(h + dt.Rows.Count, 1), objhoja.Cells(h + dt.Rows.Count, dt.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ' Auto-fits from the header row down, so the long title lines in rows 1 to 8 do
                ' not widen the columns.
                objhoja.Range(objhoja.Cells(h, 1), objhoja.Cells(h + dt.Rows.Count, objhoja.Columns.Count)).Columns.AutoFit()
            Next

            Me.Cursor = Cursors.Default

            Try
                ' A failed save is reported, but the workbook is still closed and Excel quit
                ' below, and the completion message still appears.
                objLibro.SaveAs(nombre_archivo)
                archivo_guardado = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                archivo_guardado = False
            End Try

            objLibro.Close()
            objExcel.Quit()
            objExcel = Nothing

            MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The saved file is opened with the program associated with .XLSX only when SaveAs
            ' succeeded.
            If archivo_guardado Then Process.Start(nombre_archivo)

        End If

    End Sub

    ''' <summary>
    ''' Sends the period and the checked rows to the preview form, once the permission check and
    ''' PeriodoOk have passed.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PLANILLA DE LIQUIDACION DE HABERES") Then
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If

            ' This uses the form's default instance. Disposing it after the modal dialog closes
            ' means the next use starts from a fresh form, so the items added here do not pile up
            ' across calls.
            With frmSJ_Listados_movimientos_periodo_planilla_liquidacion_haberes_pantalla

                .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)

                ' Each item is cloned because a ListViewItem can belong to only one ListView at a
                ' time. The copies keep the same subitem layout as lvParticiones.
                For Each lvi As ListViewItem In lvParticiones.CheckedItems
                    .lv.Items.Add(CType(lvi.Clone, ListViewItem))
                Next

                .ShowDialog()
                .Dispose()

            End With

        End If
    End Sub
    ''' <summary>
    ''' Prints through Imprimir after the same permission and PeriodoOk checks used by the screen
    ''' and Excel buttons.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PLANILLA DE LIQUIDACION DE HABERES") Then
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If
            Imprimir()
        End If
    End Sub
    ''' <summary>
    ''' Opens the Crystal report for the whole period. It receives REGISTRO_CUIT, the company
    ''' details, year, month, liquidation and the product name, and nothing from lvParticiones, so
    ''' the checked rows do not reach it.
    ''' </summary>
    Private Sub Imprimir()

        Me.Cursor = Cursors.WaitCursor

        Dim report As New crSJ_Listados_movimientos_periodo_liquidacion_haberes

        ' Points the report's first data source at the configured server and database and logs on
        ' to it before the report is refreshed and verified.
        report.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        report.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

        report.Refresh()
        report.VerifyDatabase()

        ' Parameter values are set after Refresh and VerifyDatabase.
        report.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        report.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        report.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        report.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        report.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        report.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        report.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))

        report.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The viewer opens non-modally with Show, so this method returns and resets the cursor
        ' while the report stays on screen.
        frmReportesViewer.crv.ReportSource = report
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Checks every row, which returns the export and the preview to their default of including all
    ''' combinations.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        For Each lvi As ListViewItem In lvParticiones.Items
            lvi.Checked = True
        Next
    End Sub
    ''' <summary>
    ''' Unchecks every row. Excel export then stops with its "not selected" message, and the preview
    ''' receives no items.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        For Each lvi As ListViewItem In lvParticiones.Items
            lvi.Checked = False
        Next
    End Sub
    ''' <summary>
    ''' Runs the export after the permission check and PeriodoOk. Exportar_excel additionally needs
    ''' at least one checked row.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PLANILLA DE LIQUIDACION DE HABERES") Then
            If PeriodoOk(txtPeriodo.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo.Focus()
                Exit Sub
            End If
            Exportar_excel()
        End If
    End Sub
End Class
