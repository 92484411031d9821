' Adds and deletes one employee record's (PARAMETRO_LEGAJO) monthly concept rows for the concept
' code in txtCodigo, with one tab, grid and DataTable per kind of value. Each Nuevo routine runs
' only after ValidaDatos succeeds, then opens a modal dialog set up with the legajo and code, and
' writes one row per month in the dialog's from–to range. Afterwards it reloads that tab's data,
' recomputes its totals and positions the binding source on the first inserted month. Each Borrar
' routine asks for confirmation, then deletes the selected grid rows one at a time from the
' database and the grid. It then commits the DataTable, restores a current cell, refreshes the tab
' caption's row count and recomputes the totals.
Imports GalteMex
Partial Public Class frmLegajos_conceptos_mensuales_por_legajo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Creates quantity rows for every month from the dialog's Desde period through its Hasta
    ''' period, inclusive, all with the same quantity and comments.
    ''' </summary>
    Private Sub NuevoCantidad()

        If ValidaDatos() Then
            ' The dialog receives the legajo and concept code before it is shown, and its fields
            ' are read only after ShowDialog returns.
            With frmLegajosConceptosMensualesPorLegajoCantidad
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .CODIGO = Integer.Parse(txtCodigo.Text)
                .ShowDialog()
                ' CANCELADO is read from the dialog after it closes; when it is True nothing is
                ' written and the grid is not reloaded.
                If Not .CANCELADO Then
                    ' Year and month are pulled from the dialog's period text boxes by
                    ' GetAnioPeriodo and GetMesPeriodo.
                    Dim AnioDesde As Short = GetAnioPeriodo(.txtDesde.Text)
                    Dim MesDesde As Short = GetMesPeriodo(.txtDesde.Text)
                    Dim AnioHasta As Short = GetAnioPeriodo(.txtHasta.Text)
                    Dim MesHasta As Short = GetMesPeriodo(.txtHasta.Text)
                    ' The loop count is the whole-month distance plus one, so both end months are
                    ' included; for example, Desde month 11 and Hasta month 2 of the next year
                    ' give a DateDiff of 3 and four iterations. If Hasta is earlier than Desde the
                    ' upper bound is below 1, so no rows are inserted, but the reload and the
                    ' saved message still run.
                    For i As Integer = 1 To DateDiff(DateInterval.Month, DateSerial(AnioDesde, MesDesde, 1), DateSerial(AnioHasta, MesHasta, 1)) + 1
                        ' DateSerial carries month overflow into the year, so MesDesde 11 with i =
                        ' 3 gives month 13, which becomes month 1 of AnioDesde + 1; Year and Month
                        ' then read the normalized values.
                        Dim p_ANIO As Short = Year(DateSerial(AnioDesde, MesDesde + i - 1, 1))
                        Dim p_MES As Short = Month(DateSerial(AnioDesde, MesDesde + i - 1, 1))
                        dtCantidad.NewRow()
                        ' Each month is a separate INSERT. The description comes from this form
                        ' and the quantity from the dialog. Decimal.Parse or Integer.Parse throw
                        ' on non-numeric text, and nothing here catches that, so months already
                        ' inserted stay written.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.INSERT(PARAMETRO_LEGAJO, p_ANIO, p_MES, Integer.Parse(txtCodigo.Text), txtDescripcion.Text, Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)
                    Next
                    ' The grid is reloaded from the database before the totals are recomputed, so
                    ' the totals include the new rows.
                    FillCantidad()
                    TotalizaBarraCantidad()
                    ' Find compares PERIODO with four-digit year, separator and two-digit month.
                    ' In a .NET custom format '/' is the current culture's date separator, so the
                    ' match depends on PERIODO being stored with that same separator.
                    bsCantidad.Position = bsCantidad.Find("PERIODO", Format(DateSerial(AnioDesde, MesDesde, 1), "yyyy/MM"))
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' The dialog is closed and disposed whether or not it was cancelled.
                .Close()
                .Dispose()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Same flow as NuevoCantidad, but it writes monthly amounts taken from the dialog's txtMonto
    ''' into the amount table.
    ''' </summary>
    Private Sub NuevoMonto()

        If ValidaDatos() Then
            With frmLegajosConceptosMensualesPorLegajoMonto
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .CODIGO = Integer.Parse(txtCodigo.Text)
                .ShowDialog()
                If Not .CANCELADO Then
                    Dim AnioDesde As Short = GetAnioPeriodo(.txtDesde.Text)
                    Dim MesDesde As Short = GetMesPeriodo(.txtDesde.Text)
                    Dim AnioHasta As Short = GetAnioPeriodo(.txtHasta.Text)
                    Dim MesHasta As Short = GetMesPeriodo(.txtHasta.Text)
                    ' Inclusive month count, as in NuevoCantidad: the difference in months plus
                    ' one.
                    For i As Integer = 1 To DateDiff(DateInterval.Month, DateSerial(AnioDesde, MesDesde, 1), DateSerial(AnioHasta, MesHasta, 1)) + 1
                        Dim p_ANIO As Short = Year(DateSerial(AnioDesde, MesDesde + i - 1, 1))
                        Dim p_MES As Short = Month(DateSerial(AnioDesde, MesDesde + i - 1, 1))
                        ' The amount is parsed as Decimal on every iteration. Invalid text throws
                        ' after earlier months were already inserted.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO.INSERT(PARAMETRO_LEGAJO, p_ANIO, p_MES, Integer.Parse(txtCodigo.Text), txtDescripcion.Text, Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)
                    Next
                    FillMonto()
                    TotalizaBarraMonto()
                    ' Selects the first month of the inserted range in the amount grid, matched on
                    ' the yyyy/MM period text.
                    bsMonto.Position = bsMonto.Find("PERIODO", Format(DateSerial(AnioDesde, MesDesde, 1), "yyyy/MM"))
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                .Close()
                .Dispose()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Same flow as NuevoCantidad, but the valid-month rows carry no numeric value, only the
    ''' legajo, period, code, description and comments.
    ''' </summary>
    Private Sub NuevoValido()

        If ValidaDatos() Then
            With frmLegajosConceptosMensualesPorLegajoValido
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .CODIGO = Integer.Parse(txtCodigo.Text)
                .ShowDialog()
                If Not .CANCELADO Then
                    Dim AnioDesde As Short = GetAnioPeriodo(.txtDesde.Text)
                    Dim MesDesde As Short = GetMesPeriodo(.txtDesde.Text)
                    Dim AnioHasta As Short = GetAnioPeriodo(.txtHasta.Text)
                    Dim MesHasta As Short = GetMesPeriodo(.txtHasta.Text)
                    ' One INSERT per month in the inclusive range, counted as in NuevoCantidad.
                    For i As Integer = 1 To DateDiff(DateInterval.Month, DateSerial(AnioDesde, MesDesde, 1), DateSerial(AnioHasta, MesHasta, 1)) + 1
                        Dim p_ANIO As Short = Year(DateSerial(AnioDesde, MesDesde + i - 1, 1))
                        Dim p_MES As Short = Month(DateSerial(AnioDesde, MesDesde + i - 1, 1))
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.INSERT(PARAMETRO_LEGAJO, p_ANIO, p_MES, Integer.Parse(txtCodigo.Text), txtDescripcion.Text, .txtComentarios.Text)
                    Next
                    FillValido()
                    TotalizaBarraValido()
                    ' Positions the Valido grid on the first month of the range.
                    bsValido.Position = bsValido.Find("PERIODO", Format(DateSerial(AnioDesde, MesDesde, 1), "yyyy/MM"))
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                .Close()
                .Dispose()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick a concept and fills the code and description boxes.
    ''' </summary>
    Private Sub cmdBuscarConcepto_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuscarConcepto.Click
        Dim codigo As Integer = mSJBuscar_archivos_concepto.SJ_Buscar_concepto()
        ' A returned code of 0 is treated as no selection, and the boxes are left unchanged.
        If codigo <> 0 Then
            txtCodigo.Text = codigo.ToString
            txtDescripcion.Text = oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(codigo)
            ' Focusing the code box and then sending a Tab moves focus out of it, as if the user
            ' had typed the code and tabbed away.
            txtCodigo.Focus()
            SendKeys.Send("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected price rows for the current legajo and concept code, one database call
    ''' per row.
    ''' </summary>
    Private Sub BorrarPrecio()

        ' With no selected rows there is nothing to key the deletes on, so it stops here.
        If dgPrecio.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Button2 makes No the default answer, so pressing Enter cancels the delete.
        If MessageBox.Show("Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The current row index is saved before any removal so the cursor can return near the same
        ' place afterwards.
        Dim r As Integer = dgPrecio.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgPrecio.SelectedRows()
                ' Each delete is keyed by legajo, the year and month parsed from the row's period
                ' cell, and the concept code in txtCodigo. If a call throws, the rows already
                ' handled stay deleted and the remaining rows are left in place.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO.DELETE(PARAMETRO_LEGAJO, GetAnioPeriodo(row.Cells("dgcPeriodoPrecio").Value.ToString), GetMesPeriodo(row.Cells("dgcPeriodoPrecio").Value.ToString), Integer.Parse(txtCodigo.Text))
                ' The row is removed from the grid right after its database delete succeeds, so
                ' the grid only drops rows that were actually deleted.
                dgPrecio.Rows.Remove(row)
            Next
            ' AcceptChanges commits the rows the grid removal marked as deleted, so
            ' dtPrecio.Rows.Count below no longer counts them.
            dtPrecio.AcceptChanges()
            ' Keeps the old index if it still exists, otherwise selects the last row. For example,
            ' with 5 rows and the current index at 4, deleting 2 rows leaves 3, so row 2 becomes
            ' current. If no rows remain, nothing is selected.
            If dgPrecio.Rows.Count - 1 >= r Then
                dgPrecio.CurrentCell = dgPrecio.Rows(r).Cells(0)
            ElseIf dgPrecio.Rows.Count > 0 Then
                dgPrecio.CurrentCell = dgPrecio.Rows(dgPrecio.Rows.Count - 1).Cells(0)
            End If
            ' The tab caption shows the remaining row count in parentheses, or the plain name when
            ' the table is empty.
            If dtPrecio.Rows.Count > 0 Then
                tc.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
            Else
                tc.TabPages("TabPagePrecio").Text = "Precio"
            End If
            ' The tab totals and the status bar totals are recomputed after the deletions.
            TotalizaSolapaPrecio()
            TotalizaBarraPrecio()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." + vbCrLf + vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same deletion flow as BorrarPrecio, applied to the Importe grid, DataTable and tab.
    ''' </summary>
    Private Sub BorrarImporte()

        If dgImporte.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim r As Integer = dgImporte.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgImporte.SelectedRows()
                ' The period used as the delete key is read from the dgcPeriodoImporte cell of
                ' each selected row.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.DELETE(PARAMETRO_LEGAJO, GetAnioPeriodo(row.Cells("dgcPeriodoImporte").Value.ToString), GetMesPeriodo(row.Cells("dgcPeriodoImporte").Value.ToString), Integer.Parse(txtCodigo.Text))
                dgImporte.Rows.Remove(row)
            Next
            ' Commits the grid removals so the row count used for the caption excludes the deleted
            ' rows.
            dtImporte.AcceptChanges()
            If dgImporte.Rows.Count - 1 >= r Then
                dgImporte.CurrentCell = dgImporte.Rows(r).Cells(0)
            ElseIf dgImporte.Rows.Count > 0 Then
                dgImporte.CurrentCell = dgImporte.Rows(dgImporte.Rows.Count - 1).Cells(0)
            End If
            If dtImporte.Rows.Count > 0 Then
                tc.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
            Else
                tc.TabPages("TabPageImporte").Text = "Importe"
            End If
            TotalizaSolapaImporte()
            TotalizaBarraImporte()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." + vbCrLf + vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same deletion flow as BorrarPrecio, applied to the Porcentaje grid, DataTable and tab.
    ''' </summary>
    Private Sub BorrarPorcentaje()

        If dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim r As Integer = dgPorcentaje.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgPorcentaje.SelectedRows()
                ' One database delete per selected row, keyed as in BorrarPrecio, using the
                ' dgcPeriodoPorcentaje cell.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.DELETE(PARAMETRO_LEGAJO, GetAnioPeriodo(row.Cells("dgcPeriodoPorcentaje").Value.ToString), GetMesPeriodo(row.Cells("dgcPeriodoPorcentaje").Value.ToString), Integer.Parse(txtCodigo.Text))
                dgPorcentaje.Rows.Remove(row)
            Next
            dtPorcentaje.AcceptChanges()
            ' Restores the previous index, or the last row if the list got shorter than that
            ' index.
            If dgPorcentaje.Rows.Count - 1 >= r Then
                dgPorcentaje.CurrentCell = dgPorcentaje.Rows(r).Cells(0)
            ElseIf dgPorcentaje.Rows.Count > 0 Then
                dgPorcentaje.CurrentCell = dgPorcentaje.Rows(dgPorcentaje.Rows.Count - 1).Cells(0)
            End If
            If dtPorcentaje.Rows.Count > 0 Then
                tc.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
            Else
                tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
            End If
            TotalizaSolapaPorcentaje()
            TotalizaBarraPorcentaje()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." + vbCrLf + vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same deletion flow as BorrarPrecio, applied to the Incluir grid, DataTable and tab.
    ''' </summary>
    Private Sub BorrarIncluir()

        If dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim r As Integer = dgIncluir.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgIncluir.SelectedRows()
                ' The period for each delete comes from the dgcPeriodoIncluir cell of the row
                ' being removed.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.DELETE(PARAMETRO_LEGAJO, GetAnioPeriodo(row.Cells("dgcPeriodoIncluir").Value.ToString), GetMesPeriodo(row.Cells("dgcPeriodoIncluir").Value.ToString), Integer.Parse(txtCodigo.Text))
                dgIncluir.Rows.Remove(row)
            Next
            dtIncluir.AcceptChanges()
            If dgIncluir.Rows.Count - 1 >= r Then
                dgIncluir.CurrentCell = dgIncluir.Rows(r).Cells(0)
            ElseIf dgIncluir.Rows.Count > 0 Then
                dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
            End If
            ' The caption count is taken from dtIncluir after AcceptChanges, so deleted rows are
            ' not counted.
            If dtIncluir.Rows.Count > 0 Then
                tc.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
            Else
                tc.TabPages("TabPageIncluir").Text = "Incluir"
            End If
            TotalizaSolapaIncluir()
            TotalizaBarraIncluir()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." + vbCrLf + vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same deletion flow as BorrarPrecio, for the quantity rows created by NuevoCantidad.
    ''' </summary>
    Private Sub BorrarCantidad()

        If dgCantidad.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim r As Integer = dgCantidad.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgCantidad.SelectedRows()
                ' Each selected quantity row is deleted by legajo, period and concept code before
                ' it is removed from the grid.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.DELETE(PARAMETRO_LEGAJO, GetAnioPeriodo(row.Cells("dgcPeriodoCantidad").Value.ToString), GetMesPeriodo(row.Cells("dgcPeriodoCantidad").Value.ToString), Integer.Parse(txtCodigo.Text))
                dgCantidad.Rows.Remove(row)
            Next
            dtCantidad.AcceptChanges()
            If dgCantidad.Rows.Count - 1 >= r Then
                dgCantidad.CurrentCell = dgCantidad.Rows(r).Cells(0)
            ElseIf dgCantidad.Rows.Count > 0 Then
                dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
            End If
            If dtCantidad.Rows.Count > 0 Then
                tc.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
            Else
                tc.TabPages("TabPageCantidad").Text = "Cantidad"
            End If
            ' The totals are recomputed from the remaining rows after the caption is updated.
            TotalizaSolapaCantidad()
            TotalizaBarraCantidad()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." + vbCrLf + vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same deletion flow as BorrarPrecio, for the amount rows created by NuevoMonto.
    ''' </summary>
    Private Sub BorrarMonto()

        If dgMonto.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim r As Integer = dgMonto.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgMonto.SelectedRows()
                ' Each delete uses the dgcPeriodoMonto cell, split into year and month, together
                ' with the legajo and txtCodigo.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO.DELETE(PARAMETRO_LEGAJO, GetAnioPeriodo(row.Cells("dgcPeriodoMonto").Value.ToString), GetMesPeriodo(row.Cells("dgcPeriodoMonto").Value.ToString), Integer.Parse(txtCodigo.Text))
                dgMonto.Rows.Remove(row)
            Next
            dtMonto.AcceptChanges()
            ' Same cursor rule as the other Borrar routines: keep the saved index if it is still
            ' valid, else the last row.
            If dgMonto.Rows.Count - 1 >= r Then
                dgMonto.CurrentCell = dgMonto.Rows(r).Cells(0)
            ElseIf dgMonto.Rows.Count > 0 Then
                dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
            End If
            If dtMonto.Rows.Count > 0 Then
                tc.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
            Else
                tc.TabPages("TabPageMonto").Text = "Monto"
            End If
            ' The Monto tab and bar totals are refreshed only when every delete succeeded, since
            ' an exception jumps straight to the Catch.
            TotalizaSolapaMonto()
            TotalizaBarraMonto()
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." + vbCrLf + vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
