' Handles editing entries in four grids of per-employee fixed-concept values (percentage,
' quantity, amount and include/exclude), plus adding and deleting in the include grid. All entries
' are keyed by the concept code in txtCodigo and the company value REGISTRO_CUIT. Each edit fills
' a modal dialog from the grid's current row and locks the legajo. Unless the dialog reports
' cancelado, it removes the old row locally, writes the change through the matching oSJ_TABLA_...
' object inside a committed transaction, then re-reads the saved row with its lookup descriptions
' and imports it into the local DataTable. Every successful path, deletion included, ends by
' calling TOTALIZA and showing a confirmation message.
Imports GalteMex

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs a current row in dgPorcentaje and an integer in txtCodigo; otherwise Integer.Parse or
    ''' the CurrentRow cell access throws before the dialog opens.
    ''' </summary>
    Private Sub ModificarPorcentaje()
        With frmLegajos_conceptos_fijos_por_concepto_porcentaje
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeLegajo").Value.ToString
            .txtNombre.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeNombre").Value.ToString
            ' Shows at least two and up to ten decimals, so in a culture with comma grouping and a
            ' dot decimal, 1234.5 becomes "1,234.50" and 0.125 becomes "0.125"; Decimal.Parse
            ' later reads this text back, grouping separators included.
            .txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
            .txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString

            ' The legajo is locked because the update and the re-read below both locate the record
            ' by .txtLegajo.Text, so it must stay the original key.
            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            ' ShowDialog blocks until the dialog closes; the dialog's cancelado flag and text
            ' boxes are then read as its result.
            .ShowDialog()

            If Not .cancelado Then
                ' The old grid row is removed and the removal is accepted in dtPorcentaje before
                ' the database write, so the refreshed copy imported below does not sit beside it;
                ' if the write throws, the row stays gone from the grid.
                dgPorcentaje.Rows.Remove(dgPorcentaje.CurrentRow)
                dtPorcentaje.AcceptChanges()

                ' Commit is the last step inside the Using block; if UPDATE throws first,
                ' disposing the connection ends the uncommitted transaction and rolls it back.
                Using cnBASE As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnBASE.Open()
                    Dim trBASE As SqlClient.SqlTransaction
                    trBASE = cnBASE.BeginTransaction

                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.UPDATE(trBASE, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text)

                    trBASE.Commit()
                End Using

                ' LEFT JOINs keep the row even when its concept, employee, category, area or
                ' situation lookup is missing, leaving those descriptions null; the aliases keep
                ' the several DESCRIPCION columns apart, and the WHERE clause limits the result to
                ' this company, concept and legajo.
                Dim str As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                           "SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " & _
                                           "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                           "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE " & _
                                           "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO " & _
                                           "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO " & _
                                           "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                           "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                           "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                           "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO = " & Long.Parse(.txtLegajo.Text)

                Using daBASE As New SqlClient.SqlDataAdapter(str, CADENA_CONEXION_SQLSERVER)
                    Dim dtBASE As New DataTable

                    daBASE.Fill(dtBASE)

                    ' ImportRow copies values by column name into dtPorcentaje, so the selected
                    ' column names must match that table's columns; the code expects the saved row
                    ' back, and an empty result throws here before TOTALIZA and the message run.
                    dtPorcentaje.ImportRow(dtBASE.Rows(0))

                    ' Re-applying the NOMBRE sort places the imported row, appended at the end of
                    ' the table, in name order in the grid.
                    bsPorcentaje.Sort = "NOMBRE"

                    ' Find searches the sorted view by LEGAJO and returns the row's index there,
                    ' and the grid selection moves to the edited employee.
                    bsPorcentaje.Position = bsPorcentaje.Find("LEGAJO", .txtLegajo.Text)
                End Using

                ' TOTALIZA runs only after the refreshed row is in the local table, so it sees the
                ' saved value.
                TOTALIZA()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' The dialog is closed and disposed on both the saved and cancelled paths; if this
            ' name is the form's default instance, the next use gets a fresh form, so the disabled
            ' legajo controls do not carry over.
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Follows the same sequence as ModificarPorcentaje but on the quantity grid, dtCantidad,
    ''' bsCantidad and the quantity table object; it has the same preconditions on the current row
    ''' and txtCodigo.
    ''' </summary>
    Private Sub ModificarCantidad()
        With frmLegajos_conceptos_fijos_por_concepto_cantidad
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgCantidad.CurrentRow.Cells("dgcCantidadLegajo").Value.ToString
            .txtNombre.Text = dgCantidad.CurrentRow.Cells("dgcCantidadNombre").Value.ToString
            ' The same format as the percentage edit: 3 shows as "3.00" and 2.5 as "2.50", and
            ' Decimal.Parse reads the text back after the dialog.
            .txtCantidad.Text = Format(dgCantidad.CurrentRow.Cells("dgcCantidadCantidad").Value, "#,##0.00########")
            .txtComentarios.Text = dgCantidad.CurrentRow.Cells("dgcCantidadComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If Not .cancelado Then
                ' The local removal is accepted before the database write, so importing the
                ' refreshed row below leaves one row per legajo.
                dgCantidad.Rows.Remove(dgCantidad.CurrentRow)
                dtCantidad.AcceptChanges()

                Using cnBASE As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnBASE.Open()
                    Dim trBASE As SqlClient.SqlTransaction
                    trBASE = cnBASE.BeginTransaction

                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.UPDATE(trBASE, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)

                    trBASE.Commit()
                End Using

                ' The query is passed inline and has the same join shape and key filter as the
                ' percentage edit, here on the quantity table.
                Using daBASE As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                         "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD " & _
                                         "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO " & _
                                         "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO " & _
                                         "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                         "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                         "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                         "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO = " & Long.Parse(.txtLegajo.Text), CADENA_CONEXION_SQLSERVER)
                    Dim dtBASE As New DataTable

                    daBASE.Fill(dtBASE)

                    ' An empty result throws on Rows(0); otherwise the row is matched into
                    ' dtCantidad by column name.
                    dtCantidad.ImportRow(dtBASE.Rows(0))

                    bsCantidad.Sort = "NOMBRE"

                    bsCantidad.Position = bsCantidad.Find("LEGAJO", .txtLegajo.Text)
                End Using

                TOTALIZA()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Follows the same sequence on the amount grid, dtMonto, bsMonto and the amount table object,
    ''' with the same current-row and txtCodigo preconditions.
    ''' </summary>
    Private Sub ModificarMonto()
        With frmLegajos_conceptos_fijos_por_concepto_monto
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgMonto.CurrentRow.Cells("dgcMontoLegajo").Value.ToString
            .txtNombre.Text = dgMonto.CurrentRow.Cells("dgcMontoNombre").Value.ToString
            ' An amount such as 15000 shows as "15,000.00" and returns as 15000 through
            ' Decimal.Parse.
            .txtMonto.Text = Format(dgMonto.CurrentRow.Cells("dgcMontoMonto").Value, "#,##0.00########")
            .txtComentarios.Text = dgMonto.CurrentRow.Cells("dgcMontoComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If Not .cancelado Then
                ' Removing and accepting first means the ImportRow below replaces the row rather
                ' than duplicating it in dtMonto.
                dgMonto.Rows.Remove(dgMonto.CurrentRow)
                dtMonto.AcceptChanges()

                Using cnBASE As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnBASE.Open()
                    Dim trBASE As SqlClient.SqlTransaction
                    trBASE = cnBASE.BeginTransaction

                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.UPDATE(trBASE, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)

                    trBASE.Commit()
                End Using

                Dim str As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                           "SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " & _
                                           "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                           "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO " & _
                                           "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO " & _
                                           "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO " & _
                                           "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                           "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                           "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                           "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO = " & Long.Parse(.txtLegajo.Text)

                Using daBASE As New SqlClient.SqlDataAdapter(str, CADENA_CONEXION_SQLSERVER)
                    Dim dtBASE As New DataTable

                    daBASE.Fill(dtBASE)

                    ' Column names from the SELECT must match dtMonto for ImportRow to fill them.
                    dtMonto.ImportRow(dtBASE.Rows(0))

                    bsMonto.Sort = "NOMBRE"

                    bsMonto.Position = bsMonto.Find("LEGAJO", .txtLegajo.Text)
                End Using

                TOTALIZA()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Adds an include/exclude entry: the dialog gets only the concept code, so the user picks the
    ''' legajo there, and on save the record is inserted rather than updated.
    ''' </summary>
    Private Sub NuevoIncluir()
        With frmLegajos_conceptos_fijos_por_concepto_incluir
            .codigo = Integer.Parse(txtCodigo.Text)

            .ShowDialog()

            If Not .cancelado Then
                Using cnBASE As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnBASE.Open()
                    Dim trBASE As SqlClient.SqlTransaction
                    trBASE = cnBASE.BeginTransaction

                    ' SelectedIndex 0 is stored as True and any other index as False;
                    ' ModificarIncluir uses the reverse mapping, True to 0 and False to 1, so a
                    ' value round-trips through the dialog.
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.INSERT(trBASE, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), IIf(.txtIncluir.SelectedIndex = 0, True, False), .txtComentarios.Text)

                    trBASE.Commit()
                End Using

                Dim str As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                           "SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " & _
                                           "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                           "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR " & _
                                           "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO " & _
                                           "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO " & _
                                           "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                           "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                           "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                           "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO = " & Long.Parse(.txtLegajo.Text)

                Using daBASE As New SqlClient.SqlDataAdapter(str, CADENA_CONEXION_SQLSERVER)
                    Dim dtBASE As New DataTable

                    daBASE.Fill(dtBASE)

                    ' No local row is removed first, so the fetched row is added to dtIncluir as a
                    ' new entry.
                    dtIncluir.ImportRow(dtBASE.Rows(0))
                End Using

                ' The cursor moves to the new legajo using a numeric search value; the sort order
                ' is left as it is.
                bsIncluir.Position = bsIncluir.Find("LEGAJO", Long.Parse(.txtLegajo.Text))

                TOTALIZA()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Edits the include flag and comments of the current dgIncluir row, with the same remove,
    ''' update, re-read and import sequence as the value grids.
    ''' </summary>
    Private Sub ModificarIncluir()
        With frmLegajos_conceptos_fijos_por_concepto_incluir
            .codigo = Integer.Parse(txtCodigo.Text)
            .txtLegajo.Text = dgIncluir.CurrentRow.Cells("dgcIncluirLegajo").Value.ToString
            .txtNombre.Text = dgIncluir.CurrentRow.Cells("dgcIncluirNombre").Value.ToString
            ' The stored flag maps to the combo index, True to 0 and False to 1; CBool needs a
            ' non-null cell value here.
            .txtIncluir.SelectedIndex = IIf(CBool(dgIncluir.CurrentRow.Cells("dgcIncluirIncluir").Value), 0, 1)
            .txtComentarios.Text = dgIncluir.CurrentRow.Cells("dgcIncluirComentarios").Value.ToString

            .txtLegajo.Enabled = False
            .cmdBuscarLegajo.Enabled = False

            .ShowDialog()

            If Not .cancelado Then
                dgIncluir.Rows.Remove(dgIncluir.CurrentRow)
                dtIncluir.AcceptChanges()

                Using cnBASE As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnBASE.Open()
                    Dim trBASE As SqlClient.SqlTransaction
                    trBASE = cnBASE.BeginTransaction

                    ' The index is converted back the same way as in NuevoIncluir, so an unchanged
                    ' selection writes the same flag.
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.UPDATE(trBASE, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), IIf(.txtIncluir.SelectedIndex = 0, True, False), .txtComentarios.Text)

                    trBASE.Commit()
                End Using

                Dim str As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                           "SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " & _
                                           "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                           "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR " & _
                                           "LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO " & _
                                           "LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO " & _
                                           "LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                           "LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                           "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                           "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO = " & Long.Parse(.txtLegajo.Text)

                Using daBASE As New SqlClient.SqlDataAdapter(str, CADENA_CONEXION_SQLSERVER)
                    Dim dtBASE As New DataTable

                    daBASE.Fill(dtBASE)

                    ' The freshly read row replaces the one removed above.
                    dtIncluir.ImportRow(dtBASE.Rows(0))

                    bsIncluir.Sort = "NOMBRE"

                    bsIncluir.Position = bsIncluir.Find("LEGAJO", .txtLegajo.Text)
                End Using

                TOTALIZA()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Deletes every selected include row, one at a time, after a confirmation, then keeps the
    ''' selection near where it was.
    ''' </summary>
    Private Sub BorrarIncluir()
        If dgIncluir.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The default button is No, so pressing Enter at the prompt cancels the deletion.
        If MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The current row's index is saved before any removal so the selection can be restored to
        ' the same position afterwards.
        Dim i As Integer = dgIncluir.CurrentRow.Index

        Try
            For Each dgRow As DataGridViewRow In dgIncluir.SelectedRows
                ' Each row's database delete runs just before its grid removal; if one throws, the
                ' rows handled earlier are already deleted, the loop stops, and control goes to
                ' the Catch.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.DELETE(CLng(dgRow.Cells("dgcIncluirLegajo").Value), Integer.Parse(txtCodigo.Text))

                dgIncluir.Rows.Remove(dgRow)
            Next
            ' Reached only when every delete succeeded; it accepts all the local removals at once.
            dtIncluir.AcceptChanges()

            ' Example: with five rows, current index 2 and rows 2 and 3 deleted, three rows
            ' remain, and 2 is still valid, so the row that was at index 4 becomes current; if
            ' instead rows 3 and 4 were deleted from index 4, the last row, index 2, is selected,
            ' and an empty grid is left with no selection.
            If dgIncluir.Rows.Count - 1 >= i Then
                dgIncluir.CurrentCell = dgIncluir.Rows(i).Cells(0)
            ElseIf dgIncluir.Rows.Count > 0 Then
                dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
            End If

            TOTALIZA()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
