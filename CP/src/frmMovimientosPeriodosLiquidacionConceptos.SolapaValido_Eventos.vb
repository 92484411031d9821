' Handles the toolbar and keyboard events for the "Incluir" and "Valido" concept grids of a
' payroll period. Every database call is keyed by the year, month and settlement number that
' GetAnioPeriodo, GetMesPeriodo and GetLiquidacionPeriodo extract from txtPeriodo.Text, plus the
' concept code. Each action is gated by an oSeguridad permission check. After each database write,
' the in-memory table (dtIncluir or dtValido) is updated to match, totals are recomputed and the
' tab caption shows the new row count. Pressing Insert in any of the grids forwards to that grid's
' creation handler.
Imports System.Data.SqlClient

Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

#Region "TAB INCLUIR"
    ''' <summary>
    ''' Deletes every selected row of dgIncluir, first from the database and then from the grid, and
    ''' finally restores a sensible current row and refreshes the caption and totals.
    ''' </summary>
    Private Sub BorrarIncluirToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarIncluirToolStripButton5.Click
        ' When BORRAR returns False, this handler does nothing further.
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then

        ElseIf dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Dim intAnt As Integer
            ' Saves the current row index before rows disappear, so the cursor can be put back
            ' near the same spot afterwards.
            intAnt = dgIncluir.CurrentRow.Index
            Try
                For Each x As DataGridViewRow In dgIncluir.SelectedRows
                    oSJ_LIQUIDACIONES_CONCEPTOS_INCLUIR.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CInt(x.Cells("dgcIncluirCodigo").Value))

                    dgIncluir.Rows.Remove(x)
                    ' AcceptChanges drops rows marked as deleted, so the dtIncluir.Rows.Count used
                    ' for the caption below counts only the rows that remain.
                    dtIncluir.AcceptChanges()
                Next
                ' Example: the cursor was at index 5 and 4 rows remain (indices 0 to 3). Since 3 <
                ' 5, the last row (index 3) is selected. If 7 rows remained, index 5 would still
                ' exist and is reselected.
                If dgIncluir.Rows.Count - 1 >= intAnt Then
                    dgIncluir.CurrentCell = dgIncluir.Rows(intAnt).Cells(0)
                Else
                    If dgIncluir.Rows.Count > 0 Then
                        dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
                    End If
                End If
                If dtIncluir.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
                End If
                MuestraTotalesIncluir()
                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
#End Region

