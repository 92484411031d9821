' Lets the user pick a from and to payroll period, lists the area, category and situation codes
' found on receipts in that range so they can be ticked, and then opens either an on-screen form
' or a printed report for the chosen grouping. CargarLV is the single loader. It runs on form load
' and whenever a period box loses focus holding a valid period, and it refills the three check
' lists that every grouped output later reads. Both output buttons first check print rights and
' both periods, then branch on the caption of the selected tab, so tab captions act as keys.
' Screen forms receive clones of the checked items, while reports receive the checked codes as a
' typed data table.
Imports GalteMex
Imports GalteMex.SJ_Module1
Imports TellaNo

Imports System.Drawing.Color
Imports System.Data.SqlClient

Public Class frmSJ_Listados_movimientos_periodos_librosueldos

    ''' <summary>
    ''' Sizes the form and, when a year is active, seeds both period boxes with the active period
    ''' and loads the lists. When SJ_ANIO_ACTIVADO is 0 the form opens with empty boxes and empty
    ''' lists.
    ''' </summary>
    Private Sub frmListadosMovimientosLibroSueldos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        If SJ_ANIO_ACTIVADO = 0 Then Exit Sub

        ' Both boxes start on the same period, so the first load covers a single year and month.
        txtPeriodo_desde.Text = SJ_PERIODO_ACTIVO()
        txtPeriodo_hasta.Text = SJ_PERIODO_ACTIVO()

        CargarLV()

    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets a typed period replace the old one outright.
    ''' </summary>
    Private Sub txtDesde_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_desde.GotFocus
        txtPeriodo_desde.SelectAll()
    End Sub

    ''' <summary>
    ''' Module1.KeyPressed in Entero mode filters the keystrokes for this box; the to box uses the
    ''' same filter.
    ''' </summary>
    Private Sub txtDesde_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_desde.KeyPress
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Clears the lists first so they never keep codes from the previous range. They are reloaded
    ''' only when the from period passes PeriodoOk; otherwise they stay empty until a valid period
    ''' is entered.
    ''' </summary>
    Private Sub txtDesde_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_desde.LostFocus

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        If Module1.PeriodoOk(txtPeriodo_desde.Text) Then
            CargarLV()
        End If

    End Sub

    Private Sub txtHasta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_hasta.GotFocus
        txtPeriodo_hasta.SelectAll()
    End Sub

    Private Sub txtHasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo_hasta.KeyPress
        Module1.KeyPressed(e, Module1.KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Works like the from box handler, but both periods must pass PeriodoOk before CargarLV runs,
    ''' because the queries read both boxes.
    ''' </summary>
    Private Sub txtHasta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo_hasta.LostFocus

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        If Module1.PeriodoOk(txtPeriodo_desde.Text) AndAlso Module1.PeriodoOk(txtPeriodo_hasta.Text) Then
            CargarLV()
        End If

    End Sub

    ''' <summary>
    ''' Runs three queries on one open connection, each returning the distinct codes and
    ''' descriptions of one grouping (area, category, situation) found on receipts of the current
    ''' REGISTRO_CUIT between the two periods. It then fills the matching check list with every row
    ''' ticked. Data is read into tables first, and the lists are filled only after the connection
    ''' is closed, so a failure in any query leaves all three lists empty.
    ''' </summary>
    Private Sub CargarLV()

        Dim dtAreas As New DataTable()
        Dim dtCategorias As New DataTable()
        Dim dtSituacion As New DataTable()

        ' Clearing here as well as in the LostFocus handlers keeps the call from Load, and every
        ' reload, from appending to old rows.
        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        ' Set in the Catch so that the list filling below is skipped after a database error; the
        ' message box is the only report of it.
        Dim errorFlag As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                cn.Open()

                ' Each receipt's period is rebuilt as text. STR pads the number, LTRIM removes the
                ' padding and RIGHT('00' + ..., 2) zero-pads the month, so ANIO 2024 and MES 3
                ' give '2024/03'. Because the range test is a string comparison, the bounds only
                ' order correctly when @DESDE and @HASTA use the same year/month layout. EXISTS
                ' keeps only receipts with at least one concept row of TIPO 9 or less, and GROUP
                ' BY collapses them to one row per area code. The area table is matched on
                ' REGISTRO_CUIT as well as on code.
                Dim sqlAreas As String = "SELECT " & _
                                         "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, " & _
                                         "SJ_TABLA_AREAS.DESCRIPCION " & _
                                         "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                                         "INNER JOIN SJ_TABLA_AREAS ON " & _
                                         "SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                                         "SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                                         "WHERE " & _
                                         "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                         "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                                         "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                                         "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                 "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                                                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                                                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                                                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                                                       "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " & _
                                                       "TIPO <= 9) " & _
                                         "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, " & _
                                         "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION " & _
                                         "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA"

                ' Parameters are bound by name; both bounds come from GetPeriodoYYYYMM applied to
                ' the raw box text, the same conversion the other two queries use.
                Using da As New SqlDataAdapter(sqlAreas, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@DESDE", GalteMex.Module1.GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", GalteMex.Module1.GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                    da.Fill(dtAreas)
                End Using

                ' Same filter as the area query, but grouped by category code; the category table
                ' is joined on code alone, with no REGISTRO_CUIT condition.
                Dim sqlCategorias As String = "SELECT " & _
                                              "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, " & _
                                              "SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
                                              "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                                              "INNER JOIN SJ_TABLA_CATEGORIAS ON " & _
                                              "SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " & _
                                              "WHERE " & _
                                              "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                              "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                                              "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                                              "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                      "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                                                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                                                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                                                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                                                            "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " & _
                                                            "TIPO <= 9) " & _
                                              "GROUP BY SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
                                              "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"
                Using da As New SqlDataAdapter(sqlCategorias, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@DESDE", GalteMex.Module1.GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", GalteMex.Module1.GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                    da.Fill(dtCategorias)
                End Using

                ' Same filter again, grouped by situation code. REGISTRO_CUIT is left out of the
                ' GROUP BY, which yields the same groups because the WHERE already fixes it to one
                ' value.
                Dim sqlSituacion As String = "SELECT " & _
                                             "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, " & _
                                             "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
                                             "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                                             "INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON " & _
                                             "SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " & _
                                             "WHERE " & _
                                             "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                             "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) >= @DESDE AND " & _
                                             "LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS.MES)), 2) <= @HASTA AND " & _
                                             "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                                                     "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " & _
                                                           "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND " & _
                                                           "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND " & _
                                                           "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND " & _
                                                           "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND " & _
                                                           "TIPO <= 9) " & _
                                             "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
                                             "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"
                Using da As New SqlDataAdapter(sqlSituacion, cn)
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@DESDE", GalteMex.Module1.GetPeriodoYYYYMM(txtPeriodo_desde.Text))
                    da.SelectCommand.Parameters.AddWithValue("@HASTA", GalteMex.Module1.GetPeriodoYYYYMM(txtPeriodo_hasta.Text))
                    da.Fill(dtSituacion)
                End Using

            End Using
        Catch ex As Exception
            ' Any exception, whether from opening the connection or from any of the three fills,
            ' lands here. Tables filled before the failure are then discarded, because errorFlag
            ' stops the list filling.
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            errorFlag = True
        End Try
        ' Reached whether or not the Try failed, since the Catch does not rethrow.
        Me.Cursor = Cursors.Default

        If errorFlag Then Exit Sub

        ' Each row becomes an item with empty main text, the code in sub-item 1 and the
        ' description in sub-item 2. The print methods parse sub-item 1 as the code, so this
        ' column order must hold. Items start ticked, so by default every code found is included.
        For Each dr As DataRow In dtAreas.Rows
            Dim lvi As ListViewItem = lvAreas.Items.Add("")
            lvi.SubItems.Add(dr("codigo").ToString())
            lvi.SubItems.Add(dr("descripcion").ToString())
            lvi.Checked = True
        Next

        ' Same column layout and default tick as the area list, here for categories.
        For Each dr As DataRow In dtCategorias.Rows
            Dim lvi As ListViewItem = lvCategorias.Items.Add("")
            lvi.SubItems.Add(dr("codigo").ToString())
            lvi.SubItems.Add(dr("descripcion").ToString())
            lvi.Checked = True
        Next

        ' Same column layout and default tick again, for situation codes.
        For Each dr As DataRow In dtSituacion.Rows
            Dim lvi As ListViewItem = lvSituacion.Items.Add("")
            lvi.SubItems.Add(dr("codigo").ToString())
            lvi.SubItems.Add(dr("descripcion").ToString())
            lvi.Checked = True
        Next

    End Sub
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click

        Me.Close()

    End Sub
    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows the chosen listing on screen. The permission check and both period checks run before
    ''' anything else, and a failing period box gets the focus back so it can be corrected. The tab
    ''' caption is upper-cased before matching, so each case is written in capitals, accented
    ''' letters included.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        If Not oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LIBRO DE SUELDOS") Then Exit Sub

        If Not Module1.PeriodoOk(txtPeriodo_desde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If

        If Not Module1.PeriodoOk(txtPeriodo_hasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If

        ' Each case passes the raw period text to the target form's desde and hasta fields. The
        ' grouped forms also receive the checked items of the matching list and refuse to open
        ' when none is ticked.
        Select Case tc.TabPages(tc.SelectedIndex).Text.ToUpper

            Case "NO AGRUPADO"

                ' The screen form's default instance is used, shown modally and then disposed, so
                ' the next use of that default instance starts from a new form with an empty list.
                Dim o As frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_no_agrupado = frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_no_agrupado
                o.desde = txtPeriodo_desde.Text
                o.hasta = txtPeriodo_hasta.Text
                o.ShowDialog()
                o.Dispose()

            Case "AGRUPADO POR ÁREA"

                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim o As frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_area = frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_area
                o.desde = txtPeriodo_desde.Text
                o.hasta = txtPeriodo_hasta.Text

                For Each lvi As ListViewItem In lvAreas.CheckedItems
                    ' Items are cloned because a ListViewItem can belong to only one ListView at a
                    ' time, and adding the original to o.lv while it is still in lvAreas raises an
                    ' error. The clones carry the code and description sub-items to the screen
                    ' form.
                    o.lv.Items.Add(CType(lvi.Clone(), ListViewItem))
                Next

                o.ShowDialog()
                o.Dispose()
                o = Nothing

            Case "AGRUPADO POR CATEGORÍA"

                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim o As frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_categoria = frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_categoria
                o.desde = txtPeriodo_desde.Text
                o.hasta = txtPeriodo_hasta.Text

                For Each lvi As ListViewItem In lvCategorias.CheckedItems
                    ' Cloned for the same reason as the area items.
                    o.lv.Items.Add(CType(lvi.Clone(), ListViewItem))
                Next

                o.ShowDialog()
                o.Dispose()
                o = Nothing

            Case "AGRUPADO POR SITUACIÓN DE REVISTA"

                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                Dim o As frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_situacion = frmSJ_Listados_movimientos_periodos_librosueldos_pantalla_situacion
                o.desde = txtPeriodo_desde.Text
                o.hasta = txtPeriodo_hasta.Text

                For Each lvi As ListViewItem In lvSituacion.CheckedItems
                    ' Cloned for the same reason as the area items.
                    o.lv.Items.Add(CType(lvi.Clone(), ListViewItem))
                Next

                o.ShowDialog()
                o.Dispose()
                o = Nothing

        End Select

    End Sub
    ''' <summary>
    ''' Clears and reloads the three lists without the PeriodoOk checks that the box handlers apply
    ''' first.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        lvAreas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()

        CargarLV()

    End Sub
    ''' <summary>
    ''' Ticks every item of the list on the selected tab. Captions are matched exactly, with case
    ''' and accents as written. The not grouped tab has no list, so nothing happens there.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarTodoToolStripButton.Click

        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por área"
                For Each lvi As ListViewItem In lvAreas.Items
                    lvi.Checked = True
                Next
            Case "Agrupado por categoría"
                For Each lvi As ListViewItem In lvCategorias.Items
                    lvi.Checked = True
                Next
            Case "Agrupado por situación de revista"
                For Each lvi As ListViewItem In lvSituacion.Items
                    lvi.Checked = True
                Next
        End Select

    End Sub
    ''' <summary>
    ''' Sends the chosen listing to the report viewer after the same permission and period checks as
    ''' the screen button. Here the tab caption is matched as it stands, without upper-casing, so
    ''' each case must spell the caption exactly as the tab shows it.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If Not oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERIODOS - LIBRO DE SUELDOS") Then Exit Sub

        If Not Module1.PeriodoOk(txtPeriodo_desde.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_desde.Focus()
            Exit Sub
        End If

        If Not Module1.PeriodoOk(txtPeriodo_hasta.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtPeriodo_hasta.Focus()
            Exit Sub
        End If

        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "No agrupado"
                Imprimir_no_agrupado()
            Case "Agrupado por área"
                Imprimir_por_area()
            Case "Agrupado por categoría"
                Imprimir_por_categoria()
            Case "Agrupado por situación de revista"
                Imprimir_por_situacion()
        End Select

    End Sub

    ''' <summary>
    ''' Builds the ungrouped report. It points the report's first data source connection at the
    ''' configured server and database, then fills the parameters with the company name, address and
    ''' CUIT looked up for REGISTRO_CUIT, and with the year and month split out of each period box.
    ''' No list is involved, so this report runs even when all lists are empty.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()

        Me.Cursor = Cursors.WaitCursor

        Dim r As New crSJ_Listados_movimientos_libro_sueldos_periodo_sin_agrupar

        ' Connection and logon are both set on DataSourceConnections item 0, the only connection
        ' the code addresses. Refresh and VerifyDatabase run after that and before any parameter
        ' is assigned, and all four report methods follow this order.
        r.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        r.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        r.Refresh()
        r.VerifyDatabase()
        r.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        r.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        r.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        r.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' The report takes year and month as separate values, so GetAnioPeriodo and GetMesPeriodo
        ' split each box's text instead of passing the combined form the list queries use.
        r.SetParameterValue("ANIO_DESDE", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_desde.Text))
        r.SetParameterValue("MES_DESDE", GalteMex.Module1.GetMesPeriodo(txtPeriodo_desde.Text))
        r.SetParameterValue("ANIO_HASTA", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_hasta.Text))
        r.SetParameterValue("MES_HASTA", GalteMex.Module1.GetMesPeriodo(txtPeriodo_hasta.Text))

        ' The viewer's default instance is shown modelessly, so this form stays usable and the
        ' cursor is restored right after Show rather than when the viewer closes. The caption
        ' joins this form's title with the selected tab caption.
        frmReportesViewer.crv.ReportSource = r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Builds the area report from the checked areas. Each ticked code goes into the AREAS table of
    ''' a typed dataset, which is then handed to the report as the data of its AREAS table, so only
    ''' those areas are listed. With nothing ticked, the method stops with a message before the
    ''' cursor changes.
    ''' </summary>
    Private Sub Imprimir_por_area()

        If lvAreas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim ds As New DataSetSJ_Listados_movimientos_periodos_libro_sueldos

        For Each lvi As ListViewItem In lvAreas.CheckedItems
            Dim dr As DataSetSJ_Listados_movimientos_periodos_libro_sueldos.AREASRow = ds.AREAS.NewAREASRow
            ' Int16.Parse on sub-item 1 requires each code to be a whole number between -32768 and
            ' 32767; any other text throws here. In a list filled by CargarLV, this column holds
            ' the CODIGO value.
            dr.CODIGO = Int16.Parse(lvi.SubItems(1).Text)
            ds.AREAS.AddAREASRow(dr)
        Next

        Dim r As New crSJ_Listados_movimientos_libro_sueldos_periodo_area

        r.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        r.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' The report's AREAS table takes its rows from the dataset built above instead of from the
        ' database connection.
        r.Database.Tables("AREAS").SetDataSource(CType(ds.AREAS, DataTable))
        r.Refresh()
        r.VerifyDatabase()
        r.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        r.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        r.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        r.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        r.SetParameterValue("ANIO_DESDE", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_desde.Text))
        r.SetParameterValue("MES_DESDE", GalteMex.Module1.GetMesPeriodo(txtPeriodo_desde.Text))
        r.SetParameterValue("ANIO_HASTA", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_hasta.Text))
        r.SetParameterValue("MES_HASTA", GalteMex.Module1.GetMesPeriodo(txtPeriodo_hasta.Text))

        frmReportesViewer.crv.ReportSource = r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same steps as Imprimir_por_area, with the checked categories going into the CATEGORIAS table
    ''' handed to the report.
    ''' </summary>
    Private Sub Imprimir_por_categoria()

        If lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim ds As New DataSetSJ_Listados_movimientos_periodos_libro_sueldos

        For Each lvi As ListViewItem In lvCategorias.CheckedItems
            Dim dr As DataSetSJ_Listados_movimientos_periodos_libro_sueldos.CATEGORIASRow = ds.CATEGORIAS.NewCATEGORIASRow
            ' Category codes must also parse as Int16, or this line throws.
            dr.CODIGO = Int16.Parse(lvi.SubItems(1).Text)
            ds.CATEGORIAS.AddCATEGORIASRow(dr)
        Next

        Dim r As New crSJ_Listados_movimientos_libro_sueldos_periodo_categoria

        r.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        r.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        r.Database.Tables("CATEGORIAS").SetDataSource(CType(ds.CATEGORIAS, DataTable))
        r.Refresh()
        r.VerifyDatabase()
        r.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        r.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        r.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        r.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        r.SetParameterValue("ANIO_DESDE", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_desde.Text))
        r.SetParameterValue("MES_DESDE", GalteMex.Module1.GetMesPeriodo(txtPeriodo_desde.Text))
        r.SetParameterValue("ANIO_HASTA", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_hasta.Text))
        r.SetParameterValue("MES_HASTA", GalteMex.Module1.GetMesPeriodo(txtPeriodo_hasta.Text))

        frmReportesViewer.crv.ReportSource = r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Same steps again, with the checked situation codes going into the SITUACIONES_REVISTA table
    ''' handed to the report.
    ''' </summary>
    Private Sub Imprimir_por_situacion()

        If lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim ds As New DataSetSJ_Listados_movimientos_periodos_libro_sueldos

        For Each lvi As ListViewItem In lvSituacion.CheckedItems
            Dim dr As DataSetSJ_Listados_movimientos_periodos_libro_sueldos.SITUACIONES_REVISTARow = ds.SITUACIONES_REVISTA.NewSITUACIONES_REVISTARow
            ' Situation codes must also parse as Int16, or this line throws.
            dr.CODIGO = Int16.Parse(lvi.SubItems(1).Text)
            ds.SITUACIONES_REVISTA.AddSITUACIONES_REVISTARow(dr)
        Next

        Dim r As New crSJ_Listados_movimientos_libro_sueldos_periodo_situacion

        r.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        r.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        r.Database.Tables("SITUACIONES_REVISTA").SetDataSource(CType(ds.SITUACIONES_REVISTA, DataTable))
        r.Refresh()
        r.VerifyDatabase()
        r.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        r.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        r.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        r.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        r.SetParameterValue("ANIO_DESDE", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_desde.Text))
        r.SetParameterValue("MES_DESDE", GalteMex.Module1.GetMesPeriodo(txtPeriodo_desde.Text))
        r.SetParameterValue("ANIO_HASTA", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_hasta.Text))
        r.SetParameterValue("MES_HASTA", GalteMex.Module1.GetMesPeriodo(txtPeriodo_hasta.Text))

        frmReportesViewer.crv.ReportSource = r
        frmReportesViewer.WindowState = FormWindowState.Maximized
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Unticks every item in the list of the selected tab, matching captions exactly as the
    ''' select-all button does. Afterwards both output buttons refuse the grouped listings until
    ''' something is ticked again.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click

        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por área"
                For Each lvi As ListViewItem In lvAreas.Items
                    lvi.Checked = False
                Next
            Case "Agrupado por categoría"
                For Each lvi As ListViewItem In lvCategorias.Items
                    lvi.Checked = False
                Next
            Case "Agrupado por situación de revista"
                For Each lvi As ListViewItem In lvSituacion.Items
                    lvi.Checked = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Closes the form from the toolbar exit button, with no confirmation and nothing saved.
    ''' </summary>
    Private Sub SalirToolStripButton_Click_1(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
