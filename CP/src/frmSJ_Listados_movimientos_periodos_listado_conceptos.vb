' Drives a report form that lists, for one payroll concept code and a range of periods, each
' employee's totals for that concept, either ungrouped or split by area, category or situación de
' revista. Whenever the code or a period box loses focus, CargarLV refills three checkable lists
' with the areas, categories and situations whose receipts carry the concept in that range, and
' checks every item. The toolbar sends the same validated inputs to one of three outputs, chosen
' by the active tab: a modal screen form, a Crystal Reports viewer, or an Excel workbook built
' through Office interop. The grouped outputs use only the checked list items. They read the code
' from sub-item 1 and the description from sub-item 2, so CargarLV and every consumer must keep
' that column layout.
Imports GalteMex.Module1
Imports GalteMex
Imports TellaNo

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms

Public Class frmSJ_Listados_movimientos_periodos_listado_conceptos
    Dim dtPlanillas As New DataTable

    ''' <summary>
    ''' Puts the form at the top-left corner and maximizes it. The list load runs only when
    ''' SJ_ANIO_ACTIVADO is set; otherwise both period boxes keep their designer text and the lists
    ''' stay empty until a box loses focus.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionListadosPorConceptosAgrupadoPlanilla_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        If SJ_ANIO_ACTIVADO Then

            ' Both bounds start at the active period, so the first range covers a single period.
            ' If the code box is still empty here, CargarLV only clears the lists.
            Me.txtPeriodo_desde.Text = SJ_PERIODO_ACTIVO()
            Me.txtPeriodo_hasta.Text = SJ_PERIODO_ACTIVO()
            CargarLV()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the three filter lists for the current code and period range. It clears them first,
    ''' so a blank code or one with no concept row leaves them empty rather than holding rows from
    ''' an earlier code. The three queries run one after another, and the lists are filled only
    ''' after all three have returned, so an exception from any query leaves all three lists empty.
    ''' Integer.Parse expects the code box to hold an integer whenever it is not blank.
    ''' </summary>
    Private Sub CargarLV()

        Dim mSQL_area As String
        Dim mSQL_categoria As String
        Dim mSQL_situacion As String

        Dim dtAreas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtSituaciones As New DataTable

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        If Me.txtCodigo.Text <> "" Then
            ' EXISTE is asked with the parsed integer, while the queries below receive the raw box
            ' text as @CODIGO, so both describe the same code only because the box is trimmed and
            ' numeric-checked in txtCodigo_LostFocus or set from the search.
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(Me.txtCodigo.Text)) Then

                ' Returns one row per area that has at least one receipt in the range carrying the
                ' concept. The EXISTS subquery matches concept lines on all five receipt key
                ' columns, so a receipt counts once however many lines with the code it has. The
                ' inner join drops area codes with no description row, and grouping collapses
                ' repeats to one row per area. REGISTRO_CUIT is fixed by the WHERE, so listing it
                ' in GROUP BY does not split groups.
                mSQL_area = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, SJ_TABLA_AREAS.DESCRIPCION " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                    "INNER JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                    "EXISTS (" & _
                        "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO" & _
                    ") " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION " & _
                    "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA"
                Using da As New SqlClient.SqlDataAdapter(mSQL_area, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' The bounds come from GetPeriodoYYYYMM on the box text and are compared as
                    ' strings with text the query builds from ANIO and MES. For ANIO 2023 and MES
                    ' 7, LTRIM(STR(2023)) strips STR's ten-character right-justified padding to
                    ' give "2023", and RIGHT('00' + '7', 2) gives "07", so the receipt reads
                    ' "2023/07". Four-digit years and two-digit months give fixed-width text, so
                    ' string order matches period order only while the bounds use the same YYYY/MM
                    ' shape.
                    da.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                    ' The code is bound as text, so SQL Server converts it when comparing with the
                    ' concept line's CODIGO column.
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                    da.Fill(dtAreas)
                End Using

                ' Same shape as the area query, keyed on the receipt's category code and its
                ' description table. Here GROUP BY omits REGISTRO_CUIT, which yields the same rows
                ' because the WHERE pins a single CUIT.
                mSQL_categoria = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                    "INNER JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                    "EXISTS (" & _
                        "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO" & _
                    ") " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
                    "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"
                Using da As New SqlClient.SqlDataAdapter(mSQL_categoria, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                    da.Fill(dtCategorias)
                End Using

                ' Same shape again for the situación de revista code, joined to its description
                ' table and ordered by situation code.
                mSQL_situacion = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                    "INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                    "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                    "EXISTS (" & _
                        "SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " & _
                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO" & _
                    ") " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
                    "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"
                Using da As New SqlClient.SqlDataAdapter(mSQL_situacion, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Me.txtCodigo.Text)
                    da.Fill(dtSituaciones)
                End Using

                ' Each row gets empty text in column 0, the code in sub-item 1 and the description
                ' in sub-item 2. The Excel exports, the print routines and the cloned items sent
                ' to the screen forms all read those indexes, so adding or reordering columns here
                ' must be matched in every one of them.
                For Each dr As DataRow In dtAreas.Rows

                    Dim item As ListViewItem
                    item = lvAreas.Items.Add("")

                    item.SubItems.Add(dr.Item("codigo").ToString)
                    item.SubItems.Add(dr.Item("descripcion").ToString)

                    ' Every loaded item starts checked, so by default a grouped output covers all
                    ' groups that have data for the concept; any earlier unchecking is lost
                    ' because the lists are rebuilt.
                    item.Checked = True

                Next

                For Each dr As DataRow In dtCategorias.Rows

                    Dim item As ListViewItem
                    item = lvCategorias.Items.Add("")

                    item.SubItems.Add(dr.Item("codigo").ToString)
                    item.SubItems.Add(dr.Item("descripcion").ToString)

                    item.Checked = True

                Next

                For Each dr As DataRow In dtSituaciones.Rows

                    Dim item As ListViewItem
                    item = lvSituacion.Items.Add("")

                    item.SubItems.Add(dr.Item("codigo").ToString)
                    item.SubItems.Add(dr.Item("descripcion").ToString)

                    item.Checked = True

                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets a typed period replace the old one instead of being
    ''' inserted into it.
    ''' </summary>
    Private Sub txtDesde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_desde.GotFocus
        Me.txtPeriodo_desde.SelectAll()
    End Sub

    ''' <summary>
    ''' Every keystroke goes to the shared KeyPressed helper in Entero mode, the same handling the
    ''' other period box and the code box use.
    ''' </summary>
    Private Sub txtDesde_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_desde.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Leaving the start period always discards the lists, including any checkbox choices, and
    ''' reloads them only when PeriodoOk accepts this box. The end box is not validated here;
    ''' CargarLV uses its current text as it stands.
    ''' </summary>
    Private Sub txtDesde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_desde.LostFocus

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        If PeriodoOk(txtPeriodo_desde.Text) Then
            CargarLV()
        End If

    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_hasta.GotFocus
        Me.txtPeriodo_hasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_hasta.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Mirror of the start-period handler. Because both handlers clear unconditionally, an invalid
    ''' end period leaves the lists empty until a valid period or code is entered again.
    ''' </summary>
    Private Sub txtHasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_hasta.LostFocus

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        If PeriodoOk(txtPeriodo_hasta.Text) Then
            CargarLV()
        End If

    End Sub

    ''' <summary>
    ''' Selecting the code on entry lets a new code overwrite the old one.
    ''' </summary>
    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        Me.txtCodigo.SelectAll()
    End Sub

    ''' <summary>
    ''' F3 opens the concept search exactly as the search button does. The KeyEventArgs is passed
    ''' where the click handler expects plain EventArgs, which that handler does not read.
    ''' </summary>
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                Call cmdBuscarConcepto_Click(sender, e)
        End Select
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Normalizes the code, resets the lists and the description, and reloads both only for a
    ''' numeric code. For a blank or non-numeric code the description stays empty and the lists stay
    ''' cleared; the output buttons reject that state with their own code checks.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus

        ' Trimming before IsNumeric keeps stray spaces from blocking the lookup, and it makes the
        ' stored text match what the queries later bind as @CODIGO.
        txtCodigo.Text = LTrim(RTrim(txtCodigo.Text))

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        txtDescripcion.Text = ""

        If IsNumeric(txtCodigo.Text) Then

            ' The description is looked up before CargarLV, so it shows even when no receipt
            ' carries the concept. CargarLV checks existence itself and leaves the lists empty for
            ' an unknown code.
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text))
            CargarLV()

        End If

    End Sub

    ''' <summary>
    ''' Opens the shared concept search and, when a code comes back, fills the code and description
    ''' and reloads the lists directly. Setting the text from code does not pass through
    ''' txtCodigo_LostFocus, so the reload has to happen here.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click

        Dim mCodigo As Integer = mSJBuscar_archivos_concepto.SJ_Buscar_concepto()

        ' A returned 0 is taken as no selection and leaves the current code, description and lists
        ' untouched.
        If mCodigo <> 0 Then
            Me.txtCodigo.Text = mCodigo.ToString
            Me.txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(mCodigo)
            CargarLV()
        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes a one-sheet workbook listing each employee's totals for the concept over the whole
    ''' period range, with no group filter and in name order. The steps are: suggest a file name,
    ''' ask for a path, start Excel, write the header rows, query and copy the table, format it,
    ''' save, quit Excel, and then open the saved file. Cancelling the dialog skips all of it,
    ''' including starting Excel.
    ''' </summary>
    Private Sub Exportar_no_agrupado()

        Dim mOK As Boolean = True

        Dim mNombre_archivo As String = ""
        ' The suggested name embeds the start and end years padded to four digits and the months
        ' from GetMesPeriodo. DefaultExt adds the extension when the user types a name without
        ' one.
        mNombre_archivo = "LISTADO POR CONCEPTO ALFABETICO PERIODO DESDE " & Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_desde.Text), "") & " - HASTA " & Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"


        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = mNombre_archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Any result other than Cancel proceeds. The dialog's FileName, possibly changed by the
        ' user, replaces the suggested name for both SaveAs and the final Process.Start.
        If SaveDlg.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            mNombre_archivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            ' Each export starts its own Excel instance through interop and ends it with Quit near
            ' the end of the method.
            Dim mExcel_aplicacion As New Microsoft.Office.Interop.Excel.Application
            Dim mExcel_libro As Microsoft.Office.Interop.Excel.Workbook
            Dim mHoja1 As Microsoft.Office.Interop.Excel.Worksheet

            mExcel_libro = mExcel_aplicacion.Workbooks.Add
            ' Excel's Worksheets collection is 1-based, so index 1 is the first sheet of the new
            ' workbook.
            mHoja1 = mExcel_libro.Worksheets(1)
            mHoja1.Name = "Hoja1"

            ' Rows 1 to 3 hold the company name, address and CUIT looked up for the current
            ' REGISTRO_CUIT, the same header the grouped exports write and the Crystal reports
            ' receive as parameters. Row 4 is left blank.
            mHoja1.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            mHoja1.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            mHoja1.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            ' Rows 5 to 7 are one-cell titles, each underlined through a one-cell Range. Row 7
            ' names the ordering, which matches the ORDER BY on employee name below.
            mHoja1.Cells(5, 1) = "LISTADO POR CONCEPTO"
            mHoja1.Range(mHoja1.Cells(5, 1), mHoja1.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' The description comes from the text box rather than a new lookup, so the sheet shows
            ' what the form displays at export time.
            mHoja1.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
            mHoja1.Range(mHoja1.Cells(6, 1), mHoja1.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            mHoja1.Cells(7, 1) = "ALFABETICO"
            mHoja1.Range(mHoja1.Cells(7, 1), mHoja1.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' The connection is handed to the adapter unopened. Fill opens it for the query and
            ' closes it again, and the Using blocks dispose both.
            Dim mTabla As New DataTable
            Using mSQLconn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                Dim mSQL As String
                ' Sums, per employee, the IMPORTE, CANTIDAD and MONTO of every concept line with
                ' the chosen code whose receipt falls in the range. The join back to
                ' SJ_LIQUIDACIONES_RECIBOS on the five key columns gives each line its period for
                ' the filter. The inner join to SJ_TABLA_LEGAJOS drops lines without an employee
                ' row. For example, lines of 100 in 2023/01 and 150 in 2023/02 for one employee
                ' yield SUMA_IMPORTE 250 for the range 2023/01 to 2023/02.
                mSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
                        "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                        "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL " & _
                    "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"

                Using da As New SqlClient.SqlDataAdapter(mSQL, mSQLconn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' Unlike CargarLV, these bounds come from Format on a first-of-month
                    ' DateSerial with "yyyy/MM", giving text such as "2023/07" in the exact shape
                    ' the SQL builds. DateSerial rolls an out-of-range month into the next year,
                    ' so the PeriodoOk checks in the toolbar handler must run first.
                    da.SelectCommand.Parameters.AddWithValue("@DESDE", Format(DateSerial(GetAnioPeriodo(txtPeriodo_desde.Text), GetMesPeriodo(txtPeriodo_desde.Text), 1), "yyyy/MM"))
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", Format(DateSerial(GetAnioPeriodo(txtPeriodo_hasta.Text), GetMesPeriodo(txtPeriodo_hasta.Text), 1), "yyyy/MM"))
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    da.Fill(mTabla)
                End Using
            End Using

            Dim mFila As Integer
            ' Row 9 holds the column headers and data starts at row 10. Every range below is
            ' computed from mFila and the row count, so moving the table only needs this value
            ' changed.
            mFila = 9
            Dim mColumna As Integer

            'dibujamos los nombres de las columnas
            For mColumna = 0 To mTabla.Columns.Count - 1
                ' Headers are the DataTable column names as the query aliases them (LEGAJO,
                ' NOMBRE, CUIL, SUMA_IMPORTE, SUMA_CANTIDAD, SUMA_MONTO), so renaming an alias
                ' changes the sheet heading. Excel cells are 1-based, hence the + 1.
                mHoja1.Cells(mFila, mColumna + 1) = mTabla.Columns(mColumna).ColumnName
            Next

            Dim mRango_Titulos As Microsoft.Office.Interop.Excel.Range
            ' The header range spans exactly the table's column count and gets top and bottom
            ' borders so it reads as a boxed heading.
            mRango_Titulos = mHoja1.Range(mHoja1.Cells(mFila, 1), mHoja1.Cells(mFila, mTabla.Columns.Count))

            mRango_Titulos.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

            Dim mBorderTop As Microsoft.Office.Interop.Excel.Border = mRango_Titulos.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
            mBorderTop.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            mBorderTop.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            Dim mBorderBottom As Microsoft.Office.Interop.Excel.Border = mRango_Titulos.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            mBorderBottom.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            mBorderBottom.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            'dibujamos las filas
            For j = 0 To mTabla.Rows.Count - 1
                For i = 0 To mTabla.Columns.Count - 1
                    ' Values are copied one cell at a time through interop, with table row j going
                    ' to sheet row mFila + 1 + j. With three rows they land on rows 10, 11 and 12.
                    mHoja1.Cells(mFila + 1 + j, i + 1) = mTabla.Rows(j)(mTabla.Columns(i).ColumnName)
                Next
            Next

            For i = 0 To mTabla.Columns.Count - 1
                If mTabla.Columns(i).DataType Is GetType(System.Decimal) Then
                    ' Only columns whose DataTable type is Decimal get the thousands-separated
                    ' two-decimal format, so which SUM columns are formatted depends on the
                    ' database types of IMPORTE, CANTIDAD and MONTO. The range runs from mFila + 1
                    ' to mFila + Rows.Count, which is rows 10 to 12 for three rows.
                    mHoja1.Range(mHoja1.Cells(mFila + 1, i + 1), mHoja1.Cells(mFila + mTabla.Rows.Count, i + 1)).NumberFormat = "###,###,##0.00"
                End If
            Next

            'pintamos los campos numericos de cada fila
            For i = 0 To mTabla.Columns.Count - 1
                If mTabla.Columns(i).DataType Is GetType(System.Decimal) Then
                    ' The alignment range starts at the header row mFila, so numeric headings line
                    ' up right with their figures.
                    mHoja1.Range(mHoja1.Cells(mFila, i + 1), mHoja1.Cells(mFila + mTabla.Rows.Count, i + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            Dim mRango_Pie As Microsoft.Office.Interop.Excel.Range
            ' The footer is the last data row, mFila + Rows.Count, and gets a bottom border that
            ' closes the table. With no rows this is header row 9 itself.
            mRango_Pie = mHoja1.Range(mHoja1.Cells(mFila + mTabla.Rows.Count, 1), mHoja1.Cells(mFila + mTabla.Rows.Count, mTabla.Columns.Count))

            Dim bBorderBot As Microsoft.Office.Interop.Excel.Border = mRango_Pie.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            bBorderBot.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            bBorderBot.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            ' AutoFit covers every sheet column from the header row down, so the long title rows
            ' above row 9 do not widen column A.
            mHoja1.Range(mHoja1.Cells(mFila, 1), mHoja1.Cells(mFila + mTabla.Rows.Count, mHoja1.Columns.Count)).Columns.AutoFit()

            Me.Cursor = Cursors.Default

            Try
                ' A failed save, such as a target file held open elsewhere, is shown to the user
                ' and clears mOK instead of propagating, so Excel is still closed and quit below
                ' either way.
                mExcel_libro.SaveAs(mNombre_archivo)
                mOK = True
            Catch ex As Exception
                mOK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            mExcel_libro.Close()
            mExcel_aplicacion.Quit()
            mExcel_aplicacion = Nothing

            ' The completion message appears whether or not the save worked; only the opening of
            ' the file depends on mOK.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If mOK Then
                ' Opening the file by its path uses the shell association for the extension, and
                ' it happens only after a successful SaveAs.
                Process.Start(mNombre_archivo)
            End If

        End If

    End Sub

    Private Sub Exportar_por_area()

        Dim mOK As Boolean = True

        Dim mNombre_archivo As String = ""
        mNombre_archivo = "LISTADO POR CONCEPTO AGRUPADO POR AREA PERIODO DESDE " & Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_desde.Text), "") & " - HASTA " & Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"


        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = mNombre_archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            mNombre_archivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim mExcel_aplicacion As New Microsoft.Office.Interop.Excel.Application
            Dim mExcel_libro As Microsoft.Office.Interop.Excel.Workbook

            Dim mHoja As Microsoft.Office.Interop.Excel.Worksheet

            mExcel_libro = mExcel_aplicacion.Workbooks.Add
            ' An exception while building any sheet, whether from a query or from Excel, resets
            ' the cursor, closes the workbook without saving, quits Excel and rethrows, so no
            ' partial file is written by this method.
            Try
            For mIndice As Integer = 0 To Me.lvAreas.CheckedItems.Count - 1
                Dim mItem As ListViewItem = Me.lvAreas.CheckedItems(mIndice)

                ' How many sheets a new workbook starts with is an Excel setting, so existing
                ' sheets are reused by position and new ones added after the previous sheet. With
                ' one default sheet and three checked areas: index 0 uses sheet 1; index 1 finds
                ' Count = 1 and adds after Worksheets(1); index 2 adds after Worksheets(2). This
                ' keeps sheets in CheckedItems order.
                If mExcel_libro.Worksheets.Count >= mIndice + 1 Then
                    mHoja = mExcel_libro.Worksheets(mIndice + 1)
                Else
                    mHoja = mExcel_libro.Worksheets.Add(, mExcel_libro.Worksheets(mIndice))
                End If

                ' The sheet takes the description from sub-item 2 as its name. Excel requires
                ' sheet names to be unique, at most 31 characters, and free of characters such as
                ' / \ ? * [ ]. A rejected name raises an exception, which the Catch below handles.
                mHoja.Name = mItem.SubItems(2).Text

                mHoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                mHoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                mHoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                mHoja.Cells(5, 1) = "LISTADO POR CONCEPTO"
                mHoja.Range(mHoja.Cells(5, 1), mHoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                mHoja.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
                mHoja.Range(mHoja.Cells(6, 1), mHoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                mHoja.Cells(7, 1) = "AGRUPADO POR AREA"
                mHoja.Range(mHoja.Cells(7, 1), mHoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Row 8 shows the group code and description from sub-items 1 and 2; the same code
                ' is bound as @GRUPO below.
                mHoja.Cells(8, 1) = "AREA: " & mItem.SubItems(1).Text & " - " & mItem.SubItems(2).Text

                Dim mTabla As New DataTable
                Using mSQLconn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

                    Dim mSQL As String
                    ' Same per-employee sums as the ungrouped export, further limited by the
                    ' receipt's CODIGO_AREA. An employee therefore appears on an area's sheet with
                    ' totals from that area's receipts only.
                    mSQL = "SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_TABLA_LEGAJOS ON " & _
                        "SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                        "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                        "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA = @GRUPO AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL " & _
                    "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"

                    Using da As New SqlClient.SqlDataAdapter(mSQL, mSQLconn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@DESDE", Format(DateSerial(GetAnioPeriodo(txtPeriodo_desde.Text), GetMesPeriodo(txtPeriodo_desde.Text), 1), "yyyy/MM"))
                        da.SelectCommand.Parameters.AddWithValue("@HASTA", Format(DateSerial(GetAnioPeriodo(txtPeriodo_hasta.Text), GetMesPeriodo(txtPeriodo_hasta.Text), 1), "yyyy/MM"))
                        ' The area code is bound as the list text, not parsed, leaving SQL Server
                        ' to convert it against CODIGO_AREA.
                        da.SelectCommand.Parameters.AddWithValue("@GRUPO", mItem.SubItems(1).Text)
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                        da.Fill(mTabla)
                    End Using
                End Using

                Dim mFila As Integer
                ' From here the table block repeats the ungrouped export: headers on row 9 just
                ' below the group line, data from row 10, and the same formatting rules.
                mFila = 9
                Dim mColumna As Integer

                'dibujamos los nombres de las columnas
                For mColumna = 0 To mTabla.Columns.Count - 1
                    mHoja.Cells(mFila, mColumna + 1) = mTabla.Columns(mColumna).ColumnName
                Next

                Dim mRango_Titulos As Microsoft.Office.Interop.Excel.Range
                mRango_Titulos = mHoja.Range(mHoja.Cells(mFila, 1), mHoja.Cells(mFila, mTabla.Columns.Count))

                mRango_Titulos.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                Dim mBorderTop As Microsoft.Office.Interop.Excel.Border = mRango_Titulos.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                mBorderTop.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                mBorderTop.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                Dim mBorderBottom As Microsoft.Office.Interop.Excel.Border = mRango_Titulos.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                mBorderBottom.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                mBorderBottom.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                'dibujamos las filas
                For j = 0 To mTabla.Rows.Count - 1
                    For i = 0 To mTabla.Columns.Count - 1
                        mHoja.Cells(mFila + 1 + j, i + 1) = mTabla.Rows(j)(mTabla.Columns(i).ColumnName)
                    Next
                Next

                For i = 0 To mTabla.Columns.Count - 1
                    If mTabla.Columns(i).DataType Is GetType(System.Decimal) Then
                        mHoja.Range(mHoja.Cells(mFila + 1, i + 1), mHoja.Cells(mFila + mTabla.Rows.Count, i + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next

                'pintamos los campos numericos de cada fila
                For i = 0 To mTabla.Columns.Count - 1
                    If mTabla.Columns(i).DataType Is GetType(System.Decimal) Then
                        mHoja.Range(mHoja.Cells(mFila, i + 1), mHoja.Cells(mFila + mTabla.Rows.Count, i + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                Dim mRango_Pie As Microsoft.Office.Interop.Excel.Range
                mRango_Pie = mHoja.Range(mHoja.Cells(mFila + mTabla.Rows.Count, 1), mHoja.Cells(mFila + mTabla.Rows.Count, mTabla.Columns.Count))

                Dim bBorderBot As Microsoft.Office.Interop.Excel.Border = mRango_Pie.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                bBorderBot.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bBorderBot.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                mHoja.Range(mHoja.Cells(mFila, 1), mHoja.Cells(mFila + mTabla.Rows.Count, mHoja.Columns.Count)).Columns.AutoFit()

            Next
            Catch
                ' Close(False) discards the partly built workbook. The plain Close after saving
                ' below does not pass a SaveChanges argument.
                Me.Cursor = Cursors.Default
                mExcel_libro.Close(False)
                mExcel_aplicacion.Quit()
                Throw
            End Try

            Me.Cursor = Cursors.Default

            Try
                ' Save, shutdown and final messages follow the ungrouped export: a failed save is
                ' reported and keeps the file from being opened.
                mExcel_libro.SaveAs(mNombre_archivo)
                mOK = True
            Catch ex As Exception
                mOK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            mExcel_libro.Close()
            mExcel_aplicacion.Quit()
            mExcel_aplicacion = Nothing

            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If mOK Then
                Process.Start(mNombre_archivo)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Category counterpart of Exportar_por_area. It writes one sheet per checked category,
    ''' filtered on CODIGO_CATEGORIA, and uses the same sheet reuse, cleanup on error and save
    ''' sequence.
    ''' </summary>
    Private Sub Exportar_por_categoria()

        Dim mOK As Boolean = True

        Dim mNombre_archivo As String = ""
        mNombre_archivo = "LISTADO POR CONCEPTO AGRUPADO POR CATEGORIA PERIODO DESDE " & Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_desde.Text), "") & " - HASTA " & Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"


        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = mNombre_archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            mNombre_archivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim mExcel_aplicacion As New Microsoft.Office.Interop.Excel.Application
            Dim mExcel_libro As Microsoft.Office.Interop.Excel.Workbook

            Dim mHoja As Microsoft.Office.Interop.Excel.Worksheet

            mExcel_libro = mExcel_aplicacion.Workbooks.Add
            Try
            For mIndice As Integer = 0 To Me.lvCategorias.CheckedItems.Count - 1
                Dim mItem As ListViewItem = Me.lvCategorias.CheckedItems(mIndice)

                If mExcel_libro.Worksheets.Count >= mIndice + 1 Then
                    mHoja = mExcel_libro.Worksheets(mIndice + 1)
                Else
                    ' Each new sheet goes after the one at position mIndice, which is the sheet
                    ' filled on the previous pass, so sheet order follows CheckedItems order.
                    mHoja = mExcel_libro.Worksheets.Add(, mExcel_libro.Worksheets(mIndice))
                End If

                ' Category descriptions become sheet names, under the same Excel naming rules as
                ' the area export.
                mHoja.Name = mItem.SubItems(2).Text

                mHoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                mHoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                mHoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)


                mHoja.Cells(5, 1) = "LISTADO POR CONCEPTO"
                mHoja.Range(mHoja.Cells(5, 1), mHoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                mHoja.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
                mHoja.Range(mHoja.Cells(6, 1), mHoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                mHoja.Cells(7, 1) = "AGRUPADO POR CATEGORIA"
                mHoja.Range(mHoja.Cells(7, 1), mHoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                mHoja.Cells(8, 1) = "CATEGORIA: " & mItem.SubItems(1).Text & " - " & mItem.SubItems(2).Text

                Dim mTabla As New DataTable
                ' The adapter is built straight from the query text and the connection string, so
                ' it creates, opens and closes its own connection during Fill. Despite its name,
                ' mSQLconn holds the adapter.
                Using mSQLconn As New SqlClient.SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_TABLA_LEGAJOS ON " & _
                        "SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                        "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                        "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA = @GRUPO AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL " & _
                    "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE", CADENA_CONEXION_SQLSERVER)
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@DESDE", Format(DateSerial(GetAnioPeriodo(txtPeriodo_desde.Text), GetMesPeriodo(txtPeriodo_desde.Text), 1), "yyyy/MM"))
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@HASTA", Format(DateSerial(GetAnioPeriodo(txtPeriodo_hasta.Text), GetMesPeriodo(txtPeriodo_hasta.Text), 1), "yyyy/MM"))
                    ' @GRUPO carries the category code from sub-item 1 as text, matched against
                    ' CODIGO_CATEGORIA.
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@GRUPO", mItem.SubItems(1).Text)
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    mSQLconn.Fill(mTabla)
                End Using

                Dim mFila As Integer
                mFila = 9
                Dim mColumna As Integer

                'dibujamos los nombres de las columnas
                For mColumna = 0 To mTabla.Columns.Count - 1
                    mHoja.Cells(mFila, mColumna + 1) = mTabla.Columns(mColumna).ColumnName
                Next

                Dim mRango_Titulos As Microsoft.Office.Interop.Excel.Range
                mRango_Titulos = mHoja.Range(mHoja.Cells(mFila, 1), mHoja.Cells(mFila, mTabla.Columns.Count))

                mRango_Titulos.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                Dim mBorderTop As Microsoft.Office.Interop.Excel.Border = mRango_Titulos.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                mBorderTop.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                mBorderTop.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                Dim mBorderBottom As Microsoft.Office.Interop.Excel.Border = mRango_Titulos.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                mBorderBottom.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                mBorderBottom.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                'dibujamos las filas
                For j = 0 To mTabla.Rows.Count - 1
                    For i = 0 To mTabla.Columns.Count - 1
                        mHoja.Cells(mFila + 1 + j, i + 1) = mTabla.Rows(j)(mTabla.Columns(i).ColumnName)
                    Next
                Next

                For i = 0 To mTabla.Columns.Count - 1
                    If mTabla.Columns(i).DataType Is GetType(System.Decimal) Then
                        mHoja.Range(mHoja.Cells(mFila + 1, i + 1), mHoja.Cells(mFila + mTabla.Rows.Count, i + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next

                'pintamos los campos numericos de cada fila
                For i = 0 To mTabla.Columns.Count - 1
                    If mTabla.Columns(i).DataType Is GetType(System.Decimal) Then
                        mHoja.Range(mHoja.Cells(mFila, i + 1), mHoja.Cells(mFila + mTabla.Rows.Count, i + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                Dim mRango_Pie As Microsoft.Office.Interop.Excel.Range
                mRango_Pie = mHoja.Range(mHoja.Cells(mFila + mTabla.Rows.Count, 1), mHoja.Cells(mFila + mTabla.Rows.Count, mTabla.Columns.Count))

                Dim bBorderBot As Microsoft.Office.Interop.Excel.Border = mRango_Pie.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                bBorderBot.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bBorderBot.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                mHoja.Range(mHoja.Cells(mFila, 1), mHoja.Cells(mFila + mTabla.Rows.Count, mHoja.Columns.Count)).Columns.AutoFit()

            Next
            Catch
                Me.Cursor = Cursors.Default
                mExcel_libro.Close(False)
                mExcel_aplicacion.Quit()
                Throw
            End Try

            Me.Cursor = Cursors.Default

            Try
                mExcel_libro.SaveAs(mNombre_archivo)
                mOK = True
            Catch ex As Exception
                mOK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            mExcel_libro.Close()
            mExcel_aplicacion.Quit()
            mExcel_aplicacion = Nothing

            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If mOK Then
                Process.Start(mNombre_archivo)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Situación de revista counterpart of Exportar_por_area. It filters receipts on
    ''' CODIGO_SITUACION and otherwise matches the category export, including the adapter that opens
    ''' its own connection.
    ''' </summary>
    Private Sub Exportar_por_situacion()

        Dim mOK As Boolean = True

        Dim mNombre_archivo As String = ""
        mNombre_archivo = "LISTADO POR CONCEPTO AGRUPADO POR SITUACION DE REVISTA PERIODO DESDE " & Format(GetAnioPeriodo(txtPeriodo_desde.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_desde.Text), "") & " - HASTA " & Format(GetAnioPeriodo(txtPeriodo_hasta.Text), "0000") & "-" & Format(GetMesPeriodo(txtPeriodo_hasta.Text), "")
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"


        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = mNombre_archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            mNombre_archivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim mExcel_aplicacion As New Microsoft.Office.Interop.Excel.Application
            Dim mExcel_libro As Microsoft.Office.Interop.Excel.Workbook

            Dim mHoja As Microsoft.Office.Interop.Excel.Worksheet

            mExcel_libro = mExcel_aplicacion.Workbooks.Add
            Try
            For mIndice As Integer = 0 To Me.lvSituacion.CheckedItems.Count - 1
                Dim mItem As ListViewItem = Me.lvSituacion.CheckedItems(mIndice)

                If mExcel_libro.Worksheets.Count >= mIndice + 1 Then
                    mHoja = mExcel_libro.Worksheets(mIndice + 1)
                Else
                    mHoja = mExcel_libro.Worksheets.Add(, mExcel_libro.Worksheets(mIndice))
                End If

                ' Situation descriptions become sheet names, so the Excel naming rules noted for
                ' areas apply here too.
                mHoja.Name = mItem.SubItems(2).Text

                mHoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                mHoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                mHoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)


                mHoja.Cells(5, 1) = "LISTADO POR CONCEPTO"
                mHoja.Range(mHoja.Cells(5, 1), mHoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                mHoja.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
                mHoja.Range(mHoja.Cells(6, 1), mHoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                mHoja.Cells(7, 1) = "AGRUPADO POR SITUACION DE REVISTA"
                mHoja.Range(mHoja.Cells(7, 1), mHoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                mHoja.Cells(8, 1) = "SITUACION DE REVISTA: " & mItem.SubItems(1).Text & " - " & mItem.SubItems(2).Text

                Dim mTabla As New DataTable
                ' The only difference from the category query is the CODIGO_SITUACION filter bound
                ' to @GRUPO.
                Using mSQLconn As New SqlClient.SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL, " & _
                    "SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE) AS SUMA_IMPORTE, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD) AS SUMA_CANTIDAD, SUM(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO) AS SUMA_MONTO " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_TABLA_LEGAJOS ON " & _
                        "SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                        "SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON " & _
                        "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                        "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION = @GRUPO AND " & _
                        "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO" & _
                    " GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_LEGAJOS.CUIL " & _
                    "ORDER BY SJ_TABLA_LEGAJOS.NOMBRE", CADENA_CONEXION_SQLSERVER)
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@DESDE", Format(DateSerial(GetAnioPeriodo(txtPeriodo_desde.Text), GetMesPeriodo(txtPeriodo_desde.Text), 1), "yyyy/MM"))
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@HASTA", Format(DateSerial(GetAnioPeriodo(txtPeriodo_hasta.Text), GetMesPeriodo(txtPeriodo_hasta.Text), 1), "yyyy/MM"))
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@GRUPO", mItem.SubItems(1).Text)
                    mSQLconn.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    mSQLconn.Fill(mTabla)
                End Using

                Dim mFila As Integer
                mFila = 9
                Dim mColumna As Integer

                'dibujamos los nombres de las columnas
                For mColumna = 0 To mTabla.Columns.Count - 1
                    mHoja.Cells(mFila, mColumna + 1) = mTabla.Columns(mColumna).ColumnName
                Next

                Dim mRango_Titulos As Microsoft.Office.Interop.Excel.Range
                mRango_Titulos = mHoja.Range(mHoja.Cells(mFila, 1), mHoja.Cells(mFila, mTabla.Columns.Count))

                mRango_Titulos.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                Dim mBorderTop As Microsoft.Office.Interop.Excel.Border = mRango_Titulos.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                mBorderTop.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                mBorderTop.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                Dim mBorderBottom As Microsoft.Office.Interop.Excel.Border = mRango_Titulos.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                mBorderBottom.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                mBorderBottom.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                'dibujamos las filas
                For j = 0 To mTabla.Rows.Count - 1
                    For i = 0 To mTabla.Columns.Count - 1
                        mHoja.Cells(mFila + 1 + j, i + 1) = mTabla.Rows(j)(mTabla.Columns(i).ColumnName)
                    Next
                Next

                For i = 0 To mTabla.Columns.Count - 1
                    If mTabla.Columns(i).DataType Is GetType(System.Decimal) Then
                        mHoja.Range(mHoja.Cells(mFila + 1, i + 1), mHoja.Cells(mFila + mTabla.Rows.Count, i + 1)).NumberFormat = "###,###,##0.00"
                    End If
                Next

                'pintamos los campos numericos de cada fila
                For i = 0 To mTabla.Columns.Count - 1
                    If mTabla.Columns(i).DataType Is GetType(System.Decimal) Then
                        mHoja.Range(mHoja.Cells(mFila, i + 1), mHoja.Cells(mFila + mTabla.Rows.Count, i + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    End If
                Next

                Dim mRango_Pie As Microsoft.Office.Interop.Excel.Range
                mRango_Pie = mHoja.Range(mHoja.Cells(mFila + mTabla.Rows.Count, 1), mHoja.Cells(mFila + mTabla.Rows.Count, mTabla.Columns.Count))

                Dim bBorderBot As Microsoft.Office.Interop.Excel.Border = mRango_Pie.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                bBorderBot.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                bBorderBot.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                mHoja.Range(mHoja.Cells(mFila, 1), mHoja.Cells(mFila + mTabla.Rows.Count, mHoja.Columns.Count)).Columns.AutoFit()

            Next
            Catch
                Me.Cursor = Cursors.Default
                mExcel_libro.Close(False)
                mExcel_aplicacion.Quit()
                Throw
            End Try

            Me.Cursor = Cursors.Default

            Try
                mExcel_libro.SaveAs(mNombre_archivo)
                mOK = True
            Catch ex As Exception
                mOK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            mExcel_libro.Close()
            mExcel_aplicacion.Quit()
            mExcel_aplicacion = Nothing

            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If mOK Then
                Process.Start(mNombre_archivo)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the listing in a modal screen form chosen by the active tab, after the print
    ''' permission check and the same four input checks used by the printer and Excel buttons. Tabs
    ''' are matched by their exact caption, accents and case included. A tab whose caption matches
    ''' no case makes the handler do nothing after validation.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        ' The same permission key gates all three outputs. When IMPRIMIR returns False, this
        ' handler does nothing more.
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LISTADO POR CONCEPTO") Then

            ' Checks run in field order and stop at the first failure, moving focus to the
            ' offending box so it can be corrected.
            If PeriodoOk(txtPeriodo_desde.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo_desde.Focus()
                Exit Sub
            End If
            If PeriodoOk(txtPeriodo_hasta.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo_hasta.Focus()
                Exit Sub
            End If
            ' IsNumeric runs before EXISTE so that Integer.Parse is not reached with blank or
            ' alphabetic text.
            If IsNumeric(txtCodigo.Text) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            ' EXISTE rejects a numeric code that has no concept row before any output is built.
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If

            ' Each branch hands the validated period texts and the parsed code to a screen form's
            ' default instance.
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "No agrupado"
                    ' The ungrouped form receives only the range and the code, no list.
                    With frmSJ_Listados_movimientos_periodos_listado_conceptos_pantalla_no_agrupado
                        .desde = txtPeriodo_desde.Text
                        .hasta = txtPeriodo_hasta.Text
                        .codigo = Integer.Parse(Me.txtCodigo.Text)
                        .ShowDialog()
                        ' Dispose after the modal ShowDialog discards the default instance. The
                        ' next use of the same form name therefore gets a fresh form, whose lv
                        ' does not carry items from the previous run.
                        .Dispose()
                    End With
                Case "Agrupado por área"
                    ' The selection is checked before the screen form is touched, so an empty
                    ' selection opens nothing.
                    If Me.lvAreas.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmSJ_Listados_movimientos_periodos_listado_conceptos_pantalla_area
                        .desde = txtPeriodo_desde.Text
                        .hasta = txtPeriodo_hasta.Text
                        .codigo = Integer.Parse(Me.txtCodigo.Text)

                        For Each item As ListViewItem In Me.lvAreas.CheckedItems
                            ' Clone is required because a ListViewItem can belong to only one
                            ' ListView, and adding the original would throw. The clones keep the
                            ' code and description in sub-items 1 and 2 for the screen form.
                            .lv.Items.Add(item.Clone())
                        Next

                        .ShowDialog()
                        .Dispose()
                    End With
                Case "Agrupado por categoría"
                    If Me.lvCategorias.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmSJ_Listados_movimientos_periodos_listado_conceptos_pantalla_categoria
                        .desde = txtPeriodo_desde.Text
                        .hasta = txtPeriodo_hasta.Text

                        .codigo = Integer.Parse(Me.txtCodigo.Text)

                        For Each item As ListViewItem In Me.lvCategorias.CheckedItems
                            .lv.Items.Add(item.Clone())
                        Next

                        .ShowDialog()
                        .Dispose()
                    End With
                Case "Agrupado por situación de revista"
                    If Me.lvSituacion.CheckedItems.Count = 0 Then
                        MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                    With frmSJ_Listados_movimientos_periodos_listado_conceptos_pantalla_situacion
                        .desde = txtPeriodo_desde.Text
                        .hasta = txtPeriodo_hasta.Text
                        .codigo = Integer.Parse(Me.txtCodigo.Text)

                        For Each item As ListViewItem In Me.lvSituacion.CheckedItems
                            .lv.Items.Add(item.Clone())
                        Next

                        .ShowDialog()
                        .Dispose()
                    End With
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Checks every item in the list behind the active tab. The No agrupado tab has no list, so its
    ''' case is empty. Tabs are matched by exact caption, as in the screen button.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click

        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "No agrupado"
            Case "Agrupado por área"
                For Each item As ListViewItem In Me.lvAreas.Items
                    item.Checked = True
                Next
            Case "Agrupado por categoría"
                For Each item As ListViewItem In Me.lvCategorias.Items
                    item.Checked = True
                Next
            Case "Agrupado por situación de revista"
                For Each item As ListViewItem In Me.lvSituacion.Items
                    item.Checked = True
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Prints through the Crystal viewer after the same permission and input checks as the screen
    ''' button; each grouped routine checks its own selection.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LISTADO POR CONCEPTO") Then

            If PeriodoOk(txtPeriodo_desde.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo_desde.Focus()
                Exit Sub
            End If
            If PeriodoOk(txtPeriodo_hasta.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo_hasta.Focus()
                Exit Sub
            End If
            If IsNumeric(txtCodigo.Text) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If

            ' The caption is upper-cased before matching, so the cases spell the accented
            ' uppercase forms. For example, "Agrupado por área" becomes "AGRUPADO POR ÁREA", which
            ' the second case matches.
            Select Case tc.TabPages(tc.SelectedIndex).Text.ToUpper
                Case "NO AGRUPADO"
                    Call Imprimir_no_agrupado()
                Case "AGRUPADO POR ÁREA"
                    Call Imprimir_por_area()
                Case "AGRUPADO POR CATEGORÍA"
                    Call Imprimir_por_categoria()
                Case "AGRUPADO POR SITUACIÓN DE REVISTA"
                    Call Imprimir_por_situacion()
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Opens the ungrouped Crystal report in the shared viewer form. The period reaches the report
    ''' as separate year and month values rather than the YYYY/MM text the Excel queries use.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()

        Me.Cursor = Cursors.WaitCursor

        Dim mrpt As New crSJ_Listado_movimientos_conceptos_periodo_no_agrupado

        ' Only the report's first data source connection is pointed at the configured server,
        ' database and credentials, before anything is refreshed.
        mrpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        mrpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' Refresh and VerifyDatabase run before the parameters are set, because Refresh discards
        ' previously supplied parameter values.
        mrpt.Refresh()
        mrpt.VerifyDatabase()
        ' Each name must match a parameter defined in the report. The company header values come
        ' from the same lookups the Excel exports write on rows 1 to 3.
        mrpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        mrpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        mrpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        mrpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        mrpt.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        mrpt.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        mrpt.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        mrpt.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))
        mrpt.SetParameterValue("CODIGO", txtCodigo.Text)
        ' frmReportesViewer is a shared default instance shown modelessly. This form stays usable,
        ' and a later print replaces the report source in the same viewer.
        frmReportesViewer.crv.ReportSource = mrpt
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Like Imprimir_no_agrupado, but the report also receives the checked area codes through a
    ''' typed DataSet table. The empty-selection check lives here because the printer button does
    ''' not look at the lists.
    ''' </summary>
    Private Sub Imprimir_por_area()

        If Me.lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim mSJDataSet As New DataSetSJ_Listados_movimientos_totales_generales

        For Each item As ListViewItem In Me.lvAreas.CheckedItems
            Dim SJRow As DataSetSJ_Listados_movimientos_totales_generales.AREASRow = mSJDataSet.AREAS.NewAREASRow()
            ' Short.Parse converts the code from sub-item 1, so area codes must fit the 16-bit
            ' range of the typed CODIGO column.
            SJRow.CODIGO = Short.Parse(item.SubItems(1).Text)
            mSJDataSet.AREAS.AddAREASRow(SJRow)
        Next

        Dim mrpt As New crSJ_Listado_movimientos_conceptos_periodo_area

        mrpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        mrpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' The report's AREAS table is bound to the in-memory checked codes before Refresh; its
        ' other tables use the SQL connection set above.
        mrpt.Database.Tables("AREAS").SetDataSource(mSJDataSet.AREAS)

        mrpt.Refresh()
        mrpt.VerifyDatabase()

        mrpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        mrpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        mrpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        mrpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        mrpt.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        mrpt.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        mrpt.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        mrpt.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))
        mrpt.SetParameterValue("CODIGO", txtCodigo.Text)
        frmReportesViewer.crv.ReportSource = mrpt
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Category version of Imprimir_por_area. It passes the checked category codes through the
    ''' CATEGORIAS table of the same typed DataSet.
    ''' </summary>
    Private Sub Imprimir_por_categoria()

        If Me.lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim mSJDataSet As New DataSetSJ_Listados_movimientos_totales_generales

        For Each item As ListViewItem In Me.lvCategorias.CheckedItems
            Dim SJRow As DataSetSJ_Listados_movimientos_totales_generales.CATEGORIASRow = mSJDataSet.CATEGORIAS.NewCATEGORIASRow()
            ' Category codes follow the same Short.Parse rule as area codes.
            SJRow.CODIGO = Short.Parse(item.SubItems(1).Text)
            mSJDataSet.CATEGORIAS.AddCATEGORIASRow(SJRow)
        Next

        Dim mrpt As New crSJ_Listado_movimientos_conceptos_periodo_categoria

        mrpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        mrpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        mrpt.Database.Tables("CATEGORIAS").SetDataSource(mSJDataSet.CATEGORIAS)

        mrpt.Refresh()
        mrpt.VerifyDatabase()

        mrpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        mrpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        mrpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        mrpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        mrpt.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        mrpt.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        mrpt.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        mrpt.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))
        mrpt.SetParameterValue("CODIGO", txtCodigo.Text)
        frmReportesViewer.crv.ReportSource = mrpt
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Situation version of Imprimir_por_area. It feeds the checked codes into the
    ''' SITUACIONES_REVISTA table before the refresh.
    ''' </summary>
    Private Sub Imprimir_por_situacion()

        If Me.lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim mSJDataSet As New DataSetSJ_Listados_movimientos_totales_generales

        For Each item As ListViewItem In Me.lvSituacion.CheckedItems
            Dim SJRow As DataSetSJ_Listados_movimientos_totales_generales.SITUACIONES_REVISTARow = mSJDataSet.SITUACIONES_REVISTA.NewSITUACIONES_REVISTARow()
            SJRow.CODIGO = Short.Parse(item.SubItems(1).Text)
            mSJDataSet.SITUACIONES_REVISTA.AddSITUACIONES_REVISTARow(SJRow)
        Next

        Dim mrpt As New crSJ_Listado_movimientos_conceptos_periodo_situacion

        mrpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        mrpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        mrpt.Database.Tables("SITUACIONES_REVISTA").SetDataSource(mSJDataSet.SITUACIONES_REVISTA)

        mrpt.Refresh()
        mrpt.VerifyDatabase()

        mrpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        mrpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        mrpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        mrpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        mrpt.SetParameterValue("ANIO_DESDE", GetAnioPeriodo(txtPeriodo_desde.Text))
        mrpt.SetParameterValue("MES_DESDE", GetMesPeriodo(txtPeriodo_desde.Text))
        mrpt.SetParameterValue("ANIO_HASTA", GetAnioPeriodo(txtPeriodo_hasta.Text))
        mrpt.SetParameterValue("MES_HASTA", GetMesPeriodo(txtPeriodo_hasta.Text))
        mrpt.SetParameterValue("CODIGO", txtCodigo.Text)
        frmReportesViewer.crv.ReportSource = mrpt
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Exports to Excel after the same permission and input checks. Unlike the screen and printer
    ''' buttons, it matches the TabPage Name against the designer fields, so changing a tab caption
    ''' does not affect this dispatch. Nothing here checks for an empty selection; the grouped
    ''' export methods then skip their loop.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click

        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LISTADO POR CONCEPTO") Then

            If PeriodoOk(txtPeriodo_desde.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo_desde.Focus()
                Exit Sub
            End If
            If PeriodoOk(txtPeriodo_hasta.Text) = False Then
                MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtPeriodo_hasta.Focus()
                Exit Sub
            End If
            If IsNumeric(txtCodigo.Text) = False Then
                MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If
            If oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) = False Then
                MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCodigo.Focus()
                Exit Sub
            End If


            Select Case tc.TabPages(tc.SelectedIndex).Name
                Case TabPageNoAgrupado.Name
                    Call Exportar_no_agrupado()
                Case TabPageArea.Name
                    Call Exportar_por_area()
                Case TabPageCategoria.Name
                    Call Exportar_por_categoria()
                Case TabPageSituacion.Name
                    Call Exportar_por_situacion()
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Unchecks every item in the list behind the active tab, matching captions exactly as the
    ''' select-all button does. For No agrupado there is nothing to clear.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click

        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "No agrupado"
            Case "Agrupado por área"
                For Each item As ListViewItem In Me.lvAreas.Items
                    item.Checked = False
                Next
            Case "Agrupado por categoría"
                For Each item As ListViewItem In Me.lvCategorias.Items
                    item.Checked = False
                Next
            Case "Agrupado por situación de revista"
                For Each item As ListViewItem In Me.lvSituacion.Items
                    item.Checked = False
                Next
        End Select

    End Sub

    ''' <summary>
    ''' The toolbar exit button closes the form; the screen and viewer forms opened from here are
    ''' separate instances.
    ''' </summary>
    Private Sub SalirToolStripButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub
End Class