#Region "TAB VALIDO"
    ''' <summary>
    ''' Opens the concept dialog, inserts the entered concept for the current period, then reads the
    ''' stored row back into dtValido so the grid shows it as the database holds it.
    ''' </summary>
    Private Sub NuevoValidoToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoValidoToolStripButton1.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            With My.Forms.frmMovimientosPeriodosLiquidacionConceptosValido
                .ShowDialog()
                ' When cancelado is False, the user confirmed the dialog; otherwise nothing is
                ' written and the dialog is simply closed.
                If .cancelado = False Then
                    oSJ_LIQUIDACIONES_CONCEPTOS_VALIDO.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, .txtComentarios.Text)
                    ' The query re-reads just the row for this REGISTRO_CUIT, period and code, so
                    ' only the affected record is loaded instead of the whole table.
                    Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_VALIDO.SELECT_COMMAND & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = " & Integer.Parse(.txtCodigo.Text), CADENA_CONEXION_SQLSERVER)
                        Dim dtN As New DataTable
                        da.Fill(dtN)
                        ' Rows(0) requires the query to return the row that was just written.
                        ' ImportRow copies its values into dtValido.
                        dtValido.ImportRow(dtN.Rows(0))
                    End Using
                    MuestraTotalesValido()
                    ' Moves the binding cursor to the new row by its CODIGO. BindingSource.Find
                    ' returns -1 when there is no match.
                    bsValido.Position = bsValido.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    MuestraTotalesIncluir()
                End If
                ' Disposing the My.Forms default instance makes the next access create a fresh
                ' form, so values and disabled controls set here do not carry over to the next
                ' use.
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Edits the current dgValido row in the dialog, updates it in the database, then replaces the
    ''' grid row with a freshly read copy.
    ''' </summary>
    Private Sub ModificarValidoToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarValidoToolStripButton4.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            If IsNothing(dgValido.CurrentRow) Then Exit Sub
            With My.Forms.frmMovimientosPeriodosLiquidacionConceptosValido
                ' Fills the dialog with the current row's values so the user edits what is already
                ' stored.
                .txtCodigo.Text = dgValido.CurrentRow.Cells("dgcValidoCodigo").Value.ToString
                .txtDescripcion.Text = dgValido.CurrentRow.Cells("dgcValidoDescripcion").Value.ToString
                .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString
                ' The code and the search button are locked so the UPDATE and the re-read below
                ' use the same key as the row being replaced.
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False
                .ShowDialog()
                If .cancelado = False Then
                    ' The old row is removed and committed before the refreshed one is imported,
                    ' so the code appears only once in dtValido.
                    dgValido.Rows.Remove(dgValido.CurrentRow)
                    dtValido.AcceptChanges()
                    oSJ_LIQUIDACIONES_CONCEPTOS_VALIDO.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, .txtComentarios.Text)
                    Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_VALIDO.SELECT_COMMAND & " WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " AND CODIGO = " & Integer.Parse(.txtCodigo.Text), CADENA_CONEXION_SQLSERVER)
                        Dim dtN As New DataTable
                        da.Fill(dtN)
                        dtValido.ImportRow(dtN.Rows(0))
                    End Using
                    MuestraTotalesValido()
                    bsValido.Position = bsValido.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    MuestraTotalesIncluir()
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Incluir delete, but against the VALIDO table object, dgValido, dtValido and
    ''' the "Valido" tab.
    ''' </summary>
    Private Sub BorrarValidoToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarValidoToolStripButton5.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") = False Then

        ElseIf dgValido.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            Dim intAnt As Integer
            intAnt = dgValido.CurrentRow.Index
            Try
                For Each x As DataGridViewRow In dgValido.SelectedRows
                    oSJ_LIQUIDACIONES_CONCEPTOS_VALIDO.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CInt(x.Cells("dgcValidoCodigo").Value))

                    dgValido.Rows.Remove(x)
                    dtValido.AcceptChanges()
                Next
                ' Uses the same cursor rule as the Incluir delete: keep the saved index if it
                ' still exists, otherwise select the last remaining row.
                If dgValido.Rows.Count - 1 >= intAnt Then
                    dgValido.CurrentCell = dgValido.Rows(intAnt).Cells(0)
                Else
                    If dgValido.Rows.Count > 0 Then
                        dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
                    End If
                End If
                If dtValido.Rows.Count > 0 Then
                    TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                Else
                    TabControl1.TabPages("TabPageValido").Text = "Valido"
                End If
                MuestraTotalesValido()
                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

#End Region

    Private Sub dgActivo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgActivo.CellContentClick

    End Sub

    ''' <summary>
    ''' Pressing Insert in this grid calls NuevoActivoToolStripButton_Click. The KeyEventArgs is
    ''' accepted because it derives from EventArgs. The other KeyDown handlers below follow the same
    ''' pattern for their own grids.
    ''' </summary>
    Private Sub dgActivo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgActivo.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoActivoToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub dgImporte_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgImporte.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoImporteToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub dgIncluir_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgIncluir.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoIncluirToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub dgMonto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgMonto.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoMontoToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub dgPorcentaje_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPorcentaje.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoPorcentajeToolStripButton1_Click(sender, e)
        End If
    End Sub

    Private Sub dgPrecio_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPrecio.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoPrecioToolStripButton1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Insert in dgValido runs the same insert flow as NuevoValidoToolStripButton1_Click above.
    ''' </summary>
    Private Sub dgValido_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgValido.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoValidoToolStripButton1_Click(sender, e)
        End If
    End Sub
End Class
