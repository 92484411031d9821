' Builds a payroll register for one settlement period, given as year, month and settlement number
' in txtPeriodo, and shows, prints or exports it either ungrouped or split by area, category or
' employment situation. When the period box loses focus, the form reads the distinct areas,
' categories and situations in that period's receipts from SQL Server into three checkable lists.
' The toolbar buttons then switch on the selected tab. The screen button opens a modal form with
' copies of the checked items, the printer button loads a report with an extra selection formula,
' and the Excel button writes a workbook through Office interop. The three paths share one
' contract: each list item holds its code in sub-item 1 and its description in sub-item 2.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports GalteMex
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices

''' <summary>
''' The tab index drives the toolbar actions: 0 is the ungrouped register, 1 areas, 2 categories and
''' 3 situations. The screen, printer, Excel, select-all and deselect-all handlers each map these
''' same indices to the matching list, report or export, so reordering or inserting a tab means
''' updating all five Select Case blocks together.
''' </summary>
Public Class frmListados_movimientos_liquidacion_padron_liquidacion

	Private bs As New BindingSource()
    ''' <summary>
    ''' Scratch table shared by the three queries in CargarLV. It is cleared between them, not
    ''' recreated, so its columns persist. The queries alias their results to CODIGO and
    ''' DESCRIPCION, which makes each fill land in the same two columns. A query returning another
    ''' column name would make the adapter add a new column rather than fail. The export methods
    ''' declare their own local dt, which hides this field.
    ''' </summary>
    Private dt As New DataTable

    ''' <summary>
    ''' Maximizes the form at the top-left corner and, when an active year is set, preloads the
    ''' active period so the lists appear without user input.
    ''' </summary>
    Private Sub frmListadosMovimientosLibro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        ' A zero SJ_ANIO_ACTIVADO means no period is preloaded, so the box and the lists stay
        ' empty until the user types or searches one.
        If SJ_ANIO_ACTIVADO <> 0 Then
            ' The settlement number is padded to two digits after a dash; settlement 3 gives the
            ' suffix -03, appended to whatever SJ_PERIODO_ACTIVO returns.
            txtPeriodo.Text = SJ_PERIODO_ACTIVO() & "-" & Format(SJ_LIQUIDACION_ACTIVADO, "00")
            ' Assigning Text does not raise LostFocus, so the handler is called directly to
            ' validate the period, fill the description box and load the three lists.
            txtPeriodo_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fills lvAreas, lvCategorias and lvSituacion with the distinct codes in
    ''' SJ_LIQUIDACIONES_RECIBOS for the current CUIT and the year, month and settlement parsed from
    ''' txtPeriodo. Each list gets its own connection and query, run one after the other into the
    ''' shared dt field. Items start checked, so a fresh load selects everything, and the print
    ''' methods treat an all-checked list as needing no extra filter. Callers validate the period
    ''' first, as txtPeriodo_LostFocus does with PeriodoOk.
    ''' </summary>
    Private Sub CargarLV()
        Dim ds_recibos_areas As DataRow
        Dim ds_recibos_categorias As DataRow
        Dim ds_recibos_situaciones_revista As DataRow

        ' The list is emptied before any query runs, so if the query throws, the list is left
        ' empty rather than holding codes from the previous period.
        lvAreas.Items.Clear()
        dt.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
			' Areas are matched on both REGISTRO_CUIT and CODIGO, so each description is looked up
			' within the current CUIT. The inner join drops any receipt whose area code has no row
			' in SJ_TABLA_AREAS, and such codes never appear in the list. GROUP BY collapses the
			' receipts to one row per code and description, sorted by code.
			Dim scm As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, " & _
								"SJ_TABLA_AREAS.DESCRIPCION " & _
								"FROM SJ_LIQUIDACIONES_RECIBOS " & _
								"INNER JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
								"WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
								"GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " & _
								"SJ_TABLA_AREAS.DESCRIPCION " & _
								"ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA"
			Using da As New SqlDataAdapter(scm, cnn)
				' The same four parameters, taken from REGISTRO_CUIT and the three parts of
				' txtPeriodo, filter the three list queries and the export queries. AddWithValue
				' infers each SQL type from the .NET value the helper returns.
				da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
				da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
				da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
				' The connection is already open, so Fill leaves it open. Fill appends rows to dt,
				' which is why dt.Clear has to run before each query.
				da.Fill(dt)
			End Using
        End Using

        ' Each item is created with empty text, so sub-item 0 is blank, the code becomes sub-item
        ' 1 and the description sub-item 2. The exports, the print formulas and the screen forms
        ' read these exact indices, so adding or reordering columns here shifts what they read.
        For Each ds_recibos_areas In dt.Rows
            With lvAreas.Items.Add("")
                .SubItems.Add(ds_recibos_areas("CODIGO").ToString)
                .SubItems.Add(ds_recibos_areas("DESCRIPCION").ToString)
                ' New items start checked. Imprimir_area and its siblings compare the checked
                ' count to the item count and skip their filter when the two match, so a freshly
                ' loaded list prints every code.
                .Checked = True
            End With
        Next


        lvCategorias.Items.Clear()
        ' Clearing rows keeps the CODIGO and DESCRIPCION columns from the area query, and this
        ' query fills them again under the same aliases.
        dt.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
			' Unlike the area lookup, categories are joined on CODIGO alone, with no CUIT
			' condition. Receipts whose category has no row in SJ_TABLA_CATEGORIAS are left out of
			' the list by the inner join.
			Dim scm As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, " & _
								"SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
								"FROM SJ_LIQUIDACIONES_RECIBOS " & _
								"INNER JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " & _
								"WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
								"GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " & _
								"SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
								"ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"
			Using da As New SqlClient.SqlDataAdapter(scm, cnn)
				da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
				da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
				da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
				da.Fill(dt)
			End Using

		End Using

        For Each ds_recibos_categorias In dt.Rows
            With lvCategorias.Items.Add("")
                ' The lowercase names still resolve, because DataRow lookup by column name ignores
                ' case when the name is unambiguous.
                .SubItems.Add(ds_recibos_categorias("codigo").ToString)
                .SubItems.Add(ds_recibos_categorias("descripcion").ToString)
                .Checked = True
            End With
        Next


        lvSituacion.Items.Clear()
        dt.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
			' Situations are joined on CODIGO alone, like categories, and grouped to one row per
			' code and description, ordered by code.
			Dim scm As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, " & _
								"SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
								"FROM SJ_LIQUIDACIONES_RECIBOS " & _
								"INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " & _
								"WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " & _
								"AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
								"GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, " & _
								"SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
								"ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"
			Using da As New SqlClient.SqlDataAdapter(scm, cnn)
				da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
				da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
				da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
				da.Fill(dt)
			End Using

		End Using

        ' Rows are copied into lvSituacion with the same layout (blank text, then code, then
        ' description) and the same checked state as the other two lists.
        For Each ds_recibos_situaciones_revista In dt.Rows
            With lvSituacion.Items.Add("")
                .SubItems.Add(ds_recibos_situaciones_revista("CODIGO").ToString)
                .SubItems.Add(ds_recibos_situaciones_revista("DESCRIPCION").ToString)
                .Checked = True
            End With
        Next
    End Sub

    ''' <summary>
    ''' Reloads everything that depends on the period. The three lists and the description box are
    ''' emptied first, so an invalid period leaves the form blank instead of showing data for the
    ''' previous one. With a valid period, the handler shows the settlement description and the
    ''' GRUPO_LEGAJOS value, then runs CargarLV.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        txtDescripcion.Text = ""

        If PeriodoOk(txtPeriodo.Text) Then
            ' Both lookups take the year, month and settlement split out of the box text. Their
            ' results are joined as description - group, the same text the export headers put
            ' after the period in row 8.
            txtDescripcion.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))
            CargarLV()
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets a typed period replace the old one instead of being
    ''' inserted into it.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        Select Case e.KeyCode
            ' F3 opens the same period search as the search button.
            Case Windows.Forms.Keys.F3
                cmdBuscarPeriodo_Click(sender, e)
        End Select
    End Sub

    Private Sub cmdBuscarPeriodo_Click(sender As Object, e As EventArgs) Handles cmdBuscarPeriodo.Click
        Dim periodo_a_buscar As String = oSJ_Buscar_periodo.Buscar(True, True)
        ' An empty result counts as no choice and leaves the box and the lists untouched.
        If periodo_a_buscar <> "" Then
            txtPeriodo.Text = periodo_a_buscar
            txtPeriodo.Focus()
            ' Focus is put in the box before SendTab is called, so a focus change away from it
            ' runs txtPeriodo_LostFocus, which validates the new text and reloads the lists.
            SendTab()
        End If
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Which keys are accepted is decided by KeyPressed in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the ungrouped register for the current period to one worksheet, ordered by employee
    ''' name. It asks for a file name and starts Excel. It then writes the company header rows, runs
    ''' the full receipt query into a local table, copies the columns and rows into the sheet and
    ''' formats the Decimal columns. Finally it saves, releases the Excel objects and opens the file
    ''' if the save worked. The caller, ExcelToolStripButton_Click, has already checked the period
    ''' with PeriodoOk.
    ''' </summary>
    Private Sub Exportar_excel_no_agrupado()
        Dim inicio As Integer, x As Integer, fila As Integer, salir As Boolean
        Dim archivo As String, resp As DialogResult

        ' salir records whether SaveAs succeeded and decides at the end whether to open the file;
        ' only a failed save sets it to False.
        salir = True

        ' The suggested name ends with the zero-padded period parts; month 3 and settlement 1 give
        ' -03-01 after the four-digit year.
        archivo = "NOMINA DE LIQUIDACION ALFABETICO PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00")
        ' The filter and default extension make the dialog offer and append .XLSX.
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        resp = SaveDlg.ShowDialog()

        ' Cancelling returns before the wait cursor is set or Excel is started, so there is
        ' nothing to undo.
        If resp = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        archivo = SaveDlg.FileName
        Me.Cursor = Cursors.WaitCursor


        Dim aplicacion As Excel.Application
        Dim libro As Excel.Workbook
        Dim hoja As Excel.Worksheet
        Dim rango As Excel.Range
        Dim borde As Excel.Border

        ' A new Excel instance is started for this export and quit at the end. It is not made
        ' visible, and sheet 1 of its new workbook receives the data.
        aplicacion = New Excel.Application()
        libro = aplicacion.Workbooks.Add()
        hoja = CType(libro.Worksheets(1), Excel.Worksheet)

        ' Rows 1 to 3 hold the company name, address and CUIT looked up for REGISTRO_CUIT; row 4
        ' is not written.
        hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
        hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

        ' Rows 5 and 6 carry the underlined title and the ALFABETICO subtitle, which matches the
        ' ORDER BY NOMBRE in the data query.
        hoja.Cells(5, 1) = "NOMINA DE LIQUIDACION"
        rango = hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1))
        rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        hoja.Cells(6, 1) = "ALFABETICO"
        rango = hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1))
        rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        ' Row 8 shows the period as typed, then the settlement description and the GRUPO_LEGAJOS
        ' value, the same text shown in txtDescripcion. Row 7 stays empty in this layout, while
        ' the grouped exports use it for the group label.
        hoja.Cells(8, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

        'Llenado del libro
        Dim dt As New DataTable
		' The local dt declared just above hides the class field, so this export does not touch
		' the table that fed the lists. The connection is opened only for the data query, and
		' Using closes it before any Excel formatting.
		Using cnn As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
			cnn.Open()

			' Returns every receipt column plus derived text. KEY_RECIBO joins the year, the
			' two-digit month, the two-digit settlement and the legajo, so month 3, settlement 1
			' and legajo 45 end in 030145. The padding works as RIGHT('00' + LTRIM(STR(3)), 2):
			' LTRIM leaves '3', and '003' keeps its last two characters, '03'. Each TOTAL_ column
			' sums one receipt's concepts by TIPO. In TOTAL_REMUNERATIVO, TIPO 2 is subtracted, so
			' 1000 and 200 of TIPO 1 with 150 of TIPO 2 give 1050.
			Dim scm As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.*, " &
								"LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + SJ_LIQUIDACIONES_RECIBOS.NOMBRE + SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + SJ_LIQUIDACIONES_RECIBOS.CUIL + SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA AS TEXTO_BUSCAR, " &
								"LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) AS KEY_RECIBO, " &
								"LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) AS YYYYMM, " &
								"RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) + '/' + LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) AS PERIODO, " &
								"SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " &
								"SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " &
								"SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " &
								"SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, " &
								"SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " &
								"SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_DEJOS, " &
								"SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS, " &
								"SJ_TIPOS_SICOSS_FORMA_PAGO.DESCRIPCION AS DESCRIPCION_TIPO_SICOSS_FORMA_PAGO, " &
								"(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " &
								"(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " &
								"(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " &
								"(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " &
								"(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " &
								"(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " &
								"(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC " &
								"FROM SJ_LIQUIDACIONES_RECIBOS " &
								"LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO " &
								"LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO " &
								"LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL " &
								"LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION " &
								"LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE " &
								"LEFT JOIN SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS ON SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS " &
								"LEFT JOIN SJ_TIPOS_SICOSS_FORMA_PAGO ON SJ_TIPOS_SICOSS_FORMA_PAGO.TIPO = SJ_LIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGO " &
								"LEFT JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
								"LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
								"LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " &
								"WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " &
								"AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " &
								"AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " &
								"AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " &
								"ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
			' The LEFT JOINs keep a receipt even when a lookup table has no matching row, and the
			' description column is then null. A receipt with no concepts gets null totals,
			' because SUM over no rows yields NULL.
			Using da As New SqlClient.SqlDataAdapter(scm, cnn)
				da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
				da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
				da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
				da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
				' Fill builds the columns from the result, so the sheet's columns and their order
				' follow the SELECT list, including whatever SJ_LIQUIDACIONES_RECIBOS.* expands to
				' at run time.
				da.Fill(dt)
			End Using
		End Using

        ' inicio is the header row and data starts at inicio + 1. Every range below is computed
        ' from it, so changing it moves the whole table relative to the title rows.
        inicio = 9

        For x = 0 To dt.Columns.Count - 1
            ' Sheet cells are 1-based and DataTable columns 0-based, hence x + 1: table column 0
            ' lands in sheet column A.
            hoja.Cells(inicio, x + 1) = dt.Columns(x).ColumnName
        Next

        ' The header row spans columns 1 to Columns.Count; with 60 columns that is A9 through BH9,
        ' aligned to the top and framed above and below.
        With hoja.Range(hoja.Cells(inicio, 1), hoja.Cells(inicio, dt.Columns.Count))
            .VerticalAlignment = Excel.XlVAlign.xlVAlignTop

            borde = .Borders(Excel.XlBordersIndex.xlEdgeTop)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            borde = .Borders(Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

        End With

        ' Values are written one cell at a time through interop, so the sheet row is inicio + 1 +
        ' fila and the first data row, fila 0, goes to row 10. Each assignment is a separate call
        ' into Excel, so the run time grows with rows times columns.
        For fila = 0 To dt.Rows.Count - 1
            For x = 0 To dt.Columns.Count - 1
                hoja.Cells(inicio + 1 + fila, x + 1) = dt.Rows(fila).Item(dt.Columns(x).ColumnName)
            Next
        Next

        ' Decimal columns get a two-decimal format with thousands grouping, so 1234567.5 shows as
        ' 1,234,567.50, using the separators of the user's locale. The range runs over the data
        ' rows, from inicio + 1 to inicio + Rows.Count.
        For x = 0 To dt.Columns.Count - 1
            If dt.Columns(x).DataType Is GetType(Decimal) Then
                hoja.Range(hoja.Cells(inicio + 1, x + 1), hoja.Cells(inicio + dt.Rows.Count, x + 1)).NumberFormat = "###,###,##0.00"
            End If
        Next

        ' Right alignment starts at the header row so that each Decimal column's label lines up
        ' with its figures.
        For x = 0 To dt.Columns.Count - 1
            If dt.Columns(x).DataType Is GetType(Decimal) Then
                hoja.Range(hoja.Cells(inicio, x + 1), hoja.Cells(inicio + dt.Rows.Count, x + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
            End If
        Next

        ' The closing border goes under the last data row, inicio + Rows.Count: row 34 with 25
        ' rows, or the header row 9 when the query returns nothing.
        With hoja.Range(hoja.Cells(inicio + dt.Rows.Count, 1), hoja.Cells(inicio + dt.Rows.Count, dt.Columns.Count))
            borde = .Borders(Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        ' AutoFit covers every sheet column but starts at the header row, so the long title texts
        ' in rows 1 to 8 do not widen column A.
        rango = hoja.Range(hoja.Cells(inicio, 1), hoja.Cells(inicio + dt.Rows.Count, hoja.Columns.Count))
        rango.Columns.AutoFit()

        ' The cursor is restored before SaveAs, because a failed save shows a message box.
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' A failing SaveAs is reported to the user and clears salir. The workbook is still closed
        ' and Excel still quit below.
        Try
            'guarda
            libro.SaveAs(archivo)
            salir = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            salir = False
        End Try

        libro.Close()
        ' The last Border, Range, Worksheet and Workbook wrappers are released after Close, so
        ' these references no longer point into the Excel process.
        If Marshal.IsComObject(borde) Then Marshal.ReleaseComObject(borde)
        If Marshal.IsComObject(rango) Then Marshal.ReleaseComObject(rango)
        If Marshal.IsComObject(hoja) Then Marshal.ReleaseComObject(hoja)
        If Marshal.IsComObject(libro) Then Marshal.ReleaseComObject(libro)

        ' Quit ends the instance started above; its wrapper is then released and the variable
        ' cleared.
        aplicacion.Quit()
        If Marshal.IsComObject(aplicacion) Then Marshal.ReleaseComObject(aplicacion)
        aplicacion = Nothing

        ' The completion message appears after a successful save and after a failed one; salir
        ' alone decides whether the file is opened.
        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If salir Then
            ' Process.Start with a file path opens the file in the program associated with .xlsx.
            Process.Start(archivo)
        End If

    End Sub

    Private Sub Exportar_excel_area()
        Dim lvi As ListViewItem

        Dim inicio As Integer, x As Integer, fila As Integer, salir As Boolean
        Dim archivo As String, resp As DialogResult

        salir = True

        archivo = "NOMINA DE LIQUIDACIÓN AGRUPADO POR AREA PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        resp = SaveDlg.ShowDialog()

        If resp = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        archivo = SaveDlg.FileName
        Me.Cursor = Cursors.WaitCursor

        Dim Excel1 As Excel.Application
        Dim libro As Excel.Workbook
        Dim hoja As Excel.Worksheet
        Dim rango As Excel.Range
        Dim borde As Excel.Border

        Excel1 = New Excel.Application()
        ' The Try opens after Excel is created, so its Catch can quit that instance. Workbooks.Add
        ' sits inside the Try because it can fail too.
        Try
        libro = Excel1.Workbooks.Add()

        Dim indice As Integer

        ' CheckedItems follows the list's display order, so the sheets come out in area code
        ' order, the order of the list query.
        For indice = 0 To lvAreas.CheckedItems.Count - 1
            lvi = lvAreas.CheckedItems(indice)

            ' A new workbook has however many sheets Excel is set to create; existing sheets are
            ' reused first and further ones are added. With one default sheet and three checked
            ' areas, indice 0 reuses sheet 1, indice 1 adds a sheet after sheet 1, and indice 2
            ' adds one after sheet 2. Default sheets beyond the checked count stay blank.
            If libro.Worksheets.Count >= indice + 1 Then
                hoja = CType(libro.Worksheets(indice + 1), Excel.Worksheet)
            Else
                ' Worksheets(indice) is 1-based, so it is the sheet just before position indice +
                ' 1, the current last one. Type.Missing fills the Before argument, so the new
                ' sheet is placed After it.
                hoja = CType(libro.Worksheets.Add(Type.Missing, libro.Worksheets(indice)), Excel.Worksheet)
            End If

            ' The sheet takes the area description from sub-item 2. Excel rejects names that are
            ' too long, contain certain characters or repeat another sheet's name, and that error
            ' reaches the Catch below, which discards the workbook.
            hoja.Name = lvi.SubItems(2).Text

            hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            hoja.Cells(5, 1) = "NOMINA DE LIQUIDACION"
            rango = hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja.Cells(6, 1) = "AGRUPADO POR AREA"
            rango = hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Row 7 names the group: the code from sub-item 1 is parsed as Short and its
            ' description fetched again through oSJ_TABLA_AREAS. Code text that does not parse as
            ' Short throws and ends the export through the Catch.
            hoja.Cells(7, 1) = "AREA: " & lvi.SubItems(1).Text & " - " & oSJ_TABLA_AREAS.SELECT_DESCRIPCION(Short.Parse(lvi.SubItems(1).Text))
            rango = hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja.Cells(8, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            'Llenado del libro
            Dim dt As New DataTable
			' A new DataTable is declared inside the loop, so each area starts empty. One table
			' reused across areas would keep collecting rows from earlier sheets, since Fill
			' appends.
			Using cnn As New Data.SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
				cnn.Open()

				' Same query as the ungrouped export, plus the CODIGO_AREA = @CODIGO condition
				' that keeps one area's receipts.
				Dim scm As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.*, " &
									"LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + SJ_LIQUIDACIONES_RECIBOS.NOMBRE + SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + SJ_LIQUIDACIONES_RECIBOS.CUIL + SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA AS TEXTO_BUSCAR, " &
									"LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) AS KEY_RECIBO, " &
									"LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) AS YYYYMM, " &
									"RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) + '/' + LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) AS PERIODO, " &
									"SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " &
									"SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " &
									"SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " &
									"SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, " &
									"SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " &
									"SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_DEJOS, " &
									"SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS, " &
									"SJ_TIPOS_SICOSS_FORMA_PAGO.DESCRIPCION AS DESCRIPCION_TIPO_SICOSS_FORMA_PAGO, " &
									"(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " &
									"(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " &
									"(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " &
									"(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " &
									"(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " &
									"(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " &
									"(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC " &
									"FROM SJ_LIQUIDACIONES_RECIBOS " &
									"LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO " &
									"LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO " &
									"LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL " &
									"LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION " &
									"LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE " &
									"LEFT JOIN SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS ON SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS " &
									"LEFT JOIN SJ_TIPOS_SICOSS_FORMA_PAGO ON SJ_TIPOS_SICOSS_FORMA_PAGO.TIPO = SJ_LIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGO " &
									"LEFT JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
									"LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
									"LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " &
									"WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " &
									"AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " &
									"AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " &
									"AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
									"AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @CODIGO " & _
									"ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
				Using da As New Data.SqlClient.SqlDataAdapter(scm, cnn)
					da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
					da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
					da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
					da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
					' @CODIGO is bound as the list's text, so AddWithValue sends a string and SQL
					' Server converts it when comparing with CODIGO_AREA.
					da.SelectCommand.Parameters.AddWithValue("@CODIGO", lvi.SubItems(1).Text)
					da.Fill(dt)
				End Using
			End Using

			' Every sheet uses the same layout: header at row 9, data from row 10.
			inicio = 9

            For x = 0 To dt.Columns.Count - 1
                hoja.Cells(inicio, x + 1) = dt.Columns(x).ColumnName
            Next

            ' The header row is aligned to the top and framed above and below, as in the ungrouped
            ' export.
            rango = hoja.Range(hoja.Cells(inicio, 1), hoja.Cells(inicio, dt.Columns.Count))
            rango.VerticalAlignment = Excel.XlVAlign.xlVAlignTop

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeTop)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            ' Row fila of this area's table goes to sheet row 10 + fila, so an area with 12
            ' receipts fills rows 10 to 21.
            For fila = 0 To dt.Rows.Count - 1
                For x = 0 To dt.Columns.Count - 1
                    hoja.Cells(inicio + 1 + fila, x + 1) = dt.Rows(fila).Item(dt.Columns(x).ColumnName)
                Next
            Next

            ' Column types come from this area's own table, and the Decimal test is made again for
            ' each sheet.
            For x = 0 To dt.Columns.Count - 1
                If dt.Columns(x).DataType Is GetType(Decimal) Then
                    rango = hoja.Range(hoja.Cells(inicio + 1, x + 1), hoja.Cells(inicio + dt.Rows.Count, x + 1))
                    rango.NumberFormat = "###,###,##0.00"

                End If
            Next

            For x = 0 To dt.Columns.Count - 1
                If dt.Columns(x).DataType Is GetType(Decimal) Then
                    rango = hoja.Range(hoja.Cells(inicio, x + 1), hoja.Cells(inicio + dt.Rows.Count, x + 1))
                    rango.HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' The closing border row is inicio + Rows.Count, row 21 in the 12-receipt example.
            rango = hoja.Range(hoja.Cells(inicio + dt.Rows.Count, 1), hoja.Cells(inicio + dt.Rows.Count, dt.Columns.Count))

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            ' Column widths are fitted per sheet, from row 9 down.
            rango = hoja.Range(hoja.Cells(inicio, 1), hoja.Cells(inicio + dt.Rows.Count, hoja.Columns.Count))
            rango.Columns.AutoFit()
        Next
        Catch
            ' Failures in the loop land here, including a rejected sheet name, a parse error or a
            ' query error. The cursor is restored, the workbook is closed without saving if it
            ' exists, Excel is quit and the exception is rethrown unchanged to
            ' ExcelToolStripButton_Click.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' libro is Nothing when Workbooks.Add itself failed, and Close is then skipped.
            If libro IsNot Nothing Then
                libro.Close(False)
            End If
            Excel1.Quit()
            Excel1 = Nothing
            Throw
        End Try

        ' From here the flow matches the ungrouped export: restore the cursor, save, close, quit,
        ' announce, and open the file if the save worked.
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' A failed save is shown and keeps the file from being opened; the workbook is still
        ' closed and Excel quit.
        Try
            'guarda
            libro.SaveAs(archivo)
            salir = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            salir = False
        End Try

        libro.Close()

        Excel1.Quit()
        Excel1 = Nothing

        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If salir Then
            Process.Start(archivo)
        End If
    End Sub

    ''' <summary>
    ''' Per-category counterpart of Exportar_excel_area. It writes one sheet per checked category,
    ''' named after its description; row 7 is built from the code and oSJ_TABLA_CATEGORIAS, and the
    ''' receipt query is filtered on CODIGO_CATEGORIA. Sheet creation, layout, error handling and
    ''' saving follow the area export step for step. A change to one of these methods usually needs
    ''' the same change in the others.
    ''' </summary>
    Private Sub Exportar_excel_categoria()
        Dim lvi As ListViewItem

        Dim inicio As Integer, x As Integer, fila As Integer, salir As Boolean
        Dim archivo As String, resp As DialogResult

        salir = True

        archivo = "NOMINA DE LIQUIDACION AGRUPADO POR CATEGORIA PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        resp = SaveDlg.ShowDialog()

        If resp = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        archivo = SaveDlg.FileName
        Me.Cursor = Cursors.WaitCursor

        Dim Excel1 As Excel.Application
        Dim libro As Excel.Workbook
        Dim hoja As Excel.Worksheet
        Dim rango As Excel.Range
        Dim borde As Excel.Border

        Excel1 = New Excel.Application()
        Try
        libro = Excel1.Workbooks.Add()

        Dim indice As Integer

        ' Iterates lvCategorias.CheckedItems in list order, which follows the category codes
        ' because the list query orders by code.
        For indice = 0 To lvCategorias.CheckedItems.Count - 1
            lvi = lvCategorias.CheckedItems(indice)

            ' Existing sheets are reused first and later ones are added after the current last
            ' sheet, as in the area export.
            If libro.Worksheets.Count >= indice + 1 Then
                hoja = CType(libro.Worksheets(indice + 1), Excel.Worksheet)
            Else
                hoja = CType(libro.Worksheets.Add(Type.Missing, libro.Worksheets(indice)), Excel.Worksheet)
            End If

            ' The sheet is named from the category description in sub-item 2; an invalid or
            ' repeated name throws into the Catch below.
            hoja.Name = lvi.SubItems(2).Text

            hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            hoja.Cells(5, 1) = "NOMINA DE LIQUIDACION"
            rango = hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja.Cells(6, 1) = "AGRUPADO POR CATEGORIA"
            rango = hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' The category code text is parsed as Integer here, not Short as for areas, before the
            ' description lookup; non-numeric text throws into the Catch.
            hoja.Cells(7, 1) = "CATEGORIA: " & lvi.SubItems(1).Text & " - " & oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(Integer.Parse(lvi.SubItems(1).Text))
            rango = hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja.Cells(8, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            'Llenado del libro
            Dim dt As New DataTable
            ' A fresh DataTable and connection per category keep each sheet's rows separate.
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnn.Open()
				' Same receipt query as the other exports, plus CODIGO_CATEGORIA = @CODIGO,
				' ordered by name.
				Dim scm As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.*, " &
									"LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + SJ_LIQUIDACIONES_RECIBOS.NOMBRE + SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + SJ_LIQUIDACIONES_RECIBOS.CUIL + SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA AS TEXTO_BUSCAR, " &
									"LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) AS KEY_RECIBO, " &
									"LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) AS YYYYMM, " &
									"RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) + '/' + LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) AS PERIODO, " &
									"SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " &
									"SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " &
									"SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " &
									"SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, " &
									"SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " &
									"SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_DEJOS, " &
									"SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS, " &
									"SJ_TIPOS_SICOSS_FORMA_PAGO.DESCRIPCION AS DESCRIPCION_TIPO_SICOSS_FORMA_PAGO, " &
									"(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " &
									"(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " &
									"(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " &
									"(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " &
									"(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " &
									"(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " &
									"(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC " &
									"FROM SJ_LIQUIDACIONES_RECIBOS " &
									"LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO " &
									"LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO " &
									"LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL " &
									"LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION " &
									"LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE " &
									"LEFT JOIN SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS ON SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS " &
									"LEFT JOIN SJ_TIPOS_SICOSS_FORMA_PAGO ON SJ_TIPOS_SICOSS_FORMA_PAGO.TIPO = SJ_LIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGO " &
									"LEFT JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
									"LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
									"LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " &
									"WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " &
									"AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " &
									"AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " &
									"AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
									"AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @CODIGO " & _
				 					"ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"

                Using da As New SqlClient.SqlDataAdapter(scm, cnn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                    ' The category code is bound as text from sub-item 1 and converted by SQL
                    ' Server for the comparison.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", lvi.SubItems(1).Text)

                    da.Fill(dt)
                End Using
            End Using

            ' Header row 9 and data from row 10, with the same framing, number format, alignment,
            ' closing border and AutoFit as the other exports.
            inicio = 9

            For x = 0 To dt.Columns.Count - 1
                hoja.Cells(inicio, x + 1) = dt.Columns(x).ColumnName
            Next

            rango = hoja.Range(hoja.Cells(inicio, 1), hoja.Cells(inicio, dt.Columns.Count))
            rango.VerticalAlignment = Excel.XlVAlign.xlVAlignTop

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeTop)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            ' A category with 40 receipts fills rows 10 to 49 and gets its closing border on row
            ' 49.
            For fila = 0 To dt.Rows.Count - 1
                For x = 0 To dt.Columns.Count - 1
                    hoja.Cells(inicio + 1 + fila, x + 1) = dt.Rows(fila).Item(dt.Columns(x).ColumnName)
                Next
            Next

            For x = 0 To dt.Columns.Count - 1
                If dt.Columns(x).DataType Is GetType(Decimal) Then
                    rango = hoja.Range(hoja.Cells(inicio + 1, x + 1), hoja.Cells(inicio + dt.Rows.Count, x + 1))
                    rango.NumberFormat = "###,###,##0.00"

                End If
            Next

            For x = 0 To dt.Columns.Count - 1
                If dt.Columns(x).DataType Is GetType(Decimal) Then
                    rango = hoja.Range(hoja.Cells(inicio, x + 1), hoja.Cells(inicio + dt.Rows.Count, x + 1))
                    rango.HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            rango = hoja.Range(hoja.Cells(inicio + dt.Rows.Count, 1), hoja.Cells(inicio + dt.Rows.Count, dt.Columns.Count))

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            rango = hoja.Range(hoja.Cells(inicio, 1), hoja.Cells(inicio + dt.Rows.Count, hoja.Columns.Count))
            rango.Columns.AutoFit()
        Next
        Catch
            ' Same cleanup as the area export: the cursor is restored, the unsaved workbook closed
            ' if it exists, Excel quit and the exception rethrown.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            If libro IsNot Nothing Then
                libro.Close(False)
            End If
            Excel1.Quit()
            Excel1 = Nothing
            Throw
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' A failed save is reported and only keeps the file from being opened.
        Try
            'guarda
            libro.SaveAs(archivo)
            salir = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            salir = False
        End Try

        libro.Close()

        Excel1.Quit()
        Excel1 = Nothing

        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If salir Then
            Process.Start(archivo)
        End If
    End Sub

    ''' <summary>
    ''' Per-situation counterpart of the area and category exports, filtering receipts on
    ''' CODIGO_SITUACION. Unlike those two, the row 7 label comes from the list item alone: the code
    ''' from sub-item 1 and the description from sub-item 2, with no lookup call. The label
    ''' therefore needs no numeric parse of the code.
    ''' </summary>
    Private Sub Exportar_excel_situacion_revista()
        Dim lvi As ListViewItem

        Dim inicio As Integer, x As Integer, fila As Integer, salir As Boolean
        Dim archivo As String, resp As DialogResult

        salir = True

        archivo = "NOMINA DE LIQUIDACION AGRUPADO POR SITUACION DE REVISTA PERIODO " & Format(GetAnioPeriodo(txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo.Text), "00") & "-" & Format(GetLiquidacionPeriodo(txtPeriodo.Text), "00")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        resp = SaveDlg.ShowDialog()

        If resp = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        archivo = SaveDlg.FileName
        Me.Cursor = Cursors.WaitCursor

        Dim Excel1 As Excel.Application
        Dim libro As Excel.Workbook
        Dim hoja As Excel.Worksheet
        Dim rango As Excel.Range
        Dim borde As Excel.Border

        Excel1 = New Excel.Application()
        Try
        libro = Excel1.Workbooks.Add()

        Dim indice As Integer

        ' Each checked situation becomes one sheet, in list order.
        For indice = 0 To lvSituacion.CheckedItems.Count - 1
            lvi = lvSituacion.CheckedItems(indice)

            ' Sheets are reused or appended exactly as in the area export.
            If libro.Worksheets.Count >= indice + 1 Then
                hoja = CType(libro.Worksheets(indice + 1), Excel.Worksheet)
            Else
                hoja = CType(libro.Worksheets.Add(Type.Missing, libro.Worksheets(indice)), Excel.Worksheet)
            End If

            ' The sheet is named from the situation description; Excel's naming rules apply, and a
            ' rejection reaches the Catch.
            hoja.Name = lvi.SubItems(2).Text

            hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            hoja.Cells(5, 1) = "NOMINA DE LIQUIDACION"
            rango = hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja.Cells(6, 1) = "AGRUPADO POR SITUACION DE REVISTA"
            rango = hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja.Cells(7, 1) = "SITUACION DE REVISTA: " & lvi.SubItems(1).Text & " - " & lvi.SubItems(2).Text
            rango = hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1))
            rango.Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            hoja.Cells(8, 1) = "PERIODO: " & txtPeriodo.Text & " - " & oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            'Llenado del libro
            Dim dt As New DataTable
            ' A new table and connection per situation, as in the other grouped exports.
            Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnn.Open()
				' Same receipt query, restricted by CODIGO_SITUACION = @CODIGO.
				Dim scm As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.*, " &
									"LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) + SJ_LIQUIDACIONES_RECIBOS.NOMBRE + SJ_LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO + SJ_LIQUIDACIONES_RECIBOS.CUIL + SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA)) + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA + SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA AS TEXTO_BUSCAR, " &
									"LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION)), 2) + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.LEGAJO)) AS KEY_RECIBO, " &
									"LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) AS YYYYMM, " &
									"RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES.MES)), 2) + '/' + LTRIM(STR(SJ_LIQUIDACIONES.ANIO)) AS PERIODO, " &
									"SJ_LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, " &
									"SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " &
									"SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " &
									"SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, " &
									"SJ_TIPOS_CONDICION.DESCRIPCION AS DESCRIPCION_TIPO_CONDICION, " &
									"SJ_TIPOS_PORCENTAJE_DEJOS.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_DEJOS, " &
									"SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.DESCRIPCION AS DESCRIPCION_TIPO_TABLA_DEDUCCION_GANANCIAS, " &
									"SJ_TIPOS_SICOSS_FORMA_PAGO.DESCRIPCION AS DESCRIPCION_TIPO_SICOSS_FORMA_PAGO, " &
									"(SELECT SUM(CASE WHEN TIPO = 1 THEN MONTO WHEN TIPO = 2 THEN -1 * MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_REMUNERATIVO, " &
									"(SELECT SUM(CASE WHEN TIPO = 3 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_SAC, " &
									"(SELECT SUM(CASE WHEN TIPO = 4 OR TIPO = 5 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_NO_REMUNERATIVO, " &
									"(SELECT SUM(CASE WHEN TIPO = 6 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_ASIGNACION_FAMILIAR, " &
									"(SELECT SUM(CASE WHEN TIPO = 7 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_RETENCION, " &
									"(SELECT SUM(CASE WHEN TIPO = 8 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_CONTRIBUCION, " &
									"(SELECT SUM(CASE WHEN TIPO = 9 THEN MONTO ELSE 0 END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND MES = SJ_LIQUIDACIONES_RECIBOS.MES AND LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO) AS TOTAL_PROVISION_SAC " &
									"FROM SJ_LIQUIDACIONES_RECIBOS " &
									"LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_DOCUMENTO " &
									"LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_SEXO " &
									"LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_ESTADO_CIVIL " &
									"LEFT JOIN SJ_TIPOS_CONDICION ON SJ_TIPOS_CONDICION.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_CONDICION " &
									"LEFT JOIN SJ_TIPOS_PORCENTAJE_DEJOS ON SJ_TIPOS_PORCENTAJE_DEJOS.TIPO = SJ_LIQUIDACIONES_RECIBOS.DEJOS_TIPO_PORCENTAJE " &
									"LEFT JOIN SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS ON SJ_TIPOS_TABLA_DEDUCCION_GANANCIAS.TIPO = SJ_LIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIAS " &
									"LEFT JOIN SJ_TIPOS_SICOSS_FORMA_PAGO ON SJ_TIPOS_SICOSS_FORMA_PAGO.TIPO = SJ_LIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGO " &
									"LEFT JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
									"LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
									"LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " &
									"WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT " &
									"AND SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO " &
									"AND SJ_LIQUIDACIONES_RECIBOS.MES = @MES " &
									"AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION " & _
									"AND SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @CODIGO " & _
									"ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
				Using da As New SqlDataAdapter(scm, cnn)
					da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
					da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
					da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
					da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
					' The situation code is bound as text from sub-item 1.
					da.SelectCommand.Parameters.AddWithValue("@CODIGO", lvi.SubItems(1).Text)
					da.Fill(dt)
				End Using

			End Using

            ' Same sheet layout as the other exports, header at row 9.
            inicio = 9

            For x = 0 To dt.Columns.Count - 1
                hoja.Cells(inicio, x + 1) = dt.Columns(x).ColumnName
            Next

            rango = hoja.Range(hoja.Cells(inicio, 1), hoja.Cells(inicio, dt.Columns.Count))
            rango.VerticalAlignment = Excel.XlVAlign.xlVAlignTop

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeTop)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            ' This situation's rows start at row 10; the closing border and AutoFit below take
            ' inicio + Rows.Count as the last row.
            For fila = 0 To dt.Rows.Count - 1
                For x = 0 To dt.Columns.Count - 1
                    hoja.Cells(inicio + 1 + fila, x + 1) = dt.Rows(fila).Item(dt.Columns(x).ColumnName)
                Next
            Next

            For x = 0 To dt.Columns.Count - 1
                If dt.Columns(x).DataType Is GetType(Decimal) Then
                    rango = hoja.Range(hoja.Cells(inicio + 1, x + 1), hoja.Cells(inicio + dt.Rows.Count, x + 1))
                    rango.NumberFormat = "###,###,##0.00"

                End If
            Next

            For x = 0 To dt.Columns.Count - 1
                If dt.Columns(x).DataType Is GetType(Decimal) Then
                    rango = hoja.Range(hoja.Cells(inicio, x + 1), hoja.Cells(inicio + dt.Rows.Count, x + 1))
                    rango.HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
                End If
            Next

            rango = hoja.Range(hoja.Cells(inicio + dt.Rows.Count, 1), hoja.Cells(inicio + dt.Rows.Count, dt.Columns.Count))

            borde = rango.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic

            rango = hoja.Range(hoja.Cells(inicio, 1), hoja.Cells(inicio + dt.Rows.Count, hoja.Columns.Count))
            rango.Columns.AutoFit()
        Next
        Catch
            ' Any failure while building sheets restores the cursor, closes the workbook unsaved
            ' if it exists, quits Excel and rethrows.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            If libro IsNot Nothing Then
                libro.Close(False)
            End If
            Excel1.Quit()
            Excel1 = Nothing
            Throw
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' A failed save is shown to the user and keeps the file from being opened.
        Try
            'guarda
            libro.SaveAs(archivo)
            salir = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            salir = False
        End Try

        libro.Close()

        Excel1.Quit()
        Excel1 = Nothing

        MessageBox.Show("Exportación concluída.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If salir Then
            Process.Start(archivo)
        End If
    End Sub

    ''' <summary>
    ''' Opens an on-screen view for the selected tab after checking the period. The target forms are
    ''' used through their default instances. Parameters are set, the checked items are copied in
    ''' for the grouped tabs, and ShowDialog blocks until the view closes. Dispose then discards the
    ''' form, so the next use of the default instance creates a fresh form with an empty list.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Dim lvi As ListViewItem

        ' Tab 0 needs no selection; tabs 1 to 3 refuse to open when nothing is checked in their
        ' list.
        Select Case tc.SelectedIndex
            Case 0
                With frmListados_movimientos_liquidacion_padron_liquidacion_pantalla_noagrupado
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)
                    .ShowDialog()
                    .Dispose()
                End With

            Case 1
                ' With nothing checked there is no group to show, so the user is asked to select
                ' and the view is not opened.
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                End If

                With frmListados_movimientos_liquidacion_padron_liquidacion_pantalla_area
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)

                    For Each lvi In lvAreas.CheckedItems
                        ' Items are cloned because a ListViewItem can belong to only one ListView
                        ' at a time, and adding the original to the view's lv would throw. The
                        ' clone keeps the sub-item layout, so the view finds the code at index 1.
                        .lv.Items.Add(CType(lvi.Clone(), ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With

            Case 2
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                End If

                With frmListados_movimientos_liquidacion_padron_liquidacion_pantalla_categoria
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)

                    For Each lvi In lvCategorias.CheckedItems
                        ' Category items are cloned into the view's list for the same reason.
                        .lv.Items.Add(CType(lvi.Clone(), ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With

            Case 3
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Exit Sub
                End If

                With frmListados_movimientos_liquidacion_padron_liquidacion_pantalla_situacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(txtPeriodo.Text)

                    For Each lvi In lvSituacion.CheckedItems
                        ' Situation items are cloned into the view's list for the same reason.
                        .lv.Items.Add(CType(lvi.Clone(), ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Sends the selected tab's register to the report viewer after checking the period; each
    ''' grouped print method makes its own empty-selection check.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Select Case tc.SelectedIndex
            Case 0 'NO AGRUPADO
                Imprimir_no_agrupado()
            Case 1
                Imprimir_area()
            Case 2
                Imprimir_categoria()
            Case 3
                Imprimir_situacion_revista()
        End Select
    End Sub

    ''' <summary>
    ''' Loads crSJ_Padron_liquidacion for the whole period, with no extra selection formula, and
    ''' shows it in frmReportesViewer. The report is pointed at the configured SQL Server instance
    ''' and database with a SQL login (the False argument turns off integrated security). It is
    ''' refreshed and verified before its parameters are set.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()
        Me.Cursor = Cursors.WaitCursor

        Dim rpt As New crSJ_Padron_liquidacion
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()

        rpt.VerifyDatabase()

        ' The parameters carry the company header texts, the CUIT and the period that select the
        ' receipts, and the application's product name.
        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        rpt.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The viewer is shown modelessly, so this form stays usable and the cursor resets as soon
        ' as the viewer appears. The viewer's title joins this form's caption with the selected
        ' tab's text.
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the checked areas through crSJ_Padron_liquidacion_area. When every area is checked,
    ''' the report's own selection is used unchanged. Otherwise an OR list of the checked area codes
    ''' is appended to the report's RecordSelectionFormula.
    ''' </summary>
    Private Sub Imprimir_area()
        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim formula As String = ""

        ' Comparing the counts avoids building a filter when nothing is excluded; with all 6 areas
        ' checked, the formula stays empty.
        If lvAreas.CheckedItems.Count <> lvAreas.Items.Count Then
            Dim lvi As ListViewItem

            formula = " AND ("

            For Each lvi In lvAreas.CheckedItems
                ' Codes are written unquoted, as numbers, straight from sub-item 1.
                formula = formula & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = " & lvi.SubItems(1).Text & " OR "
            Next

            ' Left drops the trailing ' OR ' (four characters) and the bracket is closed. With
            ' codes 2 and 5 checked, the text becomes ' AND
            ' ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 2 OR
            ' {SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA} = 5)'.
            formula = Microsoft.VisualBasic.Left(formula, formula.Length - 4) & ")"
        End If

        Dim rpt As New crSJ_Padron_liquidacion_area
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()

        rpt.VerifyDatabase()

        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The fragment is appended to the report's saved formula, so it narrows what that formula
        ' already selects; its leading AND joins the two.
        rpt.RecordSelectionFormula = rpt.RecordSelectionFormula & formula

        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Category version of Imprimir_area: the same checks and formula building, on
    ''' CODIGO_CATEGORIA, with crSJ_Padron_liquidacion_categoria.
    ''' </summary>
    Private Sub Imprimir_categoria()
        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim formula As String = ""

        If lvCategorias.CheckedItems.Count <> lvCategorias.Items.Count Then
            Dim lvi As ListViewItem

            formula = " AND ("

            For Each lvi In lvCategorias.CheckedItems
                formula = formula & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & lvi.SubItems(1).Text & " OR "
            Next

            ' With codes 10, 11 and 12 listed and 10 unchecked, the fragment is ' AND
            ' ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 11 OR
            ' {SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = 12)'.
            formula = Microsoft.VisualBasic.Left(formula, formula.Length - 4) & ")"
        End If

        Dim rpt As New crSJ_Padron_liquidacion_categoria
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()

        rpt.VerifyDatabase()

        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The category filter is appended to the report's own selection, as in the area print.
        rpt.RecordSelectionFormula = rpt.RecordSelectionFormula & formula

        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Situation version of the grouped print: it filters on CODIGO_SITUACION and uses
    ''' crSJ_Padron_liquidacion_situacion_revista.
    ''' </summary>
    Private Sub Imprimir_situacion_revista()
        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim formula As String = ""

        If lvSituacion.CheckedItems.Count <> lvSituacion.Items.Count Then
            Dim lvi As ListViewItem

            formula = " AND ("

            For Each lvi In lvSituacion.CheckedItems
                formula = formula & "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & lvi.SubItems(1).Text & " OR "
            Next

            ' A single checked code out of several, say 1, gives ' AND
            ' ({SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = 1)' once the trailing ' OR ' is cut.
            formula = Microsoft.VisualBasic.Left(formula, formula.Length - 4) & ")"
        End If

        Dim rpt As New crSJ_Padron_liquidacion_situacion_revista
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()

        rpt.VerifyDatabase()

        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("ANIO", GetAnioPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("MES", GetMesPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The situation filter is appended to the report's own selection formula.
        rpt.RecordSelectionFormula = rpt.RecordSelectionFormula & formula

        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Routes the Excel export by tab once the period is valid. The grouped exports do not check
    ''' for an empty selection, so with nothing checked they save the new workbook with its blank
    ''' default sheets.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        If Not PeriodoOk(txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo.Focus()
            Exit Sub
        End If

        Select Case tc.SelectedIndex
            Case 0
                Exportar_excel_no_agrupado()
            Case 1
                Exportar_excel_area()
            Case 2
                Exportar_excel_categoria()
            Case 3
                Exportar_excel_situacion_revista()
        End Select
    End Sub

    ''' <summary>
    ''' Checks every item in the list behind the current tab; on tab 0 there is no list and nothing
    ''' changes. With everything checked, the print methods drop their extra filter.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 1 'area
                Dim lvi As ListViewItem

                For Each lvi In lvAreas.Items
                    lvi.Checked = True
                Next
            Case 2 'CATEGORIA
                Dim lvi As ListViewItem

                For Each lvi In lvCategorias.Items
                    lvi.Checked = True
                Next
            Case 3 'SITUACION REVISTA
                Dim lvi As ListViewItem

                For Each lvi In lvSituacion.Items
                    lvi.Checked = True
                Next
        End Select
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unchecks every item in the current tab's list; on tab 0 nothing changes. After this,
    ''' printing or the screen view asks the user to select something first.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 1 'area
                Dim lvi As ListViewItem

                For Each lvi In lvAreas.Items
                    lvi.Checked = False
                Next
            Case 2 'CATEGORIA
                Dim lvi As ListViewItem

                For Each lvi In lvCategorias.Items
                    lvi.Checked = False
                Next
            Case 3 'SITUACION REVISTA
                Dim lvi As ListViewItem

                For Each lvi In lvSituacion.Items
                    lvi.Checked = False
                Next
        End Select
    End Sub
End Class
