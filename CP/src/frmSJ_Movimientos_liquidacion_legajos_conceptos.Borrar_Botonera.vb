' Implements the delete actions for the Monto, Porcentaje, Precio and Valido tabs, and the toolbar
' handlers that send each button to the routine for the selected tab. Each delete routine checks
' the same gates in the same order: delete permission, ValidaDatos, a non-empty row selection, a
' liquidation period that is not closed, and a confirmation that defaults to No. It then deletes
' each selected grid row in the database, keyed by the year, month and liquidation parsed from
' txtPeriodo, the legajo cell and the concept code in txtCodigo. Afterwards it finalizes the
' backing DataTable, restores the current cell, refreshes the tab caption count and recomputes the
' totals. The toolbar handlers rely on tc.SelectedIndex following one fixed tab order: Activo,
' Importe, Porcentaje, Precio, Cantidad, Monto, Incluir, Valido.
Imports System.Data.SqlClient
Imports GalteMex
Imports TellaNo
Imports Melrilia_Logger

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

#Region "LIQUIDACION"
    ' BORRAR 
#Region "BORRAR"

#Region "BORRAR MONTO"

    ''' <summary>
    ''' Deletes the selected Monto rows for the concept in txtCodigo and the period in txtPeriodo,
    ''' then resyncs the grid, caption and totals. Every guard before the Try exits quietly or with
    ''' a message, so nothing is deleted unless all of them pass.
    ''' </summary>
    Private Sub BorrarMonto()
        ' The routine stops here whenever the permission check does not return exactly True,
        ' before any validation or database access.
        If Not (oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True) Then
            Exit Sub
        End If
        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Me.dgMonto.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The period is split into year, month and liquidation number with the same helpers used
        ' for the deletes, so the closed check always applies to the period being deleted from.
        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter cancels. The
        ' prompt shows the number of selected rows, for example "eliminar 3 registros".
        If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The current row position is captured before any rows are removed, so it can be used as
        ' the target when the cursor is restored after the loop.
        Dim index As Integer = dgMonto.CurrentRow.Index

        Try
            For Each fila As DataGridViewRow In Me.dgMonto.SelectedRows
                ' Each row gets its own connection and transaction, and the transaction is
                ' committed before the grid row is removed. The grid therefore only loses rows
                ' whose delete was committed. If an exception stops the loop, rows deleted on
                ' earlier passes stay deleted in both the database and the grid.
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim trn As SqlTransaction = cn.BeginTransaction
                    ' Integer.Parse runs once for each row as an argument, before DELETE executes.
                    ' A code that does not parse therefore throws on the first row, before any
                    ' delete, and the Catch reports it.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.DELETE(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), fila.Cells.Item("dgcMontoLegajo").Value, Integer.Parse(txtCodigo.Text))
                    trn.Commit()
                End Using
                Me.dgMonto.Rows.Remove(fila)
            Next fila

            ' Rows marked deleted in dtMonto leave its Rows collection here, so the count used for
            ' the caption below covers only the remaining rows.
            dtMonto.AcceptChanges()

            ' The same position is kept when it still exists; otherwise the cursor moves to the
            ' last row. Example: current index 9 of 10 rows, with 3 deleted, leaves 7 rows; 6 >= 9
            ' is false, so the cursor goes to row 6. With index 2, row 2 stays current. With 0
            ' rows, no cell is set.
            If dgMonto.Rows.Count - 1 >= index Then
                dgMonto.CurrentCell = dgMonto.Rows(index).Cells(0)
            ElseIf dgMonto.Rows.Count > 0 Then
                dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
            End If

            ' The caption shows the remaining row count, for example "Monto (5)" with five rows
            ' left, and plain "Monto" when none remain.
            If dtMonto.Rows.Count > 0 Then
                tc.TabPages("TabPageMonto").Text = "Monto (" + dtMonto.Rows.Count.ToString + ")"
            Else
                tc.TabPages("TabPageMonto").Text = "Monto"
            End If

            ' Totals are recomputed only after the deletions and the table update, so they reflect
            ' what is left.
            MuestraTotalesMonto()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The exception text is appended after a blank line. Any rows removed before the
            ' failure are not restored.
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "BORRAR PORCENTAJE"

    ''' <summary>
    ''' Follows the same gate order and post-delete refresh as BorrarMonto, but for the Porcentaje
    ''' grid, dtPorcentaje and the Porcentaje tab.
    ''' </summary>
    Private Sub BorrarPorcentaje()
        If Not (oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True) Then
            Exit Sub
        End If
        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Me.dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgPorcentaje.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The position is captured before removal and is used after the loop the same way as in
        ' BorrarMonto.
        Dim index As Integer = dgPorcentaje.CurrentRow.Index

        Try
            ' Here DELETE takes no transaction argument, so each row's delete is a separate call.
            ' The grid row is removed only after that call returns without throwing.
            For Each fila As DataGridViewRow In Me.dgPorcentaje.SelectedRows
                ' The legajo comes from the dgcPorcentajeLegajo cell and is passed as its raw cell
                ' value. The concept code is parsed again on every pass.
                oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), fila.Cells.Item("dgcPorcentajeLegajo").Value, Integer.Parse(txtCodigo.Text))
                Me.dgPorcentaje.Rows.Remove(fila)
            Next fila

            dtPorcentaje.AcceptChanges()

            If dgPorcentaje.Rows.Count - 1 >= index Then
                dgPorcentaje.CurrentCell = dgPorcentaje.Rows(index).Cells(0)
            ElseIf dgPorcentaje.Rows.Count > 0 Then
                dgPorcentaje.CurrentCell = dgPorcentaje.Rows(dgPorcentaje.Rows.Count - 1).Cells(0)
            End If

            ' Example: with 2 rows left the caption reads "Porcentaje (2)"; with 0 it reads
            ' "Porcentaje".
            If dtPorcentaje.Rows.Count > 0 Then
                tc.TabPages("TabPagePorcentaje").Text = "Porcentaje (" + dtPorcentaje.Rows.Count.ToString + ")"
            Else
                tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
            End If

            MuestraTotalesPorcentaje()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "BORRAR PRECIO"

    ''' <summary>
    ''' Handles deletion for the Precio tab, with the same guards, confirmation and refresh sequence
    ''' as BorrarMonto, operating on dgPrecio, dtPrecio and the Precio tab.
    ''' </summary>
    Private Sub BorrarPrecio()
        If Not (oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True) Then
            Exit Sub
        End If
        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Me.dgPrecio.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim index As Integer = dgPrecio.CurrentRow.Index

        Try
            ' Like BorrarPorcentaje, each row is deleted through a single call with no transaction
            ' passed from here. A grid row is removed only after its delete call succeeds.
            For Each fila As DataGridViewRow In Me.dgPrecio.SelectedRows
                oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), fila.Cells.Item("dgcPrecioLegajo").Value, Integer.Parse(txtCodigo.Text))
                Me.dgPrecio.Rows.Remove(fila)
            Next fila

            dtPrecio.AcceptChanges()

            ' If the saved index is past the new end, for example index 4 with 3 rows left, the
            ' cursor moves to the last row, which is row 2.
            If dgPrecio.Rows.Count - 1 >= index Then
                dgPrecio.CurrentCell = dgPrecio.Rows(index).Cells(0)
            ElseIf dgPrecio.Rows.Count > 0 Then
                dgPrecio.CurrentCell = dgPrecio.Rows(dgPrecio.Rows.Count - 1).Cells(0)
            End If

            If dtPrecio.Rows.Count > 0 Then
                tc.TabPages("TabPagePrecio").Text = "Precio (" + dtPrecio.Rows.Count.ToString + ")"
            Else
                tc.TabPages("TabPagePrecio").Text = "Precio"
            End If

            MuestraTotalesPrecio()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "BORRAR VALIDO"

    ''' <summary>
    ''' Handles deletion for the Valido tab. Like BorrarMonto, it opens one connection and
    ''' transaction for each selected row, then refreshes dgValido, dtValido, the Valido tab caption
    ''' and the totals.
    ''' </summary>
    Private Sub BorrarValido()
        If Not (oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO") = True) Then
            Exit Sub
        End If
        If Not ValidaDatos() Then
            Exit Sub
        End If

        If Me.dgValido.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim index As Integer = dgValido.CurrentRow.Index

        Try
            For Each fila As DataGridViewRow In Me.dgValido.SelectedRows
                ' The commit happens before the grid row is removed, so a failed delete leaves
                ' that row visible and ends the loop through the Catch.
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim trn As SqlTransaction = cn.BeginTransaction
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.DELETE(trn, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), fila.Cells.Item("dgcValidoLegajo").Value, Integer.Parse(txtCodigo.Text))
                    trn.Commit()
                End Using
                Me.dgValido.Rows.Remove(fila)
            Next fila

            dtValido.AcceptChanges()

            If dgValido.Rows.Count - 1 >= index Then
                dgValido.CurrentCell = dgValido.Rows(index).Cells(0)
            ElseIf dgValido.Rows.Count > 0 Then
                dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
            End If

            ' Example: with 1 row left the caption reads "Valido (1)"; with none it reads
            ' "Valido".
            If dtValido.Rows.Count > 0 Then
                tc.TabPages("TabPageValido").Text = "Valido (" + dtValido.Rows.Count.ToString + ")"
            Else
                tc.TabPages("TabPageValido").Text = "Valido"
            End If

            MuestraTotalesValido()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

