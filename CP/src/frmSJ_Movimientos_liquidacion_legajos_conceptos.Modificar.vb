' Edits one existing per-legajo variable concept entry in one of five grids (Activo, Cantidad,
' Importe, Incluir, Monto). Each grid has its own DataTable, BindingSource, dialog form and
' database table. Every Modificar method runs the same steps in the same order: the permission
' check, ValidaDatos, a refusal when the period in txtPeriodo is closed, and then a modal dialog
' filled from the current grid row with the legajo locked. If the dialog is accepted, the old
' local row is dropped and the database row is updated inside a transaction. The saved row is then
' read back, imported into the local table, selected again, and the totals are refreshed.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Activo variant carries no value besides the comments, so no value is formatted into the
    ''' dialog and no last-used field is stored after saving.
    ''' </summary>
    Private Sub ModificarActivo()
        ' The guards return silently except the closed-period check, which shows an error; all of
        ' them run before the dialog is built, so a refused edit never opens a form.
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Return
        If Not ValidaDatos() Then Return
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' The row check comes after the closed-period check, so the closed message still appears
        ' on an empty grid.
        If IsNothing(dgActivo.CurrentRow) Then Return
        ' This is the dialog's default instance; because it is closed and disposed at the end, the
        ' next access creates a fresh form instead of reusing these values.
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_activo
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgActivo.CurrentRow.Cells("dgcActivoLegajo").Value.ToString
            .txtNombre.Text = dgActivo.CurrentRow.Cells("dgcActivoNombre").Value.ToString
            .txtComentarios.Text = dgActivo.CurrentRow.Cells("dgcActivoComentarios").Value.ToString
            ' Legajo, together with period and code, identifies the record that is updated and
            ' re-read, so it is kept fixed along with its search button.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            ' cancelado is read after the modal dialog returns; the grid and database are touched
            ' only when it is False.
            If Not .cancelado Then
                ' Removing the bound grid row deletes its DataRow, and AcceptChanges makes the
                ' deletion final, so the re-read row imported below does not sit beside an old
                ' copy of the same legajo.
                dgActivo.Rows.Remove(dgActivo.CurrentRow)
                dtActivo.AcceptChanges()
                ' If UPDATE throws, Commit is never reached, and disposing the connection rolls
                ' back the open transaction.
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim tr As SqlTransaction
                    tr = cn.BeginTransaction
                    ' Arguments are year, month and liquidation split from txtPeriodo, the locked
                    ' legajo, the concept code, the concept's description looked up by that code,
                    ' and the dialog's comments.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.UPDATE(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), .txtComentarios.Text)
                    tr.Commit()
                End Using
                ' Reads back only the saved row, so the grid shows values as stored rather than as
                ' typed; year, month and liquidation are concatenated into the text while legajo
                ' and code go as parameters.
                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    Dim dtau As New DataTable
                    da.Fill(dtau)
                    ' Fill accepts changes by default, so the imported copy arrives Unchanged; the
                    ' code expects the row to exist, and an empty result throws at Rows(0).
                    dtActivo.ImportRow(dtau.Rows(0))
                    ' Find locates the row whose LEGAJO matches, wherever the view's order places
                    ' it, and moving Position puts the grid selection back on the edited record.
                    bsActivo.Position = bsActivo.Find("LEGAJO", .txtLegajo.Text)
                End Using
                ' Totals are recomputed only after the import, so they include the new value.
                MuestraTotalesActivo()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Runs whether or not the dialog was cancelled, so every path releases the default
            ' instance.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same sequence as ModificarActivo, plus a quantity that is shown, parsed, saved and
    ''' remembered.
    ''' </summary>
    Private Sub ModificarCantidad()
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Return
        If Not ValidaDatos() Then Return
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If IsNothing(dgCantidad.CurrentRow) Then Return
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_Cantidad
            .periodo = txtPeriodo.Text
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value.ToString
            .txtNombre.Text = dgCantidad.CurrentRow.Cells("dgcCantidadNombre").Value.ToString
            ' Shows thousands grouping and two to ten decimals; for example, 1234.5 appears as
            ' 1,234.50 under comma grouping. Decimal.Parse accepts the grouping, so the text
            ' converts back on save.
            .txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
            .txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .cancelado Then
                dgCantidad.Rows.Remove(dgCantidad.CurrentRow)
                ' Commits the row removal so that dtCantidad holds no pending deletion before the
                ' refreshed copy is imported.
                dtCantidad.AcceptChanges()
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim tr As SqlTransaction
                    tr = cn.BeginTransaction
                    ' The quantity is parsed from the dialog text with the current culture, the
                    ' same culture that formatted it.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.UPDATE(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)
                    tr.Commit()
                End Using
                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    Dim dtau As New DataTable
                    da.Fill(dtau)
                    ' The re-read row replaces the one removed above; without the earlier removal,
                    ' this legajo would appear twice.
                    dtCantidad.ImportRow(dtau.Rows(0))
                    bsCantidad.Position = bsCantidad.Find("LEGAJO", .txtLegajo.Text)
                End Using
                ' Runs after the import so the quantity totals reflect the edit.
                MuestraTotalesCantidad()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Set only after a successful save; a cancelled dialog leaves the previous value
                ' in _ultimo_cantidad.
                _ultimo_cantidad = Decimal.Parse(.txtCantidad.Text)
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same sequence for the amount entry, including the CurrentRow check before the dialog.
    ''' </summary>
    Private Sub ModificarImporte()
        ' The closed check, the update and the re-read all take their year, month and liquidation
        ' from the same txtPeriodo text, so they all address one liquidation.
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Return
        If Not ValidaDatos() Then Return
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If IsNothing(dgImporte.CurrentRow) Then Return
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_importe
            .PERIODO = txtPeriodo.Text
            .CODIGO = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value.ToString
            .txtNombre.Text = dgImporte.CurrentRow.Cells("dgcImporteNombre").Value.ToString
            ' Same display pattern as the quantity; for example, 0.125 shows as 0.125 and 7 shows
            ' as 7.00.
            .txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
            .txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .CANCELADO Then
                dgImporte.Rows.Remove(dgImporte.CurrentRow)
                ' As in the other variants, the deletion is accepted before the save, so dtImporte
                ' has no pending changes while the database is written.
                dtImporte.AcceptChanges()
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim tr As SqlTransaction
                    tr = cn.BeginTransaction
                    ' The amount is passed as a Decimal parsed from the dialog's text, after the
                    ' user's edit.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.UPDATE(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text)
                    tr.Commit()
                End Using
                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    Dim dtau As New DataTable
                    da.Fill(dtau)
                    ' Only the single row matching legajo and code is imported, leaving the other
                    ' rows of dtImporte untouched.
                    dtImporte.ImportRow(dtau.Rows(0))
                    bsImporte.Position = bsImporte.Find("LEGAJO", .txtLegajo.Text)
                End Using
                MuestraTotalesImporte()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Recorded after the confirmation message, and only on the accepted path.
                _ultimo_importe = Decimal.Parse(.txtImporte.Text)
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The value here is a yes/no flag, mapped onto a two-item list in the dialog.
    ''' </summary>
    Private Sub ModificarIncluir()
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Return
        If Not ValidaDatos() Then Return
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If IsNothing(dgIncluir.CurrentRow) Then Return
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_incluir
            .PERIODO = txtPeriodo.Text
            .CODIGO = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value.ToString
            .txtNombre.Text = dgIncluir.CurrentRow.Cells("dgcIncluirNombre").Value.ToString
            ' True selects item 0 and False selects item 1; for example, a row with Incluir False
            ' opens with the second item chosen. IIf evaluates both branches and returns an Object
            ' that is converted on assignment.
            .txtIncluir.SelectedIndex = IIf(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value, 0, 1)
            .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .CANCELADO Then
                dgIncluir.Rows.Remove(dgIncluir.CurrentRow)
                dtIncluir.AcceptChanges()
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim tr As SqlTransaction
                    tr = cn.BeginTransaction
                    ' Reverses the mapping: index 0 saves True, and any other index saves False.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.UPDATE(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), (.txtIncluir.SelectedIndex = 0), .txtComentarios.Text)
                    tr.Commit()
                End Using
                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    Dim dtau As New DataTable
                    da.Fill(dtau)
                    ' The flag is re-read from the database, so the grid shows the stored Boolean,
                    ' not the list index.
                    dtIncluir.ImportRow(dtau.Rows(0))
                    bsIncluir.Position = bsIncluir.Find("LEGAJO", .txtLegajo.Text)
                End Using
                MuestraTotalesIncluir()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The list index is stored here, not the Boolean, so 0 means the flag was saved as
                ' True.
                _ultimo_incluir = .txtIncluir.SelectedIndex
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Same flow as ModificarImporte, except that the read-back query text is built into sqlau
    ''' before the adapter is created.
    ''' </summary>
    Private Sub ModificarMonto()
        If Not oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") Then Return
        If Not ValidaDatos() Then Return
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        If IsNothing(dgMonto.CurrentRow) Then Return
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_monto
            .PERIODO = txtPeriodo.Text
            .CODIGO = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value.ToString
            .txtNombre.Text = dgMonto.CurrentRow.Cells("dgcMontoNombre").Value.ToString
            ' Uses the same format string as the quantity and amount, so Decimal.Parse on save
            ' reads back what was displayed.
            .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
            .txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False
            .ShowDialog()
            If Not .CANCELADO Then
                dgMonto.Rows.Remove(dgMonto.CurrentRow)
                dtMonto.AcceptChanges()
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim tr As SqlTransaction
                    tr = cn.BeginTransaction
                    ' The monto is parsed with the current culture before the call, so text that
                    ' does not parse throws before the update runs.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.UPDATE(tr, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)
                    tr.Commit()
                End Using
                ' Year, month and liquidation are embedded as text, while legajo and code stay as
                ' the @LEGAJO and @CODIGO parameters added below.
                Dim sqlau As String = oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.SQL_SELECT & " WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.CODIGO = @CODIGO"
                Using da As New SqlDataAdapter(sqlau, CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    Dim dtau As New DataTable
                    da.Fill(dtau)
                    ' Expects the just-updated row to be found; an empty result throws at Rows(0)
                    ' after the commit has already happened.
                    dtMonto.ImportRow(dtau.Rows(0))
                    bsMonto.Position = bsMonto.Find("LEGAJO", .txtLegajo.Text)
                End Using
                MuestraTotalesMonto()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Stored after the totals and message, and only when the dialog was accepted.
                _ultimo_monto = Decimal.Parse(.txtMonto.Text)
            End If
            .Close()
            ' After Dispose, the next access to the default instance builds a new dialog for the
            ' following edit.
            .Dispose()
        End With
    End Sub

End Class
