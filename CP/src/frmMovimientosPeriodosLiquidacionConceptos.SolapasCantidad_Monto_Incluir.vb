' Handles the New, Modify and Delete toolbar buttons of three tabs on this form. Each tab edits
' one table of concept entries keyed by the year, month and liquidation number parsed from
' txtPeriodo, plus a concept code. Every handler first checks a permission through oSeguridad. For
' New and Modify it then opens a dialog form, writes through the matching
' oSJ_LIQUIDACIONES_CONCEPTOS_* object, and reads the saved row back with that object's
' SELECT_COMMAND, so the local DataTable (dtCantidad, dtMonto or dtIncluir) holds what the
' database now stores. Delete removes the selected rows from the database and then from the grid,
' one at a time. After a change the totals are refreshed, and New and Modify move the binding
' source to the row just saved.
Imports System.Windows.Forms
Imports System.Data
Imports System.Drawing
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo
Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

#Region "Variables Privadas"

#End Region

    Private Sub NuevoCantidadToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles NuevoCantidadToolStripButton1.Click
        ' New and Modify ask oSeguridad.MODIFICAR, while only the Delete handlers use BORRAR. A
        ' False answer ends the handler silently, with no message to the user.
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then
            Exit Sub
        End If

        ' The dialog is used through its default instance. Because it is disposed at the end, the
        ' next access creates a fresh one, so a New dialog never carries values or disabled fields
        ' left over from an earlier Modify.
        With frmMovimientosPeriodosLiquidacionConceptosCantidad
            .ShowDialog()
            ' cancelado is read after ShowDialog returns. When it is True nothing is written, and
            ' the dialog is only closed and disposed.
            If .cancelado = False Then

                ' Year, month and liquidation are parsed from txtPeriodo again on each call, so
                ' the period text must stay the same between this write and the reload below.
                ' Integer.Parse and Decimal.Parse throw if the dialog text is not a number.
                oSJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)

                ' The row is read back instead of being built from the dialog fields, so
                ' dtCantidad gets every column SELECT_COMMAND returns. The filter uses the same
                ' key as INSERT: the three period parts plus CODIGO.
                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD.SELECT_COMMAND & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                    Dim dr As DataTable = New DataTable
                    da.Fill(dr)
                    ' ImportRow copies the filled row into dtCantidad. If the query returns no
                    ' row, Rows(0) throws, and the INSERT above is already stored.
                    dtCantidad.ImportRow(dr.Rows(0))
                End Using

                MuestraTotalesCantidad()
                ' Find returns the index of the first row whose CODIGO matches, so the current row
                ' lands on the new entry wherever the binding's sort placed it.
                bsCantidad.Position = bsCantidad.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                ' The caption shows the new row count; for example, adding a fourth row gives
                ' "Cantidad (4)".
                TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            ' Close and Dispose run whether the dialog was accepted or cancelled.
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub ModificarCantidadToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ModificarCantidadToolStripButton4.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then
            Exit Sub
        End If

        ' Without a current row there is nothing to load into the dialog, so the click is ignored.
        If IsNothing(dgCantidad.CurrentRow) = True Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionConceptosCantidad

            .txtCodigo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadCodigo").Value.ToString
            .txtDescripcion.Text = dgCantidad.CurrentRow.Cells("dgcCantidadDescripcion").Value.ToString
            ' Format uses the current culture with group separators and two to ten decimals, so
            ' 1234.5 shows as "1,234.50" under comma grouping. Decimal.Parse later reads that text
            ' back, because its default style accepts group separators.
            .txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
            .txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString

            ' The code is the key for UPDATE and for the reload filter, so the code field and the
            ' concept search are locked while editing.
            .txtCodigo.Enabled = False
            .cmdBuscarConcepto.Enabled = False

            .ShowDialog()
            If .cancelado = False Then

                ' The old row leaves the grid before the write. Removing a bound grid row marks
                ' its DataRow as deleted, and AcceptChanges drops it from dtCantidad, so the
                ' reimport below leaves one row for this code.
                dgCantidad.Rows.Remove(dgCantidad.CurrentRow)
                dtCantidad.AcceptChanges()

                oSJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)

                ' Same reload as in the New handler, so the edited row shows what is now stored,
                ' including any columns the dialog does not edit.
                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD.SELECT_COMMAND & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                    Dim dr As DataTable = New DataTable
                    da.Fill(dr)
                    dtCantidad.ImportRow(dr.Rows(0))
                End Using

                ' Here the position is set before the totals are refreshed. The tab caption is not
                ' rewritten, since the row count ends up the same as before.
                bsCantidad.Position = bsCantidad.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                MuestraTotalesCantidad()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub BorrarCantidadToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles BorrarCantidadToolStripButton5.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then
            Exit Sub
        End If

        ' Delete works on SelectedRows rather than CurrentRow, so several rows can be removed at
        ' once. With none selected, the user is told and nothing changes.
        If dgCantidad.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Button2 makes No the default button, so pressing Enter does not delete anything.
        If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' The current index is saved before any removal, because removals shift indices and can
        ' clear the current row.
        Dim idx As Integer = dgCantidad.CurrentRow.Index

        Try

            ' Each row is deleted in the database first and then from the grid. If a DELETE
            ' throws, the loop stops: rows already handled stay deleted, and the rest remain in
            ' both places.
            For Each row As DataGridViewRow In dgCantidad.SelectedRows
                oSJ_LIQUIDACIONES_CONCEPTOS_CANTIDAD.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CInt(row.Cells("dgcCantidadCodigo").Value))
                dgCantidad.Rows.Remove(row)
                ' AcceptChanges after each removal drops the deleted DataRow, so
                ' dtCantidad.Rows.Count below counts only the rows that remain.
                dtCantidad.AcceptChanges()
            Next

            ' Keeps the cursor at the same index if that row still exists, otherwise on the last
            ' row. Example: five rows, current index 3, rows 3 and 4 deleted; three rows remain, 2
            ' >= 3 fails, so index 2 becomes current. With no rows left, no cell is set.
            If dgCantidad.Rows.Count - 1 >= idx Then
                dgCantidad.CurrentCell = dgCantidad.Rows(idx).Cells(0)
            Else
                If dgCantidad.Rows.Count > 0 Then
                    dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
                End If
            End If

            ' With no rows left, the count is dropped from the caption instead of showing zero.
            If dtCantidad.Rows.Count > 0 Then
                TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
            Else
                TabControl1.TabPages.Item("TabPageCantidad").Text = "Cantidad"
            End If

            MuestraTotalesCantidad()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub NuevoMontoToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles NuevoMontoToolStripButton1.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionConceptosMonto
            .ShowDialog()
            If .cancelado = False Then

                ' Same flow as the quantity New handler, but against the amount table, dtMonto and
                ' bsMonto. The dialog's txtMonto text is parsed as the decimal amount.
                oSJ_LIQUIDACIONES_CONCEPTOS_MONTO.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)

                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_MONTO.SELECT_COMMAND & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                    Dim dr As DataTable = New DataTable
                    da.Fill(dr)
                    dtMonto.ImportRow(dr.Rows(0))
                End Using

                MuestraTotalesMonto()
                bsMonto.Position = bsMonto.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                TabControl1.TabPages.Item("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub ModificarMontoToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ModificarMontoToolStripButton4.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then
            Exit Sub
        End If

        If IsNothing(dgMonto.CurrentRow) = True Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionConceptosMonto
            .txtCodigo.Text = dgMonto.CurrentRow.Cells("dgcMontoCodigo").Value.ToString
            .txtDescripcion.Text = dgMonto.CurrentRow.Cells("dgcMontoDescripcion").Value.ToString
            ' Same format as the quantity field, so up to ten decimals survive the round trip
            ' through the text box.
            .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
            .txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString

            .txtCodigo.Enabled = False
            .cmdBuscarConcepto.Enabled = False

            .ShowDialog()
            If .cancelado = False Then

                ' Same remove-then-reimport step as the quantity Modify, so dtMonto ends with a
                ' single row for this code.
                dgMonto.Rows.Remove(dgMonto.CurrentRow)
                dtMonto.AcceptChanges()

                oSJ_LIQUIDACIONES_CONCEPTOS_MONTO.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)

                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_MONTO.SELECT_COMMAND & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                    Dim dr As DataTable = New DataTable
                    da.Fill(dr)
                    dtMonto.ImportRow(dr.Rows(0))
                End Using

                MuestraTotalesMonto()
                bsMonto.Position = bsMonto.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                ' Unlike the quantity Modify, the caption is rewritten here, with a count that is
                ' unchanged.
                TabControl1.TabPages.Item("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub BorrarMontoToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles BorrarMontoToolStripButton5.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then
            Exit Sub
        End If

        If dgMonto.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        ' Saved before the loop for the same reason as in the quantity Delete.
        Dim idx As Integer = dgMonto.CurrentRow.Index

        Try

            ' Same per-row delete as the quantity tab: database first, then grid. Rows already
            ' handled stay deleted if a later DELETE fails.
            For Each row As DataGridViewRow In dgMonto.SelectedRows
                oSJ_LIQUIDACIONES_CONCEPTOS_MONTO.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CInt(row.Cells("dgcMontoCodigo").Value))
                dgMonto.Rows.Remove(row)
                dtMonto.AcceptChanges()
            Next

            ' Same cursor rule as the quantity tab: stay at the saved index if possible, otherwise
            ' move to the last remaining row.
            If dgMonto.Rows.Count - 1 >= idx Then
                dgMonto.CurrentCell = dgMonto.Rows(idx).Cells(0)
            Else
                If dgMonto.Rows.Count > 0 Then
                    dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
                End If
            End If

            If dtMonto.Rows.Count > 0 Then
                TabControl1.TabPages.Item("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
            Else
                TabControl1.TabPages.Item("TabPageMonto").Text = "Monto"
            End If

            MuestraTotalesMonto()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub NuevoIncluirToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles NuevoIncluirToolStripButton1.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionConceptosIncluir
            .ShowDialog()
            If .cancelado = False Then

                ' The include flag is True only when txtIncluir has index 1 selected. Any other
                ' index, including 0 or 2, is saved as False.
                oSJ_LIQUIDACIONES_CONCEPTOS_INCLUIR.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, IIf(.txtIncluir.SelectedIndex = 1, True, False), .txtComentarios.Text)

                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_INCLUIR.SELECT_COMMAND & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                    Dim dr As DataTable = New DataTable
                    da.Fill(dr)
                    dtIncluir.ImportRow(dr.Rows(0))
                End Using

                MuestraTotalesMonto()
                ' Moves the binding to the new entry by CODIGO, as on the other two tabs.
                bsIncluir.Position = bsIncluir.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                TabControl1.TabPages.Item("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' MuestraTotalesIncluir runs only after the user closes the confirmation box.
                MuestraTotalesIncluir()

            End If
            .Close()
            .Dispose()
        End With
    End Sub

    Private Sub ModificarIncluirToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ModificarIncluirToolStripButton4.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then
            Exit Sub
        End If

        If IsNothing(dgIncluir.CurrentRow) = True Then
            Exit Sub
        End If

        With frmMovimientosPeriodosLiquidacionConceptosIncluir
            .txtCodigo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirCodigo").Value.ToString
            .txtDescripcion.Text = dgIncluir.CurrentRow.Cells("dgcIncluirDescripcion").Value.ToString
            ' Loading maps True to index 1 and False to index 2, the inverse of the save rule, so
            ' an untouched False reloads as index 2 and saves back as False.
            .txtIncluir.SelectedIndex = IIf(CBool(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value), 1, 2)
            .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString

            ' The code and the concept search are locked, as in the other Modify handlers, because
            ' CODIGO keys the UPDATE.
            .txtCodigo.Enabled = False
            .cmdBuscarConcepto.Enabled = False

            .ShowDialog()
            If .cancelado = False Then

                ' The old row is removed and committed out of dtIncluir before the UPDATE, so the
                ' fresh copy imported below does not sit beside it.
                dgIncluir.Rows.Remove(dgIncluir.CurrentRow)
                dtIncluir.AcceptChanges()

                ' The same index-1 rule as in New decides the saved flag.
                oSJ_LIQUIDACIONES_CONCEPTOS_INCLUIR.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, IIf(.txtIncluir.SelectedIndex = 1, True, False), .txtComentarios.Text)

                Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_INCLUIR.SELECT_COMMAND & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                    Dim dr As DataTable = New DataTable
                    da.Fill(dr)
                    dtIncluir.ImportRow(dr.Rows(0))
                End Using

                MuestraTotalesMonto()
                bsIncluir.Position = bsIncluir.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                ' The caption is rewritten with the current count, which the edit leaves
                ' unchanged.
                TabControl1.TabPages.Item("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                MuestraTotalesIncluir()

            End If
            .Close()
            .Dispose()
        End With
    End Sub

End Class