#Region "BOTONERA"

    ''' <summary>
    ''' Creates a new entry on the active tab. Index 0 maps to Activo through index 7 to Valido, and
    ''' any other index does nothing. Adding or reordering tabs means updating this Select Case and
    ''' every handler below in step.
    ''' </summary>
    Private Sub NuevoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 0
                NuevoActivo()
            Case 1
                NuevoImporte()
            Case 2
                NuevoPorcentaje()
            Case 3
                NuevoPrecio()
            Case 4
                NuevoCantidad()
            Case 5
                NuevoMonto()
            Case 6
                NuevoIncluir()
            Case 7
                NuevoValido()
        End Select
    End Sub

    ''' <summary>
    ''' Routes Modificar to the edit routine of the selected tab, using the same index order as
    ''' NuevoToolStripButton_Click.
    ''' </summary>
    Private Sub ModificarToolStripButton_Click_1(sender As Object, e As EventArgs) Handles ModificarToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 0
                ModificarActivo()
            Case 1
                ModificarImporte()
            Case 2
                ModificarPorcentaje()
            Case 3
                ModificarPrecio()
            Case 4
                ModificarCantidad()
            Case 5
                ModificarMonto()
            Case 6
                ModificarIncluir()
            Case 7
                ModificarValido()
        End Select
    End Sub

    ''' <summary>
    ''' Routes Borrar to the delete routine of the selected tab. Indexes 2, 3, 5 and 7 reach
    ''' BorrarPorcentaje, BorrarPrecio, BorrarMonto and BorrarValido above.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 0
                BorrarActivo()
            Case 1
                BorrarImporte()
            Case 2
                BorrarPorcentaje()
            Case 3
                BorrarPrecio()
            Case 4
                BorrarCantidad()
            Case 5
                BorrarMonto()
            Case 6
                BorrarIncluir()
            Case 7
                BorrarValido()
        End Select
    End Sub

    ''' <summary>
    ''' Before adding a group, the concept code must be present, must parse as an Integer and must
    ''' exist in the concepts table. Each failure shows an error and returns focus to txtCodigo, so
    ''' the tab routines only run with a known concept.
    ''' </summary>
    Private Sub AgregarGrupoToolStripButton2_Click(sender As Object, e As EventArgs) Handles AgregarGrupoToolStripButton2.Click
        If txtCodigo.Text = "" Then
            MostrarError("Indique el código.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim code As Integer
        ' TryParse is used here instead of Integer.Parse, so text such as "12a" produces the
        ' "Código inválido." message rather than an exception.
        If Not Integer.TryParse(txtCodigo.Text, code) Then
            MostrarError("Código inválido.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The parsed value is passed to the existence check, so a code like "007" is looked up as
        ' 7.
        If Not oSJ_TABLA_CONCEPTOS.EXISTE(code) Then
            MostrarError("Código inexistente.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' The tab routines are reached only after all three checks pass, and they follow the same
        ' index order as the other toolbar handlers.
        Select Case tc.SelectedIndex
            Case 0
                AgregarGrupoActivo()
            Case 1
                AgregarGrupoImporte()
            Case 2
                AgregarGrupoPorcentaje()
            Case 3
                AgregarGrupoPrecio()
            Case 4
                AgregarGrupoCantidad()
            Case 5
                AgregarGrupoMonto()
            Case 6
                AgregarGrupoIncluir()
            Case 7
                AgregarGrupoValido()
        End Select
    End Sub

    ''' <summary>
    ''' Importing from another period runs the same three code checks as adding a group, in the same
    ''' order, before dispatching by tab.
    ''' </summary>
    Private Sub DesdeOtroPeríodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesdeOtroPeríodoToolStripMenuItem.Click
        If txtCodigo.Text = "" Then
            MostrarError("Indique el código.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If

        Dim code As Integer
        If Not Integer.TryParse(txtCodigo.Text, code) Then
            MostrarError("Código inválido.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If

        'Verifica que el concepto exista antes de importar:
        If Not oSJ_TABLA_CONCEPTOS.EXISTE(code) Then
            MostrarError("Código inexistente.", "MOVIMIENTOS > LIQUIDACION > CONCEPTOS", "", Nothing)
            txtCodigo.Focus()
            Exit Sub
        End If

        ' Index 0 calls ImportarDesdeOtroPeríodoActivo, whose name contains the accented í, while
        ' the other seven use the unaccented Periodo spelling.
        Select Case tc.SelectedIndex
            Case 0
                ImportarDesdeOtroPeríodoActivo()
            Case 1
                ImportarDesdeOtroPeriodoImporte()
            Case 2
                ImportarDesdeOtroPeriodoPorcentaje()
            Case 3
                ImportarDesdeOtroPeriodoPrecio()
            Case 4
                ImportarDesdeOtroPeriodoCantidad()
            Case 5
                ImportarDesdeOtroPeriodoMonto()
            Case 6
                ImportarDesdeOtroPeriodoIncluir()
            Case 7
                ImportarDesdeOtroPeriodoValido()
        End Select
    End Sub

    ''' <summary>
    ''' Excel import dispatches straight to the tab routine. Unlike the two handlers above, it
    ''' performs no concept-code check here.
    ''' </summary>
    Private Sub DesdePlanillaExcelToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles DesdePlanillaExcelToolStripMenuItem.Click
        Select Case tc.SelectedIndex
            Case 0
                ImportarDesdeExcelActivo()
            Case 1
                ImportarDesdeExcelImporte()
            Case 2
                ImportarDesdeExcelPorcentaje()
            Case 3
                ImportarDesdeExcelPrecio()
            Case 4
                ImportarDesdeExcelCantidad()
            Case 5
                ImportarDesdeExcelMonto()
            Case 6
                ImportarDesdeExcelIncluir()
            Case 7
                ImportarDesdeExcelValido()
        End Select
    End Sub

    ''' <summary>
    ''' Importing from a recibo also dispatches by tab with no code validation here, following the
    ''' same index order.
    ''' </summary>
    Private Sub DesdeUnReciboToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles DesdeUnReciboToolStripMenuItem.Click
        Select Case tc.SelectedIndex
            Case 0
                ImportarDesdeReciboActivo()
            Case 1
                ImportarDesdeReciboImporte()
            Case 2
                ImportarDesdeReciboPorcentaje()
            Case 3
                ImportarDesdeReciboPrecio()
            Case 4
                ImportarDesdeReciboCantidad()
            Case 5
                ImportarDesdeReciboMonto()
            Case 6
                ImportarDesdeReciboIncluir()
            Case 7
                ImportarDesdeReciboValido()
        End Select
    End Sub

    ''' <summary>
    ''' Printing dispatches by tab index. Any index outside 0 to 7 does nothing.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        Select Case tc.SelectedIndex
            Case 0
                ImprimirActivo()
            Case 1
                ImprimirImporte()
            Case 2
                ImprimirPorcentaje()
            Case 3
                ImprimirPrecio()
            Case 4
                ImprimirCantidad()
            Case 5
                ImprimirMonto()
            Case 6
                ImprimirIncluir()
            Case 7
                ImprimirValido()
        End Select
    End Sub

    ''' <summary>
    ''' Exporting to Excel dispatches by tab index in the same fixed order as the other toolbar
    ''' handlers.
    ''' </summary>
    Private Sub ExportarToolStripButton4_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton4.Click
        Select Case tc.SelectedIndex
            Case 0
                ExportarExcelActivo()
            Case 1
                ExportarExcelImporte()
            Case 2
                ExportarExcelPorcentaje()
            Case 3
                ExportarExcelPrecio()
            Case 4
                ExportarExcelCantidad()
            Case 5
                ExportarExcelMonto()
            Case 6
                ExportarExcelIncluir()
            Case 7
                ExportarExcelValido()
        End Select
    End Sub

#End Region

#End Region

End Class
