' Edits and deletes the per-legajo "Incluir" and "Valido" concept rows, adds new "Valido" rows,
' and wires the toolbar, grid keys, legajo box and tab control to the handlers for all eight tabs.
' Each edit or add path parses txtLegajo, refuses legajos for which oSJ_TABLA_LEGAJOS.ACTIVO
' returns False, and shows a prefilled dialog. If the dialog is not cancelled, it writes in a
' transaction, then re-reads the joined row and imports it into the bound DataTable so the grid
' matches the database. The tab index of tc picks the handler for the shared toolbar buttons, so
' tab order must stay 0 to 7 as listed. Leaving txtLegajo reloads every grid for the typed legajo.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form

#Region " Incluir "

    ''' <summary>
    ''' Edits the selected Incluir row for the legajo in txtLegajo. Does nothing if the text is not
    ''' a whole number, and warns if no row is current or the legajo is not active.
    ''' </summary>
    Private Sub ModificarIncluir()
        Dim LEGAJO As Long

        If Long.TryParse(txtLegajo.Text, LEGAJO) Then
            If IsNothing(dgIncluir.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If Not oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) Then
                    MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' Uses the dialog's default instance. The fields are set before ShowDialog, and
                ' the code box and search button are disabled so the CODIGO key stays fixed. That
                ' key is used afterwards to find, update and re-read the same row.
                With frmSJ_Legajos_conceptos_fijos_incluir
                    .LEGAJO = LEGAJO
                    .txtCodigo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirCodigo").Value.ToString
                    .txtDescripcion.Text = dgIncluir.CurrentRow.Cells("dgcIncluirDescripcion").Value.ToString
                    .txtIncluir.SelectedIndex = IIf(CBool(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value), 0, 1)
                    .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString
                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False
                    .ShowDialog()
                    If Not .CANCELADO Then
                        ' Rows.Find looks up by primary key, so dtIncluir must have CODIGO as its
                        ' primary key. The old row is removed here and replaced by the freshly
                        ' read one below, which avoids a duplicate-key row.
                        dtIncluir.Rows.Remove(dtIncluir.Rows.Find(CInt(.txtCodigo.Text)))
                        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            CN.Open()
                            ' The update runs inside this transaction. If UPDATE throws, Commit is
                            ' never reached, and disposing the connection rolls the work back.
                            Dim TRAN As SqlTransaction = CN.BeginTransaction
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.UPDATE(TRAN, LEGAJO, CInt(.txtCodigo.Text), .txtIncluir.SelectedIndex = 0, .txtComentarios.Text)
                            TRAN.Commit()
                        End Using

                        ' Re-reads the one saved row with the same joined columns the grid shows:
                        ' concept description, name, category, situation and area. The LEFT JOINs
                        ' keep the row even when a lookup has no match; those columns then come
                        ' back as NULL.
                        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            CN.Open()
                            Using DA As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR LEFT JOIN SJ_TABLA_CONCEPTOS ON (SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO) LEFT JOIN SJ_TABLA_LEGAJOS ON (SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO) LEFT JOIN SJ_TABLA_CATEGORIAS ON (SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA) LEFT JOIN SJ_TABLA_AREAS ON (SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA) LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON (SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION) WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO = @CODIGO", CN)
                                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                DA.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                                DA.SelectCommand.Parameters.AddWithValue("@CODIGO", CInt(.txtCodigo.Text))
                                Dim DT As New DataTable
                                DA.Fill(DT)
                                ' ImportRow copies the row into dtIncluir by column name. Rows(0)
                                ' assumes the query found the row just updated; if it returns
                                ' nothing, this line throws.
                                dtIncluir.ImportRow(DT.Rows(0))
                                ' Moves the binding source, and so the grid selection, onto the
                                ' edited row by its CODIGO, wherever sorting placed it.
                                bsIncluir.Position = bsIncluir.Find("CODIGO", CInt(.txtCodigo.Text))
                            End Using
                        End Using

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' Closing and disposing the default instance means the next use gets a new
                    ' form with empty fields and the code box enabled again.
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes every selected Incluir row after a confirmation. It requires a parsed legajo, at
    ''' least one selected row, and an active legajo.
    ''' </summary>
    Private Sub BorrarIncluir()
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) Then
            If dgIncluir.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Button2 (No) is the default, and only an explicit No cancels.
            If MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                ' Saves the current row index so selection can be restored near the same place
                ' after rows are removed.
                Dim Index As Integer = dgIncluir.CurrentRow.Index
                Try
                    For Each row As DataGridViewRow In dgIncluir.SelectedRows
                        ' Each row is deleted by its own call, with no shared transaction. If one
                        ' call throws, rows already handled stay deleted in both the database and
                        ' dtIncluir, and the Catch below reports the error.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.DELETE(LEGAJO, CInt(row.Cells("dgcIncluirCodigo").Value))
                        dtIncluir.Rows.Remove(dtIncluir.Rows.Find(CInt(row.Cells("dgcIncluirCodigo").Value)))
                    Next
                    ' Keeps the same index if it still exists, or else moves to the last row.
                    ' Example: with 5 rows, current index 4, and 2 deleted, 3 rows remain; 2 >= 4
                    ' is false, so selection moves to index 2. If no rows are left, the current
                    ' cell is not set.
                    If dgIncluir.Rows.Count - 1 >= Index Then
                        dgIncluir.CurrentCell = dgIncluir.Rows(Index).Cells(0)
                    ElseIf dgIncluir.Rows.Count > 0 Then
                        dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
                    End If
                    ' The tab caption shows the remaining row count, or just the bare title when
                    ' the table is empty.
                    If dtIncluir.Rows.Count > 0 Then
                        tc.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
                    Else
                        tc.TabPages("TabPageIncluir").Text = "Incluir"
                    End If
                    MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a Valido row for the legajo. The dialog opens without prefilled fields, and its code
    ''' box and search button are left as the dialog sets them.
    ''' </summary>
    Private Sub NuevoValido()
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) Then
            If Not oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            With frmSJ_Legajos_conceptos_fijos_valido
                .LEGAJO = LEGAJO
                .ShowDialog()
                If Not .CANCELADO Then
                    Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CN.Open()
                        Dim TRAN As SqlTransaction = CN.BeginTransaction
                        ' Index 0 of txtValido is saved as True. The code typed in the dialog
                        ' becomes the row's CODIGO key.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.INSERT(TRAN, LEGAJO, CInt(.txtCodigo.Text), .txtValido.SelectedIndex = 0, .txtComentarios.Text)
                        TRAN.Commit()
                    End Using

                    Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        CN.Open()
                        ' Reads back the inserted row with the grid's joined columns. It is
                        ' filtered by REGISTRO_CUIT, LEGAJO and CODIGO, so it is expected to
                        ' return exactly one row.
                        Using DA As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO LEFT JOIN SJ_TABLA_CONCEPTOS ON (SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO) LEFT JOIN SJ_TABLA_LEGAJOS ON (SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO) LEFT JOIN SJ_TABLA_CATEGORIAS ON (SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA) LEFT JOIN SJ_TABLA_AREAS ON (SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA) LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON (SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION) WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO = @CODIGO", CN)
                            DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            DA.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                            DA.SelectCommand.Parameters.AddWithValue("@CODIGO", CInt(.txtCodigo.Text))
                            Dim DT As New DataTable
                            DA.Fill(DT)
                            dtValido.ImportRow(DT.Rows(0))
                        End Using
                    End Using

                    ' Positioning happens after the import so Find can locate the new CODIGO in
                    ' the bound list.
                    bsValido.Position = bsValido.Find("CODIGO", CInt(.txtCodigo.Text))

                    ' The count includes the new row, so an add always shows a number in the
                    ' caption.
                    tc.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same flow as ModificarIncluir, applied to the Valido grid, dtValido, bsValido and the VALIDO
    ''' table.
    ''' </summary>
    Private Sub ModificarValido()
        Dim LEGAJO As Long

        If Long.TryParse(txtLegajo.Text, LEGAJO) Then
            If IsNothing(dgValido.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If Not oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) Then
                    MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                With frmSJ_Legajos_conceptos_fijos_valido
                    .LEGAJO = LEGAJO
                    .txtCodigo.Text = dgValido.CurrentRow.Cells("dgcValidoCodigo").Value.ToString
                    .txtDescripcion.Text = dgValido.CurrentRow.Cells("dgcValidoDescripcion").Value.ToString
                    .txtValido.SelectedIndex = IIf(CBool(dgValido.CurrentRow.Cells("dgcValidoValido").Value), 0, 1)
                    .txtComentarios.Text = dgValido.CurrentRow.Cells("dgcValidoComentarios").Value.ToString
                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False
                    .ShowDialog()
                    If Not .CANCELADO Then
                        ' dtValido must have CODIGO as its primary key for Find. The old row is
                        ' dropped and then replaced by the re-read row below.
                        dtValido.Rows.Remove(dtValido.Rows.Find(CInt(.txtCodigo.Text)))
                        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            CN.Open()
                            Dim TRAN As SqlTransaction = CN.BeginTransaction
                            ' UPDATE runs inside TRAN; an exception before Commit leaves the
                            ' transaction uncommitted when the connection is disposed.
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.UPDATE(TRAN, LEGAJO, CInt(.txtCodigo.Text), .txtValido.SelectedIndex = 0, .txtComentarios.Text)
                            TRAN.Commit()
                        End Using

                        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            CN.Open()
                            Using DA As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO LEFT JOIN SJ_TABLA_CONCEPTOS ON (SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO) LEFT JOIN SJ_TABLA_LEGAJOS ON (SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO) LEFT JOIN SJ_TABLA_CATEGORIAS ON (SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA) LEFT JOIN SJ_TABLA_AREAS ON (SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA) LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON (SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION) WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO = @LEGAJO AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO = @CODIGO", CN)
                                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                                DA.SelectCommand.Parameters.AddWithValue("@LEGAJO", LEGAJO)
                                DA.SelectCommand.Parameters.AddWithValue("@CODIGO", CInt(.txtCodigo.Text))
                                Dim DT As New DataTable
                                DA.Fill(DT)
                                ' Rows(0) throws if the updated row cannot be read back.
                                dtValido.ImportRow(DT.Rows(0))
                                bsValido.Position = bsValido.Find("CODIGO", CInt(.txtCodigo.Text))
                            End Using
                        End Using

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same flow as BorrarIncluir for the Valido grid. There is no Try/Catch here, so an exception
    ''' from DELETE or Remove leaves this method.
    ''' </summary>
    Private Sub BorrarValido()
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) Then
            If dgValido.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                Dim Index As Integer = dgValido.CurrentRow.Index
                For Each row As DataGridViewRow In dgValido.SelectedRows
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.DELETE(LEGAJO, CInt(row.Cells("dgcValidoCodigo").Value))
                    dtValido.Rows.Remove(dtValido.Rows.Find(CInt(row.Cells("dgcValidoCodigo").Value)))
                Next
                ' Restores selection at the saved index, or at the last row if fewer rows remain.
                ' Nothing is selected when the grid is empty.
                If dgValido.Rows.Count - 1 >= Index Then
                    dgValido.CurrentCell = dgValido.Rows(Index).Cells(0)
                ElseIf dgValido.Rows.Count > 0 Then
                    dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
                End If
                ' Updates the tab caption with the remaining count, or the bare title at zero.
                If dtValido.Rows.Count > 0 Then
                    tc.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
                Else
                    tc.TabPages("TabPageValido").Text = "Valido"
                End If
                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

