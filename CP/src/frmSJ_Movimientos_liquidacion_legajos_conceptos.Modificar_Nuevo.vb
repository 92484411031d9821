' Lets a user edit and add per-employee entries of a variable payroll concept for one liquidation
' period. Three edit methods cover the percentage, price and valid tabs, and three add methods
' cover the quantity, amount and include tabs. Each method checks permission, ValidaDatos and
' whether the period is closed, then opens a modal entry form. If that form is not cancelled, the
' method writes the value in a committed transaction, reads the saved row back by its key, imports
' it into the tab's DataTable and moves that tab's binding source onto it. The period text,
' concept code, tab tables, binding sources and remembered _ultimo_* values are form state shared
' across the class.
Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits the percentage of the employee selected in dgPorcentaje. The grid row is replaced by a
    ''' fresh copy read back from the database, so the grid shows exactly what was stored, including
    ''' any columns the update fills in.
    ''' </summary>
    Private Sub ModificarPorcentaje()
        ' The edit path asks for MODIFICAR rights, while the Nuevo* methods ask for AGREGAR rights
        ' on the same module path. A user without rights leaves with no message from this method.
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", _
                                     "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        ' ValidaDatos runs before anything parses txtPeriodo or txtCodigo. The Integer.Parse and
        ' Get*Periodo calls further down depend on it having accepted those fields.
        If Not ValidaDatos() Then Exit Sub

        ' The period text is split into year, month and liquidation number, which together form
        ' the period key used by every query in this method. Checking here stops the user before
        ' the dialog opens rather than after typing a value.
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), _
                                             GetMesPeriodo(txtPeriodo.Text), _
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", _
                            "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' With no selected row there is nothing to edit, and the Cells lookups below would fail on
        ' Nothing.
        If IsNothing(dgPorcentaje.CurrentRow) Then Exit Sub
        ' This uses the form's default instance. It is disposed at the end of the method, so the
        ' next reference to it creates a new form and no field or text box carries over between
        ' calls.
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_porcentaje
            .PERIODO = txtPeriodo.Text
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' The dialog is filled from the selected grid row, using the grid's column names
            ' rather than the DataTable's column names.
            .txtLegajo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value.ToString
            .txtNombre.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeNombre").Value.ToString
            ' The format shows at least two and at most ten decimals, with group separators. For
            ' example, 12.5 shows as "12.50" and 0.125 shows as "0.125". Decimal.Parse under the
            ' same culture accepts the separators again when the value is saved.
            .txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
            .txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString
            ' The employee number is the row key, so it is locked. The update and the read-back
            ' both use this same number to find the row.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            ' ShowDialog blocks until the user closes the dialog. CANCELADO is read only after it
            ' returns.
            .ShowDialog()
            If Not .CANCELADO Then
                ' The old row is removed from the grid, and AcceptChanges commits that deletion in
                ' dtPorcentaje. The table then holds no copy of this employee until the refreshed
                ' row is imported below, so no duplicate appears.
                dgPorcentaje.Rows.Remove(dgPorcentaje.CurrentRow)
                dtPorcentaje.AcceptChanges()
                ' The write uses its own connection and transaction. If UPDATE throws before
                ' Commit, disposing the connection at End Using rolls the transaction back.
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim T As SqlClient.SqlTransaction = cn.BeginTransaction
                    ' The concept description is looked up from the code and passed with the key
                    ' fields, the parsed percentage and the comments.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.UPDATE(T, _
                                                                GetAnioPeriodo(txtPeriodo.Text), _
                                                                GetMesPeriodo(txtPeriodo.Text), _
                                                                GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                                Long.Parse(.txtLegajo.Text), _
                                                                Integer.Parse(txtCodigo.Text), _
                                                                oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), _
                                                                Decimal.Parse(.txtPorcentaje.Text), _
                                                                .txtComentarios.Text)
                    ' Only after this commit does the data become visible to the separate
                    ' connection that the adapter below opens for the read-back.
                    T.Commit()
                End Using
                'EL CERRADO DEL PERIODO ES VALIDADO EN EL UPDATE
                Using da As New SqlClient.SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.SQL_SELECT & _
                                                        " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.ANIO = @ANIO" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.MES = @MES" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LIQUIDACION = @LIQUIDACION" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LEGAJO = @LEGAJO" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO = @CODIGO", _
                                                           CADENA_CONEXION_SQLSERVER)
                    ' The read-back filters on the same five key parts the update used: year,
                    ' month, liquidation, employee and concept code.
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", _
                                                        GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", _
                                                        GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", _
                                                        GetLiquidacionPeriodo(txtPeriodo.Text))
                    ' The employee and concept parameters are passed as strings. AddWithValue
                    ' therefore sends them as text, and the server converts them for the
                    ' comparison.
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", _
                                                        .txtLegajo.Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", _
                                                        txtCodigo.Text)
                    ' The code expects exactly the updated row to come back. Rows(0) would throw
                    ' if the query returned nothing.
                    Dim tb As New DataTable
                    da.Fill(tb)
                    ' ImportRow copies the row into dtPorcentaje with its values and row state,
                    ' and the bound grid shows it as a new line.
                    dtPorcentaje.ImportRow(tb.Rows(0))
                    ' BindingSource.Find searches the LEGAJO column for this value, and the
                    ' position moves to the re-imported row so the user stays on the employee just
                    ' edited.
                    bsPorcentaje.Position = bsPorcentaje.Find("LEGAJO", .txtLegajo.Text)
                End Using
                ' Totals are recalculated only after the row is back in the table, so they include
                ' the new percentage.
                MuestraTotalesPorcentaje()
                MessageBox.Show("El registro ha sido grabado.", _
                                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The last saved percentage is kept in form state for later entries.
                _ultimo_porcentaje = Decimal.Parse(.txtPorcentaje.Text)
            End If
            ' Close and Dispose run whether the dialog was cancelled or not, which discards the
            ' default instance as described above.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Edits the price of the employee selected in dgPrecio. It follows the same sequence as
    ''' ModificarPorcentaje against the price table, tab controls and dialog.
    ''' </summary>
    Private Sub ModificarPrecio()
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", _
                                     "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub

        ' The period is closed when SELECT_CERRADO returns True for the year, month and
        ' liquidation parsed from txtPeriodo. In that case the user gets an error box and nothing
        ' is opened.
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), _
                                             GetMesPeriodo(txtPeriodo.Text), _
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", _
                            "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Nothing happens when the price grid has no current row.
        If IsNothing(dgPrecio.CurrentRow) Then Exit Sub
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_precio
            .PERIODO = txtPeriodo.Text
            .CODIGO = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value.ToString
            .txtNombre.Text = dgPrecio.CurrentRow.Cells("dgcPrecioNombre").Value.ToString
            ' Prices use the same two-to-ten decimal display as percentages. For example, 1500
            ' shows as "1,500.00" in a culture that uses a comma for groups.
            .txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
            .txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString
            ' The key is locked so the UPDATE and the read-back both match the row that was
            ' removed from the grid.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .CANCELADO Then
                ' The old row is removed and the deletion accepted before the write, so the
                ' imported copy becomes this employee's only row in dtPrecio.
                dgPrecio.Rows.Remove(dgPrecio.CurrentRow)
                dtPrecio.AcceptChanges()
                ' If UPDATE throws, the uncommitted transaction is rolled back when the connection
                ' is disposed.
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim T As SqlClient.SqlTransaction = cn.BeginTransaction
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.UPDATE(T, _
                                                                GetAnioPeriodo(txtPeriodo.Text), _
                                                                GetMesPeriodo(txtPeriodo.Text), _
                                                                GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                                Long.Parse(.txtLegajo.Text), _
                                                                Integer.Parse(txtCodigo.Text), _
                                                                oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), _
                                                                Decimal.Parse(.txtPrecio.Text), _
                                                                .txtComentarios.Text)
                    ' The commit must come before the adapter query, which runs on a different
                    ' connection.
                    T.Commit()
                End Using
                'EL CERRADO DEL PERIODO ES VALIDADO EN EL UPDATE
                Using da As New SqlClient.SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.SQL_SELECT & _
                                                        " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.ANIO = @ANIO" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.MES = @MES" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LIQUIDACION = @LIQUIDACION" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LEGAJO = @LEGAJO" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO = @CODIGO", _
                                                           CADENA_CONEXION_SQLSERVER)
                    ' The filter uses the period key parts plus employee and concept code, the
                    ' same values passed to UPDATE.
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", _
                                                        GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", _
                                                        GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", _
                                                        GetLiquidacionPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", _
                                                        .txtLegajo.Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", _
                                                        txtCodigo.Text)
                    ' The code relies on the update leaving a matching row, because Rows(0) is
                    ' read without a count check.
                    Dim tb As New DataTable
                    da.Fill(tb)
                    dtPrecio.ImportRow(tb.Rows(0))
                    ' The position moves to the first LEGAJO match in the binding source's current
                    ' view.
                    bsPrecio.Position = bsPrecio.Find("LEGAJO", .txtLegajo.Text)
                End Using
                ' Price totals are recalculated after the refreshed row is in dtPrecio.
                MuestraTotalesPrecio()
                MessageBox.Show("El registro ha sido grabado.", _
                                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Remembers the last saved price in form state.
                _ultimo_precio = Decimal.Parse(.txtPrecio.Text)
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Edits the valid-flag entry of the employee selected in dgValido. This entry has no numeric
    ''' value, so the dialog and the UPDATE carry only the key and comments.
    ''' </summary>
    Private Sub ModificarValido()
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", _
                                     "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub

        ' The same closed-period check as the other methods, using the period key taken from
        ' txtPeriodo.
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), _
                                             GetMesPeriodo(txtPeriodo.Text), _
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", _
                            "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Nothing happens when the valid grid has no current row.
        If IsNothing(dgValido.CurrentRow) Then Exit Sub
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_valido
            .PERIODO = txtPeriodo.Text
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' Only the employee, name and comments are copied into the dialog, because this kind
            ' of entry holds no amount.
            .txtLegajo.Text = dgValido.CurrentRow.Cells("dgcValidoLegajo").Value.ToString
            .txtNombre.Text = dgValido.CurrentRow.Cells("dgcValidoNombre").Value.ToString
            .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString
            ' The employee number cannot change, so the row removed below and the row read back
            ' share the same key.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .CANCELADO Then
                ' Removing the row and accepting changes first keeps dtValido from holding both
                ' the old and the refreshed row.
                dgValido.Rows.Remove(dgValido.CurrentRow)
                dtValido.AcceptChanges()
                ' An exception from UPDATE leaves the transaction uncommitted, and disposing the
                ' connection rolls it back.
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim T As SqlClient.SqlTransaction = cn.BeginTransaction
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.UPDATE(T, _
                                                                GetAnioPeriodo(txtPeriodo.Text), _
                                                                GetMesPeriodo(txtPeriodo.Text), _
                                                                GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                                Long.Parse(.txtLegajo.Text), _
                                                                Integer.Parse(txtCodigo.Text), _
                                                                oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), _
                                                                .txtComentarios.Text)
                    ' The read-back adapter opens its own connection, so this commit must come
                    ' first.
                    T.Commit()
                End Using
                'EL CERRADO DEL PERIODO ES VALIDADO EN EL UPDATE
                Using da As New SqlClient.SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.SQL_SELECT & _
                                                        " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.ANIO = @ANIO" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.MES = @MES" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LIQUIDACION = @LIQUIDACION" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.LEGAJO = @LEGAJO" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO = @CODIGO", _
                                                           CADENA_CONEXION_SQLSERVER)
                    ' The lookup key matches the one used by UPDATE.
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", _
                                                        GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", _
                                                        GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", _
                                                        GetLiquidacionPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", _
                                                        .txtLegajo.Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", _
                                                        txtCodigo.Text)
                    ' Rows(0) assumes the query returned the updated row.
                    Dim tb As New DataTable
                    da.Fill(tb)
                    dtValido.ImportRow(tb.Rows(0))
                    ' The binding source is moved back onto the edited employee.
                    bsValido.Position = bsValido.Find("LEGAJO", .txtLegajo.Text)
                End Using
                ' Totals are recalculated after the import. Unlike the other two edit methods, no
                ' last value is remembered here.
                MuestraTotalesValido()
                MessageBox.Show("El registro ha sido grabado.", _
                                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The default dialog instance is closed and disposed on every path after ShowDialog.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds a quantity entry for an employee the user chooses in the dialog. The legajo field stays
    ''' editable here, unlike in the edit methods.
    ''' </summary>
    Private Sub NuevoCantidad()
        ' Adding asks for AGREGAR rights rather than MODIFICAR.
        If Not oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", _
                                     "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub

        ' The period is checked before the dialog opens. The existing comment below notes that
        ' INSERT checks it again.
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), _
                                             GetMesPeriodo(txtPeriodo.Text), _
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", _
                            "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The lowercase periodo, codigo and cancelado refer to the same dialog members as the
        ' uppercase names in the other methods, because Visual Basic names are not case-sensitive.
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_Cantidad
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            ' Decimal.MinValue marks that no quantity has been saved in this form yet. Otherwise
            ' the dialog starts with the previous quantity, which speeds up entering the same
            ' value for several employees.
            If _ultimo_cantidad <> Decimal.MinValue Then
                ' The format gives two to six decimals. For example, 3 becomes "3.00" and 1.2345
                ' becomes "1.2345".
                .txtCantidad.Text = Format(_ultimo_cantidad, "#,###,##0.00####")
            End If
            .ShowDialog()
            ' Nothing is written when the dialog was cancelled.
            If Not .cancelado Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' The insert runs in its own committed transaction. A failure before Commit is
                    ' rolled back when the connection is disposed.
                    Dim T As SqlClient.SqlTransaction = cn.BeginTransaction
                    'EL CERRADO DEL PERIODO ES VALIDADO EN EL INSERT
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.INSERT(T, _
                                                                GetAnioPeriodo(txtPeriodo.Text), _
                                                                GetMesPeriodo(txtPeriodo.Text), _
                                                                GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                                Long.Parse(.txtLegajo.Text), _
                                                                Integer.Parse(txtCodigo.Text), _
                                                                oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), _
                                                                Decimal.Parse(.txtCantidad.Text), _
                                                                .txtComentarios.Text)
                    ' The commit makes the new row readable from the adapter's separate
                    ' connection.
                    T.Commit()
                End Using
                ' Unlike the other read-backs in this form, this query also filters on
                ' REGISTRO_CUIT, so the row must match that value as well as the period, employee
                ' and concept.
                Using da As New SqlClient.SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.SQL_SELECT & _
                                                        " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.ANIO = @ANIO" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.MES = @MES" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LIQUIDACION = @LIQUIDACION" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LEGAJO = @LEGAJO" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO = @CODIGO", _
                                                           CADENA_CONEXION_SQLSERVER)
                    ' REGISTRO_CUIT is taken from shared state outside this method, not from the
                    ' dialog.
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", _
                                                        REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", _
                                                        GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", _
                                                        GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", _
                                                        GetLiquidacionPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", _
                                                        .txtLegajo.Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", _
                                                        txtCodigo.Text)
                    ' The code expects the new row to come back. Rows(0) would throw if the query
                    ' returned no row.
                    Dim tb As New DataTable
                    da.Fill(tb)
                    ' ImportRow adds the new row to dtCantidad. The grid row count grows by one,
                    ' unlike an edit, where one row is removed and one imported.
                    dtCantidad.ImportRow(tb.Rows(0))
                End Using
                ' Here Find receives a Long instead of the text, matching a numeric LEGAJO column.
                ' The grid moves onto the added employee.
                bsCantidad.Position = bsCantidad.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                ' The tab caption shows the row count. For example, with 4 rows the caption
                ' becomes "Cantidad (4)".
                tc.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                MuestraTotalesCantidad()
                MessageBox.Show("El registro ha sido grabado.", _
                                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' This value seeds the next new quantity through the Decimal.MinValue check above.
                _ultimo_cantidad = Decimal.Parse(.txtCantidad.Text)
            End If
            ' Disposing the default instance means the next call gets a fresh dialog, apart from
            ' the remembered quantity.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds an amount entry for an employee chosen in the dialog. It follows NuevoCantidad, except
    ''' that the read-back does not filter on REGISTRO_CUIT.
    ''' </summary>
    Private Sub NuevoImporte()
        If Not oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", _
                                     "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub

        ' A closed period stops the add before the dialog is shown.
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), _
                                             GetMesPeriodo(txtPeriodo.Text), _
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", _
                            "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmSJ_Movimientos_liquidacion_legajos_conceptos_importe
            .PERIODO = txtPeriodo.Text
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' Decimal.MinValue means no amount has been saved yet in this form. After the first
            ' save, the dialog opens with the previous amount.
            If _ultimo_importe <> Decimal.MinValue Then
                ' The format gives two to six decimals. For example, 250.5 shows as "250.50".
                .txtImporte.Text = Format(_ultimo_importe, "#,###,##0.00####")
            End If
            .ShowDialog()
            If Not .CANCELADO Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' If INSERT throws, the uncommitted transaction is rolled back when the
                    ' connection is disposed.
                    Dim T As SqlClient.SqlTransaction = cn.BeginTransaction
                    'EL CERRADO DEL PERIODO ES VALIDADO EN EL INSERT
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.INSERT(T, _
                                                                GetAnioPeriodo(txtPeriodo.Text), _
                                                                GetMesPeriodo(txtPeriodo.Text), _
                                                                GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                                Long.Parse(.txtLegajo.Text), _
                                                                Integer.Parse(txtCodigo.Text), _
                                                                oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), _
                                                                Decimal.Parse(.txtImporte.Text), _
                                                                .txtComentarios.Text)
                    ' The commit must come before the read-back, which uses a separate connection.
                    T.Commit()
                End Using
                Using da As New SqlClient.SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.SQL_SELECT & _
                                                        " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.ANIO = @ANIO" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.MES = @MES" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.LIQUIDACION = @LIQUIDACION" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.LEGAJO = @LEGAJO" & _
                                                        " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO = @CODIGO", _
                                                           CADENA_CONEXION_SQLSERVER)
                    ' The read-back key is year, month, liquidation, employee and concept code.
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", _
                                                        GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", _
                                                        GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", _
                                                        GetLiquidacionPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", _
                                                        .txtLegajo.Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", _
                                                        txtCodigo.Text)
                    ' Rows(0) assumes the inserted row is found.
                    Dim tb As New DataTable
                    da.Fill(tb)
                    ' The new row is added to dtImporte, which increases the count shown on the
                    ' tab.
                    dtImporte.ImportRow(tb.Rows(0))
                End Using
                ' The binding source moves to the inserted employee, searched by numeric LEGAJO.
                bsImporte.Position = bsImporte.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                ' For example, 7 rows gives the caption "Importe (7)".
                tc.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
                MuestraTotalesImporte()
                MessageBox.Show("El registro ha sido grabado.", _
                                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' This value is offered as the default the next time an amount is added.
                _ultimo_importe = Decimal.Parse(.txtImporte.Text)
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds an include or exclude entry for an employee chosen in the dialog, with the choice taken
    ''' from a list rather than typed.
    ''' </summary>
    Private Sub NuevoIncluir()
        If Not oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", _
                                     "CONCEPTOS VARIABLES POR LEGAJO") Then Exit Sub
        If Not ValidaDatos() Then Exit Sub

        ' The closed-period check happens before the dialog opens.
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), _
                                             GetMesPeriodo(txtPeriodo.Text), _
                                             GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", _
                            "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        With frmSJ_Movimientos_liquidacion_legajos_conceptos_incluir
            .PERIODO = txtPeriodo.Text
            .CODIGO = Integer.Parse(txtCodigo.Text)
            ' -32768 marks that no choice has been saved yet in this form. Otherwise the list
            ' reopens on the previously saved index.
            If _ultimo_incluir <> -32768 Then
                .txtIncluir.SelectedIndex = _ultimo_incluir
            End If
            .ShowDialog()
            If Not .CANCELADO Then
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' The include value is sent as the Boolean result of SelectedIndex = 0: True
                    ' when the first option is chosen, False for any other index, including -1
                    ' when nothing is selected.
                    Dim T As SqlClient.SqlTransaction = cn.BeginTransaction
                    'EL CERRADO DEL PERIODO ES VALIDADO EN EL INSERT
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.INSERT(T, _
                                                                GetAnioPeriodo(txtPeriodo.Text), _
                                                                GetMesPeriodo(txtPeriodo.Text), _
                                                                GetLiquidacionPeriodo(txtPeriodo.Text), _
                                                                Long.Parse(.txtLegajo.Text), _
                                                                Integer.Parse(txtCodigo.Text), _
                                                                oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), _
                                                                .txtIncluir.SelectedIndex = 0, _
                                                                .txtComentarios.Text)
                    ' The commit comes before the read-back on a separate connection. A failure
                    ' before it is rolled back when the connection is disposed.
                    T.Commit()
                End Using
                dtIncluir.NewRow()
                Using da As New SqlClient.SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.SQL_SELECT & _
                                                        " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.ANIO = @ANIO" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.MES = @MES" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LIQUIDACION = @LIQUIDACION" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LEGAJO = @LEGAJO" & _
                                                        " And SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO = @CODIGO", _
                                                           CADENA_CONEXION_SQLSERVER)
                    ' The read-back uses the same five-part key as the other add methods, without
                    ' REGISTRO_CUIT.
                    da.SelectCommand.Parameters.AddWithValue("@ANIO", _
                                                        GetAnioPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@MES", _
                                                        GetMesPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", _
                                                        GetLiquidacionPeriodo(txtPeriodo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", _
                                                        .txtLegajo.Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", _
                                                        txtCodigo.Text)
                    ' Rows(0) requires the inserted row to be found.
                    Dim tb As New DataTable
                    da.Fill(tb)
                    ' The row imported from the query is the one that appears in dtIncluir.
                    dtIncluir.ImportRow(tb.Rows(0))
                End Using
                ' The grid position moves to the inserted employee by numeric LEGAJO.
                bsIncluir.Position = bsIncluir.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                ' The tab caption is updated to the new row count. For example, 2 rows gives
                ' "Incluir (2)".
                tc.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
                MuestraTotalesIncluir()
                MessageBox.Show("El registro ha sido grabado.", _
                                "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The list index, not the Boolean sent to INSERT, is what is remembered for the
                ' next add.
                _ultimo_incluir = .txtIncluir.SelectedIndex
            End If
            ' The dialog instance is discarded after every call, saved or cancelled.
            .Close()
            .Dispose()
        End With
    End Sub

End Class
