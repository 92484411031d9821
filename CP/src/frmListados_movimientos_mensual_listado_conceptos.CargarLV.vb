' Fills five checkable lists (sheets, areas, categories, situations and liquidations) with the
' distinct values found in one month's payroll receipts that carry a chosen concept code, and
' keeps them in step with the period and code text boxes. The LostFocus handlers of txtPeriodo and
' txtCodigo compare the typed text with periodo_mostrado and codigo_mostrado. When the text has
' changed they clear the lists and call CargarLV. CargarLV runs five SQL queries over one
' connection, and AgregarParametros supplies the parameters for each query. A period change also
' blanks the code, so the lists are refilled only once a code is entered afterwards. The concept
' search dialog fills the code box and returns focus to it, so loading happens through the code's
' LostFocus path.
Imports Fenix
Imports System.Data.SqlClient
Imports CP.Module1

Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the four parameters that all five queries in CargarLV refer to. It is called once per
    ''' SqlDataAdapter because each adapter builds its own SelectCommand with its own parameter
    ''' collection. Year and month are taken from txtPeriodo.Text by GetAnioPeriodo and
    ''' GetMesPeriodo. Integer.Parse on txtCodigo.Text throws on empty or non-numeric text, so this
    ''' must only be reached after the code has been checked.
    ''' </summary>
    Private Sub AgregarParametros(ByVal comando As SqlCommand)
        comando.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
        comando.Parameters.AddWithValue("@ANIO", CInt(GalteMex.Module1.GetAnioPeriodo(txtPeriodo.Text)))
        comando.Parameters.AddWithValue("@MES", CInt(GalteMex.Module1.GetMesPeriodo(txtPeriodo.Text)))
        comando.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
    End Sub

    ''' <summary>
    ''' Reloads all five lists from the database. The lists are cleared first, so any failed check
    ''' or query leaves them empty rather than showing data from the previous concept or period.
    ''' </summary>
    Private Sub CargarLV()
        lvAreas.Items.Clear()
        lvPlanillas.Items.Clear()
        lvCategorias.Items.Clear()
        lvSituacion.Items.Clear()
        lvLiquidacion.Items.Clear()
        ' AndAlso short-circuits, so Integer.Parse runs only when the code text is non-empty, and
        ' the concept lookup runs only after the period passes PeriodoOk. If any check fails the
        ' method ends with the lists already cleared.
        If PeriodoOk(txtPeriodo.Text) AndAlso txtCodigo.Text <> "" AndAlso GalteMex.oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            Dim dtTablaAreas As New DataTable
            Dim dtTablaCategorias As New DataTable
            Dim dtTablaSituaciones As New DataTable
            Dim dtTablaLiquidaciones As New DataTable
            Dim dtTablaPlanillas As New DataTable
            ' hubo_error records whether any query failed. Results are copied into the lists only
            ' after all five fills succeed, so a failure part way through shows nothing instead of
            ' a mix of old and new data.
            Dim hubo_error As Boolean = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' One connection serves all five adapters, and Using closes it even when a Fill
                ' throws. SqlDataAdapter.Fill leaves an already open connection open, so the five
                ' fills reuse it.
                Using cnn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    cnn.Open()
                    ' Selects the distinct liquidation, area, partition and sheet combinations for
                    ' the month. The EXISTS subquery keeps a receipt only if the same employee
                    ' (LEGAJO) in the same liquidation has a concept line with @CODIGO. GROUP BY
                    ' then collapses the receipts that share a combination into one row. The INNER
                    ' JOINs drop receipts whose area or partition has no matching row for this
                    ' REGISTRO_CUIT.
                    Dim comando_sqlserver As String = "SELECT LIQUIDACION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " &
                        "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                        "SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.NUMERO_PLANILLA FROM SJ_LIQUIDACIONES_RECIBOS " &
                        "INNER JOIN SJ_TABLA_AREAS ON " &
                        "SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                        "SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
                        "INNER JOIN SJ_TABLA_AREAS_PARTICIONES ON " &
                        "SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                        "SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND " &
                        "SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " &
                        "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " &
                        "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO) " &
                        "GROUP BY LIQUIDACION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " &
                        "SJ_TABLA_AREAS.DESCRIPCION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                        "SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION, " &
                        "NUMERO_PLANILLA " &
                        "ORDER BY LIQUIDACION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " &
                        "SJ_TABLA_AREAS.DESCRIPCION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                        "SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION, " &
                        "NUMERO_PLANILLA"
                    Using dap_sqlserver As New SqlDataAdapter(comando_sqlserver, cnn)
                        AgregarParametros(dap_sqlserver.SelectCommand)
                        dap_sqlserver.Fill(dtTablaPlanillas)
                    End Using
                    ' Uses the same filter as the sheet query but leaves NUMERO_PLANILLA out of
                    ' the select and grouping, so each liquidation, area and partition appears
                    ' once however many sheets it spans. Example: sheets 1 and 2 of liquidation 3,
                    ' area 10, partition 1 give two sheet rows but only one area row.
                    comando_sqlserver = "SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " &
                        "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                        "SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS " &
                        "INNER JOIN SJ_TABLA_AREAS ON " &
                        "SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                        "SJ_TABLA_AREAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA " &
                        "INNER JOIN SJ_TABLA_AREAS_PARTICIONES ON " &
                        "SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND " &
                        "SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA AND " &
                        "SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " &
                        "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " &
                        "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO) " &
                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " &
                        "SJ_TABLA_AREAS.DESCRIPCION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                        "SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION " &
                        "ORDER BY SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " &
                        "SJ_TABLA_AREAS.DESCRIPCION, " &
                        "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " &
                        "SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION"
                    Using dap_sqlserver As New SqlDataAdapter(comando_sqlserver, cnn)
                        AgregarParametros(dap_sqlserver.SelectCommand)
                        dap_sqlserver.Fill(dtTablaAreas)
                    End Using
                    ' Selects the distinct categories among the matching receipts. Unlike the area
                    ' joins, SJ_TABLA_CATEGORIAS is matched on CODIGO alone, not on REGISTRO_CUIT.
                    ' Grouping on code and description yields one row per category, ordered by
                    ' code.
                    comando_sqlserver = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " &
                        "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_CATEGORIAS ON " &
                        "SJ_TABLA_CATEGORIAS.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " &
                        "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " &
                        "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO) " &
                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_TABLA_CATEGORIAS.DESCRIPCION " &
                        "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA"
                    Using dap_sqlserver As New SqlDataAdapter(comando_sqlserver, cnn)
                        AgregarParametros(dap_sqlserver.SelectCommand)
                        dap_sqlserver.Fill(dtTablaCategorias)
                    End Using
                    ' Selects the distinct revista situations among the matching receipts. It is
                    ' built like the category query: joined on CODIGO alone and ordered by
                    ' situation code.
                    comando_sqlserver = "SELECT SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS " &
                        "DESCRIPCION_SITUACION " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS INNER JOIN SJ_TABLA_SITUACIONES_REVISTA ON " &
                        "SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION WHERE " &
                        "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = @ANIO AND " &
                        "SJ_LIQUIDACIONES_RECIBOS.MES = @MES AND " &
                        "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO) " &
                        "GROUP BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION " &
                        "ORDER BY SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION"
                    Using dap_sqlserver As New SqlDataAdapter(comando_sqlserver, cnn)
                        AgregarParametros(dap_sqlserver.SelectCommand)
                        dap_sqlserver.Fill(dtTablaSituaciones)
                    End Using
                    ' Reads the month's liquidations from SJ_LIQUIDACIONES rather than from the
                    ' receipts. Its EXISTS does not compare LEGAJO, so a liquidation qualifies
                    ' when any of its concept lines uses @CODIGO. No GROUP BY is used, since the
                    ' rows come straight from SJ_LIQUIDACIONES.
                    comando_sqlserver = "SELECT SJ_LIQUIDACIONES.LIQUIDACION, " &
                        "SJ_LIQUIDACIONES.DESCRIPCION, " &
                        "SJ_LIQUIDACIONES.GRUPO_LEGAJOS " &
                        "FROM SJ_LIQUIDACIONES WHERE " &
                        "SJ_LIQUIDACIONES.REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                        "SJ_LIQUIDACIONES.ANIO = @ANIO AND " &
                        "SJ_LIQUIDACIONES.MES = @MES AND " &
                        "EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES.REGISTRO_CUIT " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES.ANIO " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES.MES " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES.LIQUIDACION " &
                        "AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO) " &
                        "ORDER BY SJ_LIQUIDACIONES.LIQUIDACION"
                    Using dap_sqlserver As New SqlDataAdapter(comando_sqlserver, cnn)
                        AgregarParametros(dap_sqlserver.SelectCommand)
                        dap_sqlserver.Fill(dtTablaLiquidaciones)
                    End Using
                End Using
            Catch es As Exception
                ' Any exception from opening the connection or from a Fill is shown to the user
                ' and not rethrown. The flag set below then skips filling every list.
                MessageBox.Show(es.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                hubo_error = True
            End Try
            ' The cursor is restored after the Try block, so the wait cursor ends whether or not a
            ' query failed.
            Me.Cursor = Cursors.Default
            If Not hubo_error Then
                ' Each item gets an empty main text and holds its values as subitems, so column 0
                ' carries only the check box. Every row starts checked, so the whole result is
                ' selected by default. Column names are written in lower case here, but
                ' DataRow.Item matches column names case-insensitively.
                For Each dr As DataRow In dtTablaPlanillas.Rows
                    With lvPlanillas.Items.Add("")
                        .SubItems.Add(dr.Item("liquidacion").ToString)
                        .SubItems.Add(dr.Item("codigo_area").ToString)
                        .SubItems.Add(dr.Item("descripcion_area").ToString)
                        .SubItems.Add(dr.Item("codigo_particion").ToString)
                        .SubItems.Add(dr.Item("descripcion_particion").ToString)
                        ' Sheet numbers are zero-padded to six digits; for example, 42 becomes
                        ' "000042".
                        .SubItems.Add(Format(dr.Item("numero_planilla"), "000000"))
                        .Checked = True
                    End With
                Next
                For Each dr As DataRow In dtTablaAreas.Rows
                    With lvAreas.Items.Add("")
                        .SubItems.Add(dr.Item("CODIGO_AREA").ToString)
                        .SubItems.Add(dr.Item("DESCRIPCION_AREA").ToString)
                        .Checked = True
                    End With
                Next
                For Each dr As DataRow In dtTablaCategorias.Rows
                    With lvCategorias.Items.Add("")
                        .SubItems.Add(dr.Item("CODIGO_CATEGORIA").ToString)
                        .SubItems.Add(dr.Item("DESCRIPCION_CATEGORIA").ToString)
                        .Checked = True
                    End With
                Next
                For Each dr As DataRow In dtTablaSituaciones.Rows
                    With lvSituacion.Items.Add("")
                        .SubItems.Add(dr.Item("CODIGO_SITUACION").ToString)
                        .SubItems.Add(dr.Item("DESCRIPCION_SITUACION").ToString)
                        .Checked = True
                    End With
                Next
                For Each dr As DataRow In dtTablaLiquidaciones.Rows
                    With lvLiquidacion.Items.Add("")
                        .SubItems.Add(dr.Item("liquidacion").ToString)
                        .SubItems.Add(dr.Item("descripcion").ToString)
                        ' A null GRUPO_LEGAJOS becomes an empty string, because DBNull.ToString
                        ' returns "".
                        .SubItems.Add(dr.Item("GRUPO_LEGAJOS").ToString)
                        .Checked = True
                    End With
                Next
            End If
        End If
    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting all the text on focus lets a new period be typed over the old one.
        txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Keystrokes go through the shared KeyPressed helper in its Entero mode, the same call
        ' txtCodigo uses.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus
        ' Acts only when the text differs from periodo_mostrado, the last valid period loaded. A
        ' change clears the lists, code, description and codigo_mostrado. Blanking codigo_mostrado
        ' makes the next code entry reload the lists even if it matches the previous code.
        If txtPeriodo.Text <> periodo_mostrado Then
            lvAreas.Items.Clear()
            lvPlanillas.Items.Clear()
            lvCategorias.Items.Clear()
            lvSituacion.Items.Clear()
            lvLiquidacion.Items.Clear()
            txtCodigo.Text = ""
            txtDescripcion.Text = ""
            codigo_mostrado = ""
            ' txtCodigo was just blanked, so CargarLV's own check fails and the lists stay empty
            ' until a code is entered. periodo_mostrado is updated only for a valid period, so an
            ' invalid period is compared again on the next LostFocus.
            If PeriodoOk(txtPeriodo.Text) Then
                CargarLV()
                periodo_mostrado = txtPeriodo.Text
            End If
        End If
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.SelectAll()
    End Sub

    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        ' F3 opens the concept search as if the button had been clicked; the KeyEventArgs is
        ' passed on as the EventArgs.
        If e.KeyCode = Keys.F3 Then
            cmdBuscarConcepto_Click(sender, e)
        End If
    End Sub

    Private Sub txtCodigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        ' Trimming before the comparison keeps " 12 " and "12" from counting as different codes.
        txtCodigo.Text = LTrim(RTrim(txtCodigo.Text))
        ' Reloads only when the trimmed code differs from codigo_mostrado, the code whose data is
        ' currently shown.
        If codigo_mostrado <> txtCodigo.Text Then
            lvAreas.Items.Clear()
            lvPlanillas.Items.Clear()
            lvCategorias.Items.Clear()
            lvSituacion.Items.Clear()
            lvLiquidacion.Items.Clear()
            txtDescripcion.Text = ""
            ' Integer.TryParse guards the Integer.Parse calls made later. An empty, non-numeric or
            ' out-of-range code leaves the lists and description cleared.
            Dim codigo_concepto As Integer
            If Integer.TryParse(txtCodigo.Text, codigo_concepto) Then
                ' The description is looked up before CargarLV, which checks again that the period
                ' is valid and that the concept exists. SeleccionarTodoToolStripButton_Click then
                ' runs on the freshly loaded items.
                txtDescripcion.Text = GalteMex.oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(codigo_concepto)
                CargarLV()
                SeleccionarTodoToolStripButton_Click(sender, e)
                ' The code is recorded only after a successful parse, so an invalid code is
                ' checked again on every LostFocus.
                codigo_mostrado = txtCodigo.Text
            End If
        End If
    End Sub

    Private Sub cmdBuscarConcepto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuscarConcepto.Click
        ' Uses the My.Forms default instance and shows it modally, so this form waits for the
        ' user's choice.
        Dim frmfrmSJ_Buscar_conceptos As frmSJ_BuscarConceptos2 = My.Forms.frmSJ_BuscarConceptos2
        frmfrmSJ_Buscar_conceptos.ShowDialog()
        ' CANCELADO and CODIGO are read after ShowDialog returns and before the dialog is disposed
        ' below.
        If Not frmfrmSJ_Buscar_conceptos.CANCELADO Then
            txtCodigo.Text = frmfrmSJ_Buscar_conceptos.CODIGO.ToString
            txtDescripcion.Text = GalteMex.oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(frmfrmSJ_Buscar_conceptos.CODIGO)
            ' Focus goes back to the code box instead of loading the lists directly. Leaving the
            ' box later raises txtCodigo_LostFocus, which compares the code with codigo_mostrado
            ' and loads the lists.
            txtCodigo.Focus()
        End If
        frmfrmSJ_Buscar_conceptos.Close()
        ' Disposing the default instance makes My.Forms create a fresh dialog on the next search.
        frmfrmSJ_Buscar_conceptos.Dispose()
        frmfrmSJ_Buscar_conceptos = Nothing
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

End Class