#End Region

#Region " Eventos "

    ''' <summary>
    ''' The tab index selects the edit handler: 0 Vigencia, 1 Importe, 2 Porcentaje, 3 Precio, 4
    ''' Cantidad, 5 Monto, 6 Incluir, 7 Valido. Reordering the tabs requires changing this map and
    ''' the two below.
    ''' </summary>
    Private Sub ModificarVigenciaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarVigenciaToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 0
                ModificarVigencia()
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
    ''' Same tab-to-handler map as the edit button, but for delete. Any other index does nothing.
    ''' </summary>
    Private Sub BorrarVigeciaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarVigeciaToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 0
                BorrarVigencia()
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
    ''' Closes the form.
    ''' </summary>
    Private Sub SalirToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

#End Region


    ''' <summary>
    ''' Each grid's KeyDown maps Insert to add, Delete to delete and F2 to edit for that grid's
    ''' concept type. This and the handlers below follow the same pattern.
    ''' </summary>
    Private Sub dgVigencia_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgVigencia.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoVigencia()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarVigencia()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarVigencia()
        End If
    End Sub

    ''' <summary>
    ''' Importe grid: Insert, Delete and F2 call NuevoImporte, BorrarImporte and ModificarImporte.
    ''' </summary>
    Private Sub dgImporte_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgImporte.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoImporte()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarImporte()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarImporte()
        End If
    End Sub

    Private Sub dgPorcentaje_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPorcentaje.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoPorcentaje()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarPorcentaje()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarPorcentaje()
        End If
    End Sub

    Private Sub dgPrecio_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgPrecio.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoPrecio()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarPrecio()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarPrecio()
        End If
    End Sub

    Private Sub dgCantidad_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgCantidad.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoCantidad()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarCantidad()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarCantidad()
        End If
    End Sub

    ''' <summary>
    ''' Monto grid shortcuts: add, delete and edit.
    ''' </summary>
    Private Sub dgMonto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgMonto.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoMonto()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarMonto()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarMonto()
        End If
    End Sub

    ''' <summary>
    ''' Incluir grid shortcuts route to the Incluir handlers in this file.
    ''' </summary>
    Private Sub dgIncluir_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgIncluir.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoIncluir()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarIncluir()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarIncluir()
        End If
    End Sub

    ''' <summary>
    ''' Valido grid shortcuts route to NuevoValido, BorrarValido and ModificarValido.
    ''' </summary>
    Private Sub dgValido_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgValido.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoValido()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarValido()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarValido()
        End If
    End Sub

    ''' <summary>
    ''' F3 runs the legajo search. Setting Handled stops the key from being processed further by the
    ''' text box.
    ''' </summary>
    Private Sub txtLegajo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegajo.KeyDown
        If e.KeyCode = Keys.F3 Then
            e.Handled = True
            cmdBuscarLegajo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Passes each keystroke to KeyPressed in Entero mode.
    ''' </summary>
    Private Sub txtLegajo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegajo.KeyPress
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Clears the name, then reloads the name and all eight grids when the text parses as a Long.
    ''' If it does not parse, the name stays empty and the grids are not refilled.
    ''' </summary>
    Private Sub txtLegajo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegajo.LostFocus
        txtNombre.Text = ""
        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) Then
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)
            FillVigencia()
            FillImporte()
            FillPorcentaje()
            FillPrecio()
            FillCantidad()
            FillMonto()
            FillIncluir()
            FillValido()
        End If
    End Sub

    ''' <summary>
    ''' Opens the legajo search. A result of 0 is treated as no selection and leaves txtLegajo
    ''' unchanged.
    ''' </summary>
    Private Sub cmdBuscarLegajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarLegajo.Click
        Dim LEGAJO As Long = oSJ_BuscarLegajo.Buscar(True, False)
        txtNombre.Text = ""
        If LEGAJO <> 0 Then
            txtLegajo.Text = LEGAJO.ToString
            txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(LEGAJO)
            ' Focusing txtLegajo and sending TAB moves focus out again. That fires
            ' txtLegajo_LostFocus, which loads the grids for the chosen legajo.
            txtLegajo.Focus()
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Gives focus to the grid of the newly selected tab so the Insert, Delete and F2 shortcuts
    ''' reach that grid's KeyDown handler.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        Select Case tc.SelectedIndex
            Case 0
                dgVigencia.Focus()
            Case 1
                dgImporte.Focus()
            Case 2
                dgPorcentaje.Focus()
            Case 3
                dgPrecio.Focus()
            Case 4
                dgCantidad.Focus()
            Case 5
                dgMonto.Focus()
            Case 6
                dgIncluir.Focus()
            Case 7
                dgValido.Focus()
        End Select
    End Sub

End Class
