' Handles the add, modify and delete toolbar buttons of three grids on this form, one each for
' percentage, amount and price concept rows of the period in txtPeriodo. Every handler first asks
' oSeguridad for MODIFICAR or BORRAR rights on the same module path, and does nothing when
' refused. Add and modify open a modal entry dialog, write through the matching
' oSJ_LIQUIDACIONES_CONCEPTOS_* object, then read the saved row back from SQL Server by its key
' and import it into the DataTable behind the grid (dtPorcentaje, dtImporte or dtPrecio). Delete
' loops over the selected grid rows, then restores the current cell, the tab caption count and the
' totals through the MuestraTotales* routines.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo
Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

    ''' <summary>
    ''' Adds a percentage concept. The dialog's default instance collects code, description,
    ''' percentage and comments; on confirmation the row is inserted, read back and shown in
    ''' dtPorcentaje.
    ''' </summary>
    Private Sub NuevoPorcentajeToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles NuevoPorcentajeToolStripButton1.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            With frmMovimientosPeriodosLiquidacionConceptosPorcentaje
                .ShowDialog()
                ' A False cancelado means the dialog was confirmed; on cancel nothing is written
                ' and the dialog is only closed and disposed below.
                If .cancelado = False Then
                    Dim fecha As DateTime = Date.Now
                    Try
                        ' Integer.Parse and Decimal.Parse run on the dialog text inside the Try,
                        ' so a non-numeric code or percentage throws before anything is written
                        ' and ends in the Catch message; Decimal.Parse reads separators in the
                        ' current culture.
                        oSJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                                                      Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text)
                        '--------------------------------------------------------------------------------------------------
                        Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE.SELECT_COMMAND &
                                                       " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                       " AND ANIO = @ANIO" &
                                                       " AND MES = @MES" &
                                                       " AND LIQUIDACION = @LIQUIDACION" &
                                                       " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                            ' The row is read back with the same key values the INSERT used plus
                            ' REGISTRO_CUIT, so the grid shows what SQL Server stored rather than
                            ' the typed text.
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim t As New DataTable
                            ' Fill leaves fetched rows Unchanged by default and ImportRow keeps
                            ' that state, so the new row carries no pending change in
                            ' dtPorcentaje.
                            da.Fill(t)
                            ' ImportRow copies values into columns with matching names. If the
                            ' SELECT finds no row, Rows(0) throws after the INSERT was already
                            ' sent, and the Catch shows the message with the grid not yet showing
                            ' the new row.
                            dtPorcentaje.ImportRow(t.Rows(0))
                        End Using
                        ' Totals are recomputed after the import so they include the new row.
                        MuestraTotalesPorcentaje()

                        ' Find returns the index of the first row whose CODIGO equals the new
                        ' code, which moves the grid selection onto the inserted row.
                        bsPorcentaje.Position = bsPorcentaje.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                        ' With four rows now in dtPorcentaje the caption reads "Porcentaje (4)".
                        TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' Closing and disposing the default instance makes the next access create a fresh
                ' dialog, so values typed here and the code box that the modify handlers disable
                ' do not carry over into the next add.
                .Close()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Modifies the current percentage row. The dialog is prefilled from the grid's current row,
    ''' saved with UPDATE, and the grid's copy is replaced by a freshly read one.
    ''' </summary>
    Private Sub ModificarPorcentajeToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ModificarPorcentajeToolStripButton4.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            ' On an empty grid there is no current row and the button does nothing.
            If Not IsNothing(dgPorcentaje.CurrentRow) Then
                With frmMovimientosPeriodosLiquidacionConceptosPorcentaje
                    ' A DBNull cell value turns into an empty string through ToString.
                    .txtCodigo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeCodigo").Value.ToString
                    .txtDescripcion.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeDescripcion").Value.ToString
                    ' The pattern keeps two to ten decimals with grouping; with comma grouping and
                    ' dot decimals, 1234.5 shows as "1,234.50" and 0.125 as "0.125", and
                    ' Decimal.Parse accepts the group separator when the text comes back.
                    .txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
                    .txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString

                    ' The code is the key for both the UPDATE and the re-read, so the code box and
                    ' the concept search are locked to keep the edit on the same row.
                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False

                    .ShowDialog()
                    If .cancelado = False Then
                        ' Removing the bound grid row and accepting changes drops the old row from
                        ' the table once the UPDATE has been sent.
                        Try
                        ' A bad number in the dialog throws here, before the grid is touched, so
                        ' the old row stays visible and only the error is shown.
                        oSJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text)
                        dgPorcentaje.Rows.Remove(dgPorcentaje.CurrentRow)
                        dtPorcentaje.AcceptChanges()
                        '----------------------------------------------------------------------------------------------------------------------
                        Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE.SELECT_COMMAND &
                                                       " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                       " AND ANIO = @ANIO" &
                                                       " AND MES = @MES" &
                                                       " AND LIQUIDACION = @LIQUIDACION" &
                                                       " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim t As New DataTable
                            da.Fill(t)
                            ' The fresh copy is appended at the end of dtPorcentaje, so its place
                            ' can differ from the old row's; Find below locates it again by
                            ' CODIGO.
                            dtPorcentaje.ImportRow(t.Rows(0))
                        End Using
                        bsPorcentaje.Position = bsPorcentaje.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                        ' The tab caption is not rewritten because one row was removed and one
                        ' added, leaving the count unchanged.
                        MuestraTotalesPorcentaje()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes every selected percentage row after confirmation, one database DELETE per row, then
    ''' restores selection, caption and totals.
    ''' </summary>
    Private Sub BorrarPorcentajeToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles BorrarPorcentajeToolStripButton5.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            Dim posicion As Integer
            ' Only whole selected rows count; a grid with just a current cell and no selected rows
            ' gets this message.
            If dgPorcentaje.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Button2 makes No the default answer; any result other than No proceeds, which with
            ' YesNo buttons means Yes. Three selected rows produce "eliminar 3 registros ?".
            If MessageBox.Show("Está seguro que desea eliminar " & dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' The current row index is saved before anything is removed, so the cursor can
                ' return near where it was.
                posicion = dgPorcentaje.CurrentRow.Index
                Try
                    For Each r As DataGridViewRow In dgPorcentaje.SelectedRows
                        ' Each row is deleted in the database before it leaves the grid; if one
                        ' DELETE throws, rows already handled are gone from both and the remaining
                        ' ones stay in both.
                        oSJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CType(r.Cells("dgcPorcentajeCodigo").Value, Integer))
                        dgPorcentaje.Rows.Remove(r)
                        ' A removed row stays in dtPorcentaje.Rows with RowState Deleted until
                        ' AcceptChanges, and Rows.Count still counts it, so accepting each time
                        ' keeps the caption count below correct.
                        dtPorcentaje.AcceptChanges()
                    Next

                    ' With five rows, current index 4, and rows 3 and 4 deleted, three rows
                    ' remain; 2 >= 4 fails, so the last row (index 2) becomes current. If every
                    ' row was deleted neither branch runs and no cell is set.
                    If dgPorcentaje.Rows.Count - 1 >= posicion Then
                        dgPorcentaje.CurrentCell = dgPorcentaje.Rows(posicion).Cells(0)
                    ElseIf dgPorcentaje.Rows.Count > 0 Then
                        dgPorcentaje.CurrentCell = dgPorcentaje.Rows(dgPorcentaje.Rows.Count - 1).Cells(0)
                    End If

                    ' The count is dropped from the caption when the table is empty, giving plain
                    ' "Porcentaje".
                    If dtPorcentaje.Rows.Count > 0 Then
                        TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
                    Else
                        TabControl1.TabPages.Item("TabPagePorcentaje").Text = "Porcentaje"
                    End If
                    ' Totals are recomputed once after all removals rather than per row.
                    MuestraTotalesPorcentaje()

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Modifies the current amount row the same way as the percentage version, through
    ''' oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE and dtImporte.
    ''' </summary>
    Private Sub ModificarImporteToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ModificarImporteToolStripButton4.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            If Not IsNothing(dgImporte.CurrentRow) Then
                With frmMovimientosPeriodosLiquidacionConceptosImporte
                    .txtCodigo.Text = dgImporte.CurrentRow.Cells("dgcImporteCodigo").Value.ToString
                    .txtDescripcion.Text = dgImporte.CurrentRow.Cells("dgcImporteDescripcion").Value.ToString
                    ' The same ten-decimal pattern shows the amount, so 1500 appears as "1,500.00"
                    ' and parses back to 1500 on save.
                    .txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
                    .txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString

                    ' Locking the code keeps the UPDATE and the re-read aimed at the row that was
                    ' opened.
                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False

                    .ShowDialog()
                    If .cancelado = False Then
                        Try
                        ' The UPDATE is sent before the grid row is removed, so a parse or
                        ' database error leaves dtImporte as it was.
                        oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtImporte.Text), .txtComentarios.Text)
                        dgImporte.Rows.Remove(dgImporte.CurrentRow)
                        ' AcceptChanges turns the grid removal into a real removal from dtImporte,
                        ' so the re-read copy below does not sit beside a Deleted copy of the same
                        ' code.
                        dtImporte.AcceptChanges()
                        '----------------------------------------------------------------------------------------------------------------------
                        Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE.SELECT_COMMAND &
                                                       " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                       " AND ANIO = @ANIO" &
                                                       " AND MES = @MES" &
                                                       " AND LIQUIDACION = @LIQUIDACION" &
                                                       " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim t As New DataTable
                            da.Fill(t)
                            ' The re-read row is imported Unchanged at the end of dtImporte; an
                            ' empty result makes Rows(0) throw after the UPDATE has gone through,
                            ' and the old row is already gone from the grid.
                            dtImporte.ImportRow(t.Rows(0))
                        End Using
                        ' Positioning by CODIGO puts the selection back on the edited row wherever
                        ' the import placed it.
                        bsImporte.Position = bsImporte.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                        MuestraTotalesImporte()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected amount rows, one DELETE per row keyed by the period values and the CInt
    ''' of each row's code cell.
    ''' </summary>
    Private Sub BorrarImporteToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles BorrarImporteToolStripButton4.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            Dim posicion As Integer
            If dgImporte.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Está seguro que desea eliminar " & dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' Index of the current row, kept for restoring the cursor after removal.
                posicion = dgImporte.CurrentRow.Index
                Try
                    For Each r As DataGridViewRow In dgImporte.SelectedRows
                        ' CInt on the cell value throws for a non-numeric or empty code, which
                        ' stops the loop and reaches the Catch with earlier rows already deleted.
                        oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CInt(r.Cells("dgcImporteCodigo").Value))
                        dgImporte.Rows.Remove(r)
                        dtImporte.AcceptChanges()
                    Next

                    ' Returns to the same index when enough rows remain, otherwise to the new last
                    ' row; an empty grid gets no current cell.
                    If dgImporte.Rows.Count - 1 >= posicion Then
                        dgImporte.CurrentCell = dgImporte.Rows(posicion).Cells(0)
                    ElseIf dgImporte.Rows.Count > 0 Then
                        dgImporte.CurrentCell = dgImporte.Rows(dgImporte.Rows.Count - 1).Cells(0)
                    End If

                    ' The caption shows the remaining count, e.g. "Importe (2)", or just "Importe"
                    ' once dtImporte is empty.
                    If dtImporte.Rows.Count > 0 Then
                        TabControl1.TabPages.Item("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
                    Else
                        TabControl1.TabPages.Item("TabPageImporte").Text = "Importe"
                    End If
                    MuestraTotalesImporte()

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a price concept through the price dialog, oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO and
    ''' dtPrecio, following the same insert, read back and import sequence as the percentage add.
    ''' </summary>
    Private Sub NuevoPrecioToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles NuevoPrecioToolStripButton1.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            With frmMovimientosPeriodosLiquidacionConceptosPrecio
                .ShowDialog()
                If .cancelado = False Then
                    Try
                    ' The entered price is parsed with Decimal.Parse in the current culture; text
                    ' such as "12,50" reads differently depending on which separator the culture
                    ' uses.
                    oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text),
                                                              Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text)
                    '----------------------------------------------------------------------------------------------------------------------
                    Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO.SELECT_COMMAND &
                                                   " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                   " AND ANIO = @ANIO" &
                                                   " AND MES = @MES" &
                                                   " AND LIQUIDACION = @LIQUIDACION" &
                                                   " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                        ' The lookup uses the parsed code again, so the row read back is the one
                        ' just inserted for this period.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                        Dim t As New DataTable
                        da.Fill(t)
                        ' Only the first returned row is imported; a missing row makes Rows(0)
                        ' throw after the INSERT has been sent.
                        dtPrecio.ImportRow(t.Rows(0))
                    End Using
                    MuestraTotalesPrecio()
                    ' Totals are refreshed before the selection moves, and Find places the current
                    ' row on the new CODIGO.
                    bsPrecio.Position = bsPrecio.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    ' The caption is rebuilt from the row count after the import, e.g. "Precio
                    ' (1)" for the first price row.
                    TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
                ' Disposing the default instance lets the next add or modify start from a new,
                ' empty dialog.
                .Close()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Modifies the current price row: prefills the dialog, locks the key, sends the UPDATE, and
    ''' swaps the grid row for a copy read back from SQL Server.
    ''' </summary>
    Private Sub ModificarPrecioToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ModificarPrecioToolStripButton4.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            If Not IsNothing(dgPrecio.CurrentRow) Then
                With frmMovimientosPeriodosLiquidacionConceptosPrecio
                    .txtCodigo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioCodigo").Value.ToString
                    .txtDescripcion.Text = dgPrecio.CurrentRow.Cells("dgcPrecioDescripcion").Value.ToString
                    ' A price of 2.125 shows as "2.125", since the pattern only forces the first
                    ' two decimals.
                    .txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
                    .txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString

                    .txtCodigo.Enabled = False
                    ' The concept search is disabled with the code box so the code cannot change
                    ' through a lookup either.
                    .cmdBuscarConcepto.Enabled = False

                    .ShowDialog()
                    If .cancelado = False Then
                        Try
                        ' Parsing and the UPDATE both happen before the grid row is removed, so
                        ' any failure leaves dtPrecio untouched.
                        oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text)
                        dgPrecio.Rows.Remove(dgPrecio.CurrentRow)
                        dtPrecio.AcceptChanges()
                        '----------------------------------------------------------------------------------------------------------------------
                        Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO.SELECT_COMMAND &
                                                       " WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                       " AND ANIO = @ANIO" &
                                                       " AND MES = @MES" &
                                                       " AND LIQUIDACION = @LIQUIDACION" &
                                                       " AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim t As New DataTable
                            da.Fill(t)
                            ' The fresh copy lands at the end of dtPrecio; Find below re-selects
                            ' it by CODIGO.
                            dtPrecio.ImportRow(t.Rows(0))
                        End Using
                        bsPrecio.Position = bsPrecio.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                        MuestraTotalesPrecio()
                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected price rows after confirmation, then restores the cursor, caption and
    ''' totals as the other delete handlers do.
    ''' </summary>
    Private Sub BorrarPrecioToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles BorrarPrecioToolStripButton5.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            Dim posicion As Integer
            If dgPrecio.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.No Then
                ' Read before the loop, since removing rows shifts the indexes that follow.
                posicion = dgPrecio.CurrentRow.Index
                Try
                    For Each r As DataGridViewRow In dgPrecio.SelectedRows
                        ' The database row goes first, then the grid row, so a failing DELETE
                        ' keeps that row and any later ones in both places.
                        oSJ_LIQUIDACIONES_CONCEPTOS_PRECIO.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CInt(r.Cells("dgcPrecioCodigo").Value))
                        dgPrecio.Rows.Remove(r)
                        dtPrecio.AcceptChanges()
                    Next

                    ' Two rows left and a saved index of 3 gives 1 >= 3 false, so index 1, the
                    ' last row, becomes current.
                    If dgPrecio.Rows.Count - 1 >= posicion Then
                        dgPrecio.CurrentCell = dgPrecio.Rows(posicion).Cells(0)
                    ElseIf dgPrecio.Rows.Count > 0 Then
                        dgPrecio.CurrentCell = dgPrecio.Rows(dgPrecio.Rows.Count - 1).Cells(0)
                    End If

                    ' The count is read after every AcceptChanges, so Deleted rows are no longer
                    ' included and an empty table gives plain "Precio".
                    If dtPrecio.Rows.Count > 0 Then
                        TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
                    Else
                        TabControl1.TabPages.Item("TabPagePrecio").Text = "Precio"
                    End If
                    MuestraTotalesPrecio()

                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

End Class
