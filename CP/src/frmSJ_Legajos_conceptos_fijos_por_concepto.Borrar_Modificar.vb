' Deletes and edits the per-employee rows of one fixed concept, identified by the code in
' txtCodigo, across several grids of this form. Each grid has a matching DataTable (dt...) and,
' for edited grids, a BindingSource (bs...) shared by the routines here. The Borrar routines
' confirm, delete each selected row in the database through its table object, then remove it from
' the grid, accept changes, restore the cursor and recompute totals with TOTALIZA. The Modificar
' routines fill a modal edit form with the employee locked, and if it is accepted they run the
' table object's UPDATE in a transaction, then reread the joined row and import it back into the
' DataTable. The KeyDown handlers send Insert to the grid's Nuevo routine and Delete to its Borrar
' routine.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Removes the selected rows of the quantity grid from the database and the grid. An empty
    ''' selection or a No answer returns before anything changes, and No is the default button.
    ''' </summary>
    Private Sub BorrarCantidad()
        'PARA LOS GRID ME FIJO SI HAY ALGO SELECCIONADO, SINO LO HAY SALGO
        If dgCantidad.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'PARA LOS GRID ME FIJO EN SI DESEA ELIMINAR AL MENOS UNA FILA
        If MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'PARA LOS GRID ME FIJO CUAL ES EL REGISTRO QUE ESTA POSICIONADO
        Dim PosActual As Integer
        ' The cursor index is saved before any row is removed so the cursor can go back to the
        ' same position afterward, which by then holds the row that followed the deleted ones.
        PosActual = dgCantidad.CurrentRow.Index

        Try

            'PARA LOS GRID ELIMNO LAS FILAS SELECCIONADAS
            For Each item As DataGridViewRow In dgCantidad.SelectedRows
                ' The database delete runs before the grid removal. If DELETE or Integer.Parse of
                ' txtCodigo throws, the loop stops there, so rows already handled stay deleted
                ' while this row and the rest stay in the grid, and the Catch shows the error. The
                ' key is the employee number from the hidden legajo cell plus the concept code.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.DELETE(CLng(item.Cells("dgcCantidadLegajo").Value), Integer.Parse(txtCodigo.Text))
                dgCantidad.Rows.Remove(item)
            Next

            'ACTUALIZO EL DATATABLE
            dtCantidad.AcceptChanges()

            'PARA LOS GRID ME POSICIONO EN EL LUGAR CORRESPONDIENTE
            'DE PREFERENCIA, LA FILA SIGUIENTE A LA QUE SE ELIMINO.
            If dgCantidad.Rows().Count - 1 >= PosActual Then
                ' Example with 6 rows, cursor at index 3, rows 3 and 4 deleted: 4 rows remain, 4 -
                ' 1 = 3 >= 3, so the cursor lands on index 3, the old row 5. With the cursor on
                ' the last row (index 5) and only it deleted, 5 - 1 = 4 < 5, so the ElseIf branch
                ' takes the new last row.
                dgCantidad.CurrentCell = dgCantidad.Rows(PosActual).Cells(0)
            ElseIf dgCantidad.Rows.Count > 0 Then
                ' Reached when the saved index is past the end. If the grid is now empty, neither
                ' branch runs and no cell is made current.
                dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
            End If

            'PARA LOS GRID TOTALIZO
            TOTALIZA()

            'ENVIO MENSAJE
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Database errors and parse errors from any step above, including TOTALIZA, end here.
            ' The grid keeps whatever rows were already removed.
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Works like BorrarCantidad, but for the amount grid. It deletes through the amount table
    ''' object, keyed by the dgcMontoLegajo cell and the concept code.
    ''' </summary>
    Private Sub BorrarMonto()
        'PARA LOS GRID ME FIJO SI HAY ALGO SELECCIONADO, SINO LO HAY SALGO
        If dgMonto.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'PARA LOS GRID ME FIJO EN SI DESEA ELIMINAR AL MENOS UNA FILA
        If MessageBox.Show("Está seguro que desea eliminar " & dgMonto.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'PARA LOS GRID ME FIJO CUAL ES EL REGISTRO QUE ESTA POSICIONADO
        Dim PosActual As Integer
        PosActual = dgMonto.CurrentRow.Index

        Try

            'PARA LOS GRID ELIMNO LAS FILAS SELECCIONADAS
            For Each item As DataGridViewRow In dgMonto.SelectedRows
                ' Same order as the quantity grid: database first, then grid. A failure leaves the
                ' current row and every later one visible and undeleted.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.DELETE(CLng(item.Cells("dgcMontoLegajo").Value), Integer.Parse(txtCodigo.Text))
                dgMonto.Rows.Remove(item)
            Next

            'ACTUALIZO EL DATATABLE
            dtMonto.AcceptChanges()

            'PARA LOS GRID ME POSICIONO EN EL LUGAR CORRESPONDIENTE
            'DE PREFERENCIA, LA FILA SIGUIENTE A LA QUE SE ELIMINO.
            If dgMonto.Rows().Count - 1 >= PosActual Then
                ' Same cursor rule as the quantity grid: keep the saved index if it still exists,
                ' otherwise move to the last row, or to none when the grid is empty.
                dgMonto.CurrentCell = dgMonto.Rows(PosActual).Cells(0)
            ElseIf dgMonto.Rows.Count > 0 Then
                dgMonto.CurrentCell = dgMonto.Rows(dgMonto.Rows.Count - 1).Cells(0)
            End If

            'PARA LOS GRID TOTALIZO
            TOTALIZA()

            'ENVIO MENSAJE
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Works like BorrarCantidad, but for the validity grid, keyed by dgcValidoLegajo and the
    ''' concept code.
    ''' </summary>
    Private Sub BorrarValido()
        'PARA LOS GRID ME FIJO SI HAY ALGO SELECCIONADO, SINO LO HAY SALGO
        If dgValido.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'PARA LOS GRID ME FIJO EN SI DESEA ELIMINAR AL MENOS UNA FILA
        If MessageBox.Show("Está seguro que desea eliminar " & dgValido.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'PARA LOS GRID ME FIJO CUAL ES EL REGISTRO QUE ESTA POSICIONADO
        Dim PosActual As Integer
        PosActual = dgValido.CurrentRow.Index

        Try

            'PARA LOS GRID ELIMNO LAS FILAS SELECCIONADAS
            For Each item As DataGridViewRow In dgValido.SelectedRows

                ' Each selected employee's validity row for this concept is deleted before its
                ' grid row is removed.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.DELETE(CLng(item.Cells("dgcValidoLegajo").Value), Integer.Parse(txtCodigo.Text))

                ' The grid row is removed only after its DELETE returns without error, so the grid
                ' never drops a row the database still holds from this loop.
                dgValido.Rows.Remove(item)
            Next

            'ACTUALIZO EL DATATABLE
            dtValido.AcceptChanges()

            'PARA LOS GRID ME POSICIONO EN EL LUGAR CORRESPONDIENTE
            'DE PREFERENCIA, LA FILA SIGUIENTE A LA QUE SE ELIMINO.
            If dgValido.Rows().Count - 1 >= PosActual Then
                dgValido.CurrentCell = dgValido.Rows(PosActual).Cells(0)
            ElseIf dgValido.Rows.Count > 0 Then
                dgValido.CurrentCell = dgValido.Rows(dgValido.Rows.Count - 1).Cells(0)
            End If

            'PARA LOS GRID TOTALIZO
            TOTALIZA()

            'ENVIO MENSAJE
            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The grid named dgIncluir drives the Vigencia routines, not its own Nuevo or Borrar pair.
    ''' Keys other than Insert and Delete are ignored here.
    ''' </summary>
    Private Sub dgIncluir_KeyDown(sender As Object, e As KeyEventArgs) Handles dgIncluir.KeyDown
        ' e.Handled is not set, so the grid still runs its own default handling for these keys
        ' after the routine.
        If e.KeyCode = Keys.Insert Then
            NuevoVigencia()
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            BorrarVigencia()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Insert adds an importe row and Delete removes the selected ones. Any other key passes
    ''' through.
    ''' </summary>
    Private Sub dgImporte_KeyDown(sender As Object, e As KeyEventArgs) Handles dgImporte.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoImporte()
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            BorrarImporte()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Delete goes to BorrarMonto above. Insert goes to NuevoMonto.
    ''' </summary>
    Private Sub dgMonto_KeyDown(sender As Object, e As KeyEventArgs) Handles dgMonto.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoMonto()
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            BorrarMonto()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Insert and Delete go to the percentage routines.
    ''' </summary>
    Private Sub dgPorcentaje_KeyDown(sender As Object, e As KeyEventArgs) Handles dgPorcentaje.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoPorcentaje()
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            BorrarPorcentaje()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Insert and Delete go to the price routines. Price edits go through ModificarPrecio below.
    ''' </summary>
    Private Sub dgPrecio_KeyDown(sender As Object, e As KeyEventArgs) Handles dgPrecio.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoPrecio()
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            BorrarPrecio()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Delete goes to BorrarValido above. Insert goes to NuevoValido.
    ''' </summary>
    Private Sub dgValido_KeyDown(sender As Object, e As KeyEventArgs) Handles dgValido.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoValido()
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            BorrarValido()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Closes this form. Any edit dialog that is open is modal, so it has already returned before
    ''' this can run.
    ''' </summary>
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub
    ''' <summary>
    ''' Edits the current row of dgVigencia through a modal dialog. On acceptance the old grid row
    ''' is replaced by a fresh copy read from the database, and the cursor is moved to it.
    ''' </summary>
    Private Sub ModificarVigencia()
        ' The form's type name is used as its VB default instance. Because it is disposed at the
        ' end, the next access creates a new instance with empty fields.
        With frmLegajos_conceptos_fijos_por_concepto_vigencia


            ' The concept code is handed to the dialog so its own checks and lookups work on the
            ' same concept as this form.
            .CODIGO = Integer.Parse(txtCodigo.Text)

            .txtLegajo.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaLegajo").Value.ToString
            ' The name is looked up again by employee number instead of being read from the grid.
            ' The importe and precio editors copy the name from a grid cell instead.
            .txtNombre.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(dgVigencia.CurrentRow.Cells("dgcVigenciaLegajo").Value))
            .txtDesde.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaDesde").Value.ToString
            .txtHasta.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaHasta").Value.ToString
            .txtComentarios.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaComentarios").Value.ToString
            .txtMensaje.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaMensaje").Value.ToString

            ' The employee number is locked because it is part of the key used by UPDATE and by
            ' the reread below. Changing it would update or fetch a different row than the one
            ' removed from the grid.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            ' ShowDialog blocks until the dialog closes. Only then is CANCELADO read, and the
            ' dialog's text boxes still hold the user's values at that point.
            .ShowDialog()

            If .CANCELADO = False Then

                'ELIMINO EL REGISTRO SELECCIONADO PARA MODIFICARLO
                dgVigencia.Rows.Remove(dgVigencia.CurrentRow)
                ' Removing the grid row deletes its bound DataRow. AcceptChanges makes that final,
                ' so no Deleted copy stays next to the row imported below.
                dtVigencia.AcceptChanges()

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                    cn.Open()
                    Dim t As SqlTransaction
                    ' The update runs on this transaction. Disposing the connection at End Using
                    ' without a Commit rolls the transaction back.
                    t = cn.BeginTransaction


                    '0. MODIFICO LA OBSERVACION
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.UPDATE(t, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), .txtDesde.Text, .txtHasta.Text, .txtMensaje.Text, .txtComentarios.Text)

                    ' Commit is reached only if UPDATE returns normally. An exception here is not
                    ' caught in this method.
                    t.Commit()

                End Using

                'INSERTO EL REGISTRO MODIFICADO
                Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, " &
                                               "SJ_TABLA_CONCEPTOS.DESCRIPCION, " &
                                               "SJ_TABLA_LEGAJOS.NOMBRE, " &
                                               "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " &
                                               "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " &
                                               "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " &
                                               "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA " &
                                               "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO " &
                                               "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO " &
                                               "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                               "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                               "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " &
                                               "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                               " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO = @CODIGO" & _
                                               " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO = @LEGAJO",
                                               CADENA_CONEXION_SQLSERVER)
                    ' REGISTRO_CUIT scopes the reread to the current company register. CODIGO and
                    ' LEGAJO then select the single row just updated.
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' The query returns the same joined columns (NOMBRE, DESCRIPCION_CATEGORIA and
                    ' so on) that dtVigencia holds, so ImportRow can copy the row over. ImportRow
                    ' copies its row state as well, which after Fill is Unchanged. Rows(0) throws
                    ' if the reread finds nothing.
                    dtVigencia.ImportRow(dt.Rows(0))

                    ' Sorting by NOMBRE places the imported row in name order. Find then returns
                    ' its index in that sorted view, or -1 if no LEGAJO matches.
                    bsVigencia.Sort = "NOMBRE"
                    bsVigencia.Position = bsVigencia.Find("LEGAJO", .txtLegajo.Text)

                End Using

                'MUESTRO MENSAJE DE INSERCION ACEPTADA
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'CIERRO EL FORMULARIO
            .Close()
            ' Disposing clears the dialog, so the next edit does not show values left over from
            ' this one.
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Same flow as ModificarVigencia, for fixed amounts. The name comes from the grid cell, and
    ''' totals are recomputed once the new amount is back in the table.
    ''' </summary>
    Private Sub ModificarImporte()
        With frmLegajos_conceptos_fijos_por_concepto_importe

            ' The member names codigo and cancelado differ only in case from CODIGO and CANCELADO
            ' in the Vigencia dialog. VB does not distinguish case, so they match whatever the
            ' dialog declares.
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgImporte.CurrentRow.Cells("dgcImporteLegajo").Value.ToString
            .txtNombre.Text = dgImporte.CurrentRow.Cells("dgcImporteNombre").Value.ToString
            ' The format keeps at least 2 and at most 10 decimals with group separators. For
            ' example, 1234.5 shows as 1,234.50 and 0.1234567891 keeps all its digits.
            ' Decimal.Parse later reads this text back, and its default number style accepts the
            ' group separator under the same culture.
            .txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
            .txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString


            ' The employee is fixed because the update and the reread are keyed by this legajo.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            ' Execution waits here until the dialog closes. The user's input is then read from its
            ' controls.
            .ShowDialog()

            If .cancelado = False Then

                'ELIMINO EL REGISTRO SELECCIONADO PARA MODIFICARLO
                dgImporte.Rows.Remove(dgImporte.CurrentRow)
                ' Makes the grid removal final in dtImporte before the updated copy is imported.
                dtImporte.AcceptChanges()

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                    cn.Open()
                    Dim t As SqlTransaction
                    ' UPDATE receives this transaction, so it commits or rolls back with it.
                    t = cn.BeginTransaction


                    '0. MODIFICO LA OBSERVACION
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.UPDATE(t, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text)

                    ' If UPDATE throws, the transaction is rolled back when the connection is
                    ' disposed, and the error propagates to the caller.
                    t.Commit()

                End Using

                'INSERTO EL REGISTRO MODIFICADO
                Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, " &
                                               "SJ_TABLA_CONCEPTOS.DESCRIPCION, " &
                                               "SJ_TABLA_LEGAJOS.NOMBRE, " &
                                               "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " &
                                               "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " &
                                               "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " &
                                               "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE " &
                                               "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO " &
                                               "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO " &
                                               "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                               "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                               "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                               "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                               " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO = @CODIGO" & _
                                               " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO = @LEGAJO",
                                               CADENA_CONEXION_SQLSERVER)
                    ' The parameter values match the key used by UPDATE, so the reread fetches the
                    ' row just written.
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' The imported row carries the joined descriptions the grid shows, in
                    ' Unchanged state.
                    dtImporte.ImportRow(dt.Rows(0))

                    bsImporte.Sort = "NOMBRE"
                    ' The cursor moves to the edited employee's position in the name-sorted view.
                    bsImporte.Position = bsImporte.Find("LEGAJO", .txtLegajo.Text)

                End Using

                ' Totals are recomputed because the amount in dtImporte may have changed.
                TOTALIZA()

                'MUESTRO MENSAJE DE INSERCION ACEPTADA
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'CIERRO EL FORMULARIO
            .Close()
            .Dispose()

        End With
    End Sub
    ''' <summary>
    ''' Same flow as ModificarImporte, for fixed prices. The price is formatted for editing and
    ''' parsed back as Decimal on save.
    ''' </summary>
    Private Sub ModificarPrecio()
        With frmLegajos_conceptos_fijos_por_concepto_precio

            ' The dialog receives the concept code it works under.
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioLegajo").Value.ToString
            .txtNombre.Text = dgPrecio.CurrentRow.Cells("dgcPrecioNombre").Value.ToString
            ' Same display format as importe: 2 to 10 decimals with grouping. For example, 15
            ' shows as 15.00.
            .txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
            .txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString

            ' The legajo is locked so the edited row keeps the same key.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            ' Blocks until the dialog is closed, by either accepting or cancelling.
            .ShowDialog()

            If .cancelado = False Then

                'ELIMINO EL REGISTRO SELECCIONADO PARA MODIFICARLO
                dgPrecio.Rows.Remove(dgPrecio.CurrentRow)
                ' The removed row is dropped from dtPrecio for good, so the import below does not
                ' duplicate it.
                dtPrecio.AcceptChanges()

                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                    cn.Open()
                    Dim t As SqlTransaction
                    ' UPDATE runs within this transaction. It is committed only if the call
                    ' returns normally.
                    t = cn.BeginTransaction


                    '0. MODIFICO LA OBSERVACION
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.UPDATE(t, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text)

                    ' The new price is written to the database here, before the row is read back
                    ' into the grid.
                    t.Commit()

                End Using

                'INSERTO EL REGISTRO MODIFICADO
                Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, " &
                                               "SJ_TABLA_CONCEPTOS.DESCRIPCION, " &
                                               "SJ_TABLA_LEGAJOS.NOMBRE, " &
                                               "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " &
                                               "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " &
                                               "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " &
                                               "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO " &
                                               "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO " &
                                               "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO " &
                                               "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                               "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                               "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                               "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                               " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO = @CODIGO" & _
                                               " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO = @LEGAJO",
                                               CADENA_CONEXION_SQLSERVER)
                    ' REGISTRO_CUIT, the concept code and the legajo pick out the one updated
                    ' price row.
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(txtCodigo.Text))
                    da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Long.Parse(.txtLegajo.Text))
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' The reread row carries the same joined columns as dtPrecio.
                    dtPrecio.ImportRow(dt.Rows(0))

                    bsPrecio.Sort = "NOMBRE"
                    ' The cursor goes to the edited legajo in the name order set on the line
                    ' before, or to -1 if it is not found.
                    bsPrecio.Position = bsPrecio.Find("LEGAJO", .txtLegajo.Text)

                End Using

                ' Totals are recomputed so they include the new price.
                TOTALIZA()

                'MUESTRO MENSAJE DE INSERCION ACEPTADA
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'CIERRO EL FORMULARIO
            .Close()
            ' The dialog is disposed so the next edit starts from a fresh default instance.
            .Dispose()

        End With
    End Sub

End Class
