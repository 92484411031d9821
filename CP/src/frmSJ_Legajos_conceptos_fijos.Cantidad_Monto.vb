' Manages per-employee fixed concepts on three grids: quantities (edit, delete), amounts (add,
' edit, delete) and inclusions (add). Each action reads the employee number from txtLegajo and
' refuses employees that oSJ_TABLA_LEGAJOS.ACTIVO reports as not active. Add and edit open a modal
' dialog, write through the matching table object inside a committed transaction, then re-read
' that one row with its joined descriptions. The re-read row goes into the local DataTable behind
' the grid, and the binding source moves to it. Deletes call the table object row by row, remove
' each row from the DataTable, restore a sensible current row and refresh the tab caption count.
Imports GalteMex
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

Partial Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form

#Region "Cantidad"
    ''' <summary>
    ''' Edits the quantity concept under the grid's current row: pre-fills the dialog from the row,
    ''' saves on confirm, and swaps the local row for a fresh copy from the database.
    ''' </summary>
    Private Sub ModificarCantidad()
        Dim LEGAJO As Long
        ' A non-numeric employee number makes the whole method do nothing, with no message.
        If Long.TryParse(txtLegajo.Text, LEGAJO) = True Then
            If IsNothing(dgCantidad.CurrentRow) = True Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Employees that ACTIVO reports as not active (moved to history) are read-only, so the
            ' dialog never opens for them.
            If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Uses the dialog's default instance; it is disposed at the end, so each call gets a
            ' fresh form.
            With frmSJ_Legajos_conceptos_fijos_cantidad
                .LEGAJO = LEGAJO
                .txtCodigo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadCodigo").Value.ToString
                .txtDescripcion.Text = dgCantidad.CurrentRow.Cells("dgcCantidadDescripcion").Value.ToString
                ' The pattern keeps at least two and up to ten decimals with group separators;
                ' 1234.5 becomes "1,234.50" under a culture using comma groups and dot decimals,
                ' and Decimal.Parse reads it back because its default style allows thousands
                ' separators.
                .txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
                .txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString
                ' The concept code is the row key, so locking it ensures the save and the later
                ' Find both target the row being edited.
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False
                .ShowDialog()
                ' CANCELADO is set by the dialog; only a confirmed dialog reaches the database.
                If .CANCELADO = False Then
                    Using oSQLCon_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        oSQLCon_sqlserver.Open()
                        ' If UPDATE throws, Commit is never reached, so the change is not
                        ' committed and the exception leaves this method unhandled.
                        Dim oSQLTra_sqlserver As SqlTransaction = oSQLCon_sqlserver.BeginTransaction()

                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.UPDATE(oSQLTra_sqlserver, LEGAJO, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)

                        oSQLTra_sqlserver.Commit()
                    End Using

                    ' Rows.Find needs a primary key on dtCantidad; the code is that key. The old
                    ' row is dropped so the re-read row can replace it without a key clash.
                    dtCantidad.Rows.Remove(dtCantidad.Rows.Find(CInt(.txtCodigo.Text)))

                    Using oSQLCon_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        oSQLCon_sqlserver.Open()
                        ' LEFT JOINs keep the row even when a concept, category, area or
                        ' revenue-situation row is missing; those description columns then come
                        ' back null.
                        Dim strSQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO = @CODIGO"
                        Using oSQLDatAda As New SqlDataAdapter(strSQL, oSQLCon_sqlserver)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim dtTemp As New DataTable
                            oSQLDatAda.Fill(dtTemp)
                            ' Relies on the just-written row being readable; an empty result would
                            ' make Rows(0) throw. Rows from Fill are accepted, so the imported row
                            ' arrives unchanged rather than as a pending edit.
                            dtCantidad.ImportRow(dtTemp.Rows(0))

                            ' Find returns -1 when no row has that code; otherwise the grid's
                            ' current row follows the edited concept.
                            bsCantidad.Position = bsCantidad.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                        End Using
                    End Using
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Runs whether the dialog was confirmed or cancelled, so the next use rebuilds the
                ' default instance.
                .Close()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Deletes every selected quantity row after a confirmation. The row count stays unchanged if
    ''' nothing is selected or the employee is in history.
    ''' </summary>
    Private Sub BorrarCantidad()
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) = True Then
            ' Deletion works on SelectedRows, not just the current row, so an empty selection is
            ' rejected up front.
            If dgCantidad.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Button2 makes No the default, so pressing Enter cancels the delete.
            If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                Exit Sub
            Else
                ' Index of the current row before deleting, used afterwards to keep the cursor
                ' near the same place.
                Dim i As Integer = dgCantidad.CurrentRow.Index
                Try
                    For Each dgvrSel As DataGridViewRow In dgCantidad.SelectedRows
                        ' Each DELETE is its own call with no shared transaction, so every row is
                        ' removed from the database independently of the others.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.DELETE(LEGAJO, CInt(dgvrSel.Cells("dgcCantidadCodigo").Value))

                        dtCantidad.Rows.Remove(dtCantidad.Rows.Find(CInt(dgvrSel.Cells("dgcCantidadCodigo").Value)))
                    Next

                    ' With five rows, the current index at 4 and two rows deleted, three rows
                    ' remain; 2 >= 4 fails, so the cursor goes to the last row (index 2). If no
                    ' rows remain, no current cell is set.
                    If dgCantidad.Rows.Count - 1 >= i Then
                        dgCantidad.CurrentCell = dgCantidad.Rows(i).Cells(0)
                    ElseIf dgCantidad.Rows.Count > 0 Then
                        dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
                    End If

                    ' The caption shows the remaining count, or just the bare title when the table
                    ' is empty.
                    If dtCantidad.Rows.Count > 0 Then
                        tc.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                    Else
                        tc.TabPages("TabPageCantidad").Text = "Cantidad"
                    End If
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub
#End Region
#Region "Monto"
    ''' <summary>
    ''' Adds an amount concept chosen in the dialog, then loads the stored row with its descriptions
    ''' into dtMonto.
    ''' </summary>
    Private Sub NuevoMonto()
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) = True Then
            If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The dialog is opened without pre-filled fields, so the code and concept search stay
            ' enabled for a new entry.
            With frmSJ_Legajos_conceptos_fijos_monto
                .LEGAJO = LEGAJO
                .ShowDialog()
                If .CANCELADO = False Then

                    Using oSQLCon_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        oSQLCon_sqlserver.Open()
                        Dim oSQLTra_sqlserver As SqlTransaction = oSQLCon_sqlserver.BeginTransaction()

                        ' Amount is parsed with Decimal.Parse under the current culture; the code
                        ' becomes the row key in dtMonto.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.INSERT(oSQLTra_sqlserver, LEGAJO, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)

                        oSQLTra_sqlserver.Commit()
                    End Using

                    Using oSQLCon_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        oSQLCon_sqlserver.Open()
                        Dim strSQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO = @CODIGO"
                        Using oSQLDatAda As New SqlDataAdapter(strSQL, oSQLCon_sqlserver)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim dtTemp As New DataTable
                            oSQLDatAda.Fill(dtTemp)
                            ' Imports the single joined row; dtMonto keeps its key on the code, so
                            ' this row can later be found by the edit and delete paths.
                            dtMonto.ImportRow(dtTemp.Rows(0))
                        End Using
                    End Using

                    ' Places the grid on the newly added concept; -1 if the code is not found.
                    bsMonto.Position = bsMonto.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    ' After a successful insert at least one row exists, so the caption always
                    ' carries a count here.
                    tc.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same flow as ModificarCantidad for amounts: pre-fill from the current row, lock the key,
    ''' save in a transaction, then replace the local row with a fresh read.
    ''' </summary>
    Private Sub ModificarMonto()
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) = True Then
            If IsNothing(dgMonto.CurrentRow) = True Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Legajos_conceptos_fijos_monto
                .LEGAJO = LEGAJO
                .txtCodigo.Text = dgMonto.CurrentRow.Cells("dgcMontoCodigo").Value.ToString
                .txtDescripcion.Text = dgMonto.CurrentRow.Cells("dgcMontoDescripcion").Value.ToString
                ' Same pattern as for quantities: 250 is shown as "250.00" and parsed back
                ' unchanged on save.
                .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
                .txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False
                .ShowDialog()
                If .CANCELADO = False Then
                    Using oSQLCon_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        oSQLCon_sqlserver.Open()
                        Dim oSQLTra_sqlserver As SqlTransaction = oSQLCon_sqlserver.BeginTransaction()

                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.UPDATE(oSQLTra_sqlserver, LEGAJO, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)

                        oSQLTra_sqlserver.Commit()
                    End Using

                    ' Needs the primary key on dtMonto; removing first avoids a duplicate key when
                    ' the re-read row is imported.
                    dtMonto.Rows.Remove(dtMonto.Rows.Find(CInt(.txtCodigo.Text)))

                    Using oSQLCon_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        oSQLCon_sqlserver.Open()
                        Dim strSQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO = @CODIGO"
                        Using oSQLDatAda As New SqlDataAdapter(strSQL, oSQLCon_sqlserver)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim dtTemp As New DataTable
                            oSQLDatAda.Fill(dtTemp)
                            dtMonto.ImportRow(dtTemp.Rows(0))

                            ' Moves the binding source back to the edited concept after its row
                            ' was removed and re-added.
                            bsMonto.Position = bsMonto.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                        End Using
                    End Using
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected amount rows one by one after confirmation, then restores the cursor and
    ''' caption the same way as BorrarCantidad.
    ''' </summary>
    Private Sub BorrarMonto()
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) = True Then
            If dgMonto.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then
                Exit Sub
            Else
                ' Remembered before any row disappears, since removals shift the grid indices.
                Dim i As Integer = dgMonto.CurrentRow.Index
                Try
                    For Each dgvrSel As DataGridViewRow In dgMonto.SelectedRows
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.DELETE(LEGAJO, CInt(dgvrSel.Cells("dgcMontoCodigo").Value))

                        dtMonto.Rows.Remove(dtMonto.Rows.Find(CInt(dgvrSel.Cells("dgcMontoCodigo").Value)))
                    Next

                    ' Keeps the same index if it still exists, otherwise the last row, otherwise
                    ' nothing when the grid is empty.
                    If dgMonto.Rows.Count - 1 >= i Then
                        dgMonto.CurrentCell = dgMonto.Rows(i).Cells(0)
                    ElseIf dgMonto.Rows.Count > 0 Then
                        dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
                    End If

                    If dtMonto.Rows.Count > 0 Then
                        tc.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
                    Else
                        tc.TabPages("TabPageMonto").Text = "Monto"
                    End If
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub
#End Region
#Region "Incluir"
    ''' <summary>
    ''' Adds an inclusion entry for a concept, then loads the stored row with its joined
    ''' descriptions into dtIncluir.
    ''' </summary>
    Private Sub NuevoIncluir()
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) = True Then
            If oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Legajos_conceptos_fijos_incluir
                .LEGAJO = LEGAJO
                .ShowDialog()
                If .CANCELADO = False Then

                    Using oSQLCon_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        oSQLCon_sqlserver.Open()
                        Dim oSQLTra_sqlserver As SqlTransaction = oSQLCon_sqlserver.BeginTransaction()

                        ' The Boolean argument is True only when the first item of txtIncluir is
                        ' chosen; any other selection, including none (-1), passes False.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.INSERT(oSQLTra_sqlserver, LEGAJO, Integer.Parse(.txtCodigo.Text), .txtIncluir.SelectedIndex = 0, .txtComentarios.Text)

                        oSQLTra_sqlserver.Commit()
                    End Using

                    Using oSQLCon_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                        oSQLCon_sqlserver.Open()
                        Dim strSQL As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO = @CODIGO"
                        Using oSQLDatAda As New SqlDataAdapter(strSQL, oSQLCon_sqlserver)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                            oSQLDatAda.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim dtTemp As New DataTable
                            oSQLDatAda.Fill(dtTemp)
                            ' Assumes the insert produced exactly the row selected by employee,
                            ' registration and code; only the first result row is imported.
                            dtIncluir.ImportRow(dtTemp.Rows(0))
                        End Using
                    End Using

                    bsIncluir.Position = bsIncluir.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                    ' The caption count is taken after the import, so it includes the new entry.
                    tc.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Disposed in both the saved and cancelled cases, so the next NuevoIncluir starts
                ' from a new dialog instance.
                .Close()
                .Dispose()
            End With
        End If
    End Sub
#End Region
End Class
