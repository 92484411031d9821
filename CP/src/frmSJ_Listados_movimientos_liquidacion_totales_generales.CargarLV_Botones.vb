' Builds the selection screen for the payroll-period totals listings. Entering a period in
' txtPeriodo and leaving the box validates it, shows its description, and reloads four checklists
' from SQL Server: planillas, areas, categories and situations. The screen, Excel and printer
' buttons each re-check the period and then branch on the selected tab of tc, where indexes 0 to 3
' map to those four lists in that order. Year, month and liquidation are parsed from
' txtPeriodo.Text on every use rather than stored, so the lists only match the period if they were
' loaded after its last edit.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmSJ_Listados_movimientos_liquidacion_totales_generales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs four grouped queries for REGISTRO_CUIT and the parsed period, then adds one checked
    ''' item per row to the matching list. The item text is empty and code and description go into
    ''' subitems 1 and 2, so those column positions are what the detail forms receive through the
    ''' cloned items.
    ''' </summary>
    Private Sub CargarLV()

        ' Clears the lists first so that loading another period replaces the previous rows instead
        ' of appending to them.
        Me.lvPlanillas.Items.Clear()
        Me.lvAreas.Items.Clear()
        Me.lvCategorias.Items.Clear()
        Me.lvSituacion.Items.Clear()

        Dim dtPlanillas As New DataTable
        Dim dtAreas As New DataTable
        Dim dtCategorias As New DataTable
        Dim dtSituacion As New DataTable

        Dim error_con_tabla As Boolean = False

        Me.Cursor = Cursors.WaitCursor

        ' Returns one row per distinct area, area description and planilla number. The areas table
        ' is joined on both REGISTRO_CUIT and code. Unlike the next three queries, this one has no
        ' EXISTS filter, so planillas are listed even if their receipts have no concepts of TIPO
        ' <= 9.
        Dim consulta As String = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
            " FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
            "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
            "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA " & _
            "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION, SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA"

        ' Each adapter is given only the connection string, so Fill opens and closes its own
        ' connection. Using disposes the adapter afterwards.
        Using da_Planillas As New SqlDataAdapter(consulta, CADENA_CONEXION_SQLSERVER)
            da_Planillas.Fill(dtPlanillas)
        End Using

        ' Keeps only areas that have at least one receipt with a concept row of TIPO <= 9 for the
        ' same year, month, liquidation and legajo. Codes are aliased to CODIGO so the fill loops
        ' can read all three code lists the same way.
        consulta = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AS CODIGO, SJ_TABLA_AREAS.DESCRIPCION " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                        "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
                    "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_TABLA_AREAS.DESCRIPCION " & _
                    "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA"

        Using da_Areas As New SqlDataAdapter(consulta, CADENA_CONEXION_SQLSERVER)
            da_Areas.Fill(dtAreas)
        End Using

        ' Categories are joined on code alone, with no REGISTRO_CUIT condition, unlike areas. They
        ' use the same EXISTS filter and are ordered by category code.
        consulta = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA AS CODIGO, SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
                   "FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " & _
                   "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                        "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
                   "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_TABLA_CATEGORIAS.DESCRIPCION " & _
                   "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"

        Using da_Categorias As New SqlDataAdapter(consulta, CADENA_CONEXION_SQLSERVER)
            da_Categorias.Fill(dtCategorias)
        End Using

        ' Situacion de revista codes follow the same pattern as categories: joined on code only,
        ' filtered by the TIPO <= 9 concept check, and grouped and ordered by code.
        consulta = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION AS CODIGO, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
                   "FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION " & _
                   "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & CStr(REGISTRO_CUIT) & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                        "AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO AND TIPO <= 9) " & _
                   "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " & _
                   "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"

        Using da_Situacion As New SqlDataAdapter(consulta, CADENA_CONEXION_SQLSERVER)
            da_Situacion.Fill(dtSituacion)
        End Using

        Me.Cursor = Cursors.Default

        If Not error_con_tabla Then

            Dim REG As DataRow

            ' DataRow lookup by column name falls back to a case-insensitive match, so "codigo"
            ' and "descripcion" find the upper-case aliased columns.
            For Each REG In dtSituacion.Rows
                Dim LBI As ListViewItem = Me.lvSituacion.Items.Add("")
                LBI.SubItems.Add(REG.Item("codigo").ToString())
                LBI.SubItems.Add(REG.Item("descripcion").ToString())
                ' Every loaded row starts checked, so by default output covers everything in the
                ' period.
                LBI.Checked = True
            Next

            For Each REG In dtPlanillas.Rows
                Dim LBI As ListViewItem = Me.lvPlanillas.Items.Add("")
                LBI.SubItems.Add(REG.Item("CODIGO_AREA").ToString())
                LBI.SubItems.Add(REG.Item("DESCRIPCION_AREA").ToString())
                ' Pads the planilla number to six digits, for example 42 becomes "000042", and
                ' stores it in subitem 3 after the area code and description.
                LBI.SubItems.Add(Format(REG.Item("NUMERO_PLANILLA"), "000000"))
                LBI.Checked = True
            Next

            For Each REG In dtAreas.Rows
                Dim LBI As ListViewItem = Me.lvAreas.Items.Add("")
                LBI.SubItems.Add(REG.Item("CODIGO").ToString())
                LBI.SubItems.Add(REG.Item("DESCRIPCION").ToString())
                LBI.Checked = True
            Next

            For Each REG In dtCategorias.Rows
                Dim LBI As ListViewItem = Me.lvCategorias.Items.Add("")
                LBI.SubItems.Add(REG.Item("CODIGO").ToString())
                LBI.SubItems.Add(REG.Item("DESCRIPCION").ToString())
                LBI.Checked = True
            Next
        End If

    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click

        ' An empty result from the search leaves the current period untouched.
        Dim periodo As String = oSJ_Buscar_periodo.Buscar(True, True)

        If periodo <> "" Then
            Me.txtPeriodo.Text = periodo
            ' Focusing the box and then tabbing out of it raises its LostFocus, which reloads the
            ' description and the four lists for the chosen period.
            Me.txtPeriodo.Focus()
            SendTab()
        End If

    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        ' Checks the typed text before anything is parsed from it. On failure focus goes back to
        ' the period box.
        If Not PeriodoOk(Me.txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Tab indexes 0 to 3 map to planillas, areas, categories and situations. A new tab needs a
        ' matching Case here and in the Excel and printer handlers.
        Select Case Me.tc.SelectedIndex
            Case 0
                ' An empty checked list also covers the case where the lists were never loaded,
                ' because an invalid period leaves them cleared.
                If Me.lvPlanillas.CheckedItems.Count = 0 Then MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

                ' Uses the form's default instance. After Dispose, the next reference creates a
                ' fresh instance, so its lv starts empty on each run.
                With frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_planilla
                    .PARAMETRO_ANIO = GetAnioPeriodo(Me.txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(Me.txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(Me.txtPeriodo.Text)

                    For Each LBI As ListViewItem In Me.lvPlanillas.CheckedItems
                        ' Items are cloned because a ListViewItem can belong to only one ListView;
                        ' adding the original to lv would raise an exception.
                        .lv.Items.Add(CType(LBI.Clone(), ListViewItem))
                    Next

                    ' ShowDialog blocks until the detail form closes, and the form is disposed
                    ' only after that.
                    .ShowDialog()
                    .Dispose()
                End With
            Case 1
                If Me.lvAreas.CheckedItems.Count = 0 Then MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

                With frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_area
                    .PARAMETRO_ANIO = GetAnioPeriodo(Me.txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(Me.txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(Me.txtPeriodo.Text)

                    For Each LBI As ListViewItem In Me.lvAreas.CheckedItems
                        .lv.Items.Add(CType(LBI.Clone(), ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
            Case 2
                If Me.lvCategorias.CheckedItems.Count = 0 Then MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

                With frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_categoria
                    .PARAMETRO_ANIO = GetAnioPeriodo(Me.txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(Me.txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(Me.txtPeriodo.Text)

                    For Each LBI As ListViewItem In Me.lvCategorias.CheckedItems
                        .lv.Items.Add(CType(LBI.Clone(), ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
            Case 3
                If Me.lvSituacion.CheckedItems.Count = 0 Then MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

                With frmSJ_Listados_movimientos_liquidacion_totales_generales_pantalla_situacion
                    .PARAMETRO_ANIO = GetAnioPeriodo(Me.txtPeriodo.Text)
                    .PARAMETRO_MES = GetMesPeriodo(Me.txtPeriodo.Text)
                    .PARAMETRO_LIQUIDACION = GetLiquidacionPeriodo(Me.txtPeriodo.Text)

                    For Each LBI As ListViewItem In Me.lvSituacion.CheckedItems
                        .lv.Items.Add(CType(LBI.Clone(), ListViewItem))
                    Next

                    .ShowDialog()
                    .Dispose()
                End With
        End Select

    End Sub

    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click

        ' Consults the permission check for the current user and listing before anything else and
        ' exits silently when it is denied. The screen and printer handlers do not make this call.
        If Not TellaNo.oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "TOTALES GENERALES") Then Exit Sub

        If Not PeriodoOk(Me.txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Chooses the exporter by the same tab-index mapping as the screen handler.
        Select Case Me.tc.SelectedIndex
            Case 0 : Exportar_excel_planilla()
            Case 1 : Exportar_excel_area()
            Case 2 : Exportar_excel_categoria()
            Case 3 : Exportar_excel_situacion_revista()
        End Select

    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets a new period overwrite the old one.
    ''' </summary>
    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        Me.txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPeriodo.KeyDown
        ' F3 runs the same period search as the button. Marking the key handled stops further
        ' processing of it.
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarPeriodo_Click(sender, e)
        End If
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Keystrokes are filtered by the shared KeyPressed helper in its Entero mode.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Clears the lists and the description before validating, so an invalid period leaves nothing
    ''' checked. The output handlers then stop at their empty-selection checks.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus

        Me.lvPlanillas.Items.Clear()
        Me.lvAreas.Items.Clear()
        Me.lvCategorias.Items.Clear()
        Me.lvSituacion.Items.Clear()

        Me.txtDescripcion.Text = ""

        If Not PeriodoOk(Me.txtPeriodo.Text) Then Exit Sub

        ' The description joins the liquidation description and its legajo group with " - ", both
        ' looked up by the parsed year, month and liquidation.
        Me.txtDescripcion.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(Me.txtPeriodo.Text), GetMesPeriodo(Me.txtPeriodo.Text), GetLiquidacionPeriodo(Me.txtPeriodo.Text))

        ' The lists are reloaded only after the period has passed PeriodoOk.
        CargarLV()

    End Sub

    ''' <summary>
    ''' The printer path validates only the period and then routes by tab to the matching print
    ''' routine.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If Not PeriodoOk(Me.txtPeriodo.Text) Then
            MessageBox.Show("Período incorrecto.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.txtPeriodo.Focus()
            Exit Sub
        End If

        ' Uses the same tab-index mapping as the screen and Excel handlers.
        Select Case Me.tc.SelectedIndex
            Case 0 : Imprimir_planilla()
            Case 1 : Imprimir_area()
            Case 2 : Imprimir_categoria()
            Case 3 : Imprimir_situacion_revista()
        End Select

    End Sub

 End Class
