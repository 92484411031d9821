' Lets the user edit and delete percentage entries, add, edit and delete price entries, and add
' quantity entries, all for the fixed concepts of the employee record typed in txtLegajo. Each
' action first parses txtLegajo and checks oSJ_TABLA_LEGAJOS.ACTIVO. It then either opens a modal
' detail form or deletes the selected grid rows. Saves go through the oSJ_TABLA_... helpers inside
' a transaction on their own connection. The changed row is then re-read with joins on a second
' connection and imported into dtPorcentaje, dtPrecio or dtCantidad, so the grid refreshes without
' a full reload, and the binding sources and tab captions on tc are kept in step with those
' tables.
Imports GalteMex
Imports System.Data.SqlClient

Partial Public Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Edits the row currently selected in dgPorcentaje. The grid values are copied into the
    ''' dialog, and the code and concept search are locked so only the percentage and comments can
    ''' change. After confirmation the database row is updated and the in-memory row is replaced by
    ''' a freshly read one. Nothing at all happens if txtLegajo does not hold a whole number.
    ''' </summary>
    Private Sub ModificarPorcentaje()
        Dim Legajo As Long

        If Long.TryParse(txtLegajo.Text, Legajo) = True Then

            ' CurrentRow is Nothing when the grid has no current row; reading its cells below
            ' would fail, so this check runs before the ACTIVO lookup.
            If IsNothing(dgPorcentaje.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Records whose ACTIVO is False are treated as archived and cannot be changed; every
            ' action in this file repeats this check before touching data.
            If oSJ_TABLA_LEGAJOS.ACTIVO(Legajo) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The dialog is used through its default instance. Because it is disposed at the end
            ' of this block, the next use of the default instance gets a new form, so the locked
            ' code field and prefilled text do not carry over into a later use of the same dialog.
            With frmSJ_Legajos_conceptos_fijos_porcentaje

                .LEGAJO = Legajo
                .txtCodigo.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeCodigo").Value.ToString
                .txtDescripcion.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeDescripcion").Value.ToString
                ' The format shows group separators, at least two and at most ten decimals: in a
                ' culture grouping with commas, 1500 appears as 1,500.00 and 0.125 as 0.125.
                ' Decimal.Parse later reads the text back under the same culture, and its default
                ' style accepts the group separators.
                .txtPorcentaje.Text = Format(dgPorcentaje.CurrentRow.Cells("dgcPorcentajePorcentaje").Value, "#,##0.00########")
                .txtComentarios.Text = dgPorcentaje.CurrentRow.Cells("dgcPorcentajeComentarios").Value.ToString

                ' With the code locked, the text read back after the dialog closes is the same key
                ' the row was opened with, which the UPDATE, the Rows.Find and the re-read all
                ' depend on.
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False

                ' ShowDialog blocks until the dialog closes; CANCELADO and the text boxes are read
                ' afterwards, which is why Close and Dispose come only at the end of the With
                ' block.
                .ShowDialog()

                If Not .CANCELADO Then

                    ' If UPDATE throws, the Using disposes the connection with the transaction
                    ' uncommitted, so nothing is saved, and the exception leaves this method
                    ' because there is no Try here.
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        Dim t As SqlTransaction = cn.BeginTransaction

                        ' Integer.Parse and Decimal.Parse throw on text they cannot read, and they
                        ' do so before anything is written.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.UPDATE(t, Legajo, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text)

                        t.Commit()

                    End Using

                    ' The old row comes out after the update because dtPorcentaje is searched
                    ' with Rows.Find, so it has a primary key on CODIGO. Importing the re-read row
                    ' while the old one is still there would raise a duplicate key error. This
                    ' only holds because the code cannot be edited in the dialog.
                    dtPorcentaje.Rows.Remove(dtPorcentaje.Rows.Find(CInt(.txtCodigo.Text)))

                    ' This connection opens only after the first has committed and closed, so the
                    ' updated values are what the SELECT returns.
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        ' Re-reads only the edited row, joining the concept, employee, category,
                        ' area and situation tables so the row carries the same descriptive
                        ' columns the grid shows. LEFT JOINs keep the row even when a lookup has
                        ' no match, leaving those columns null. The area join matches
                        ' REGISTRO_CUIT as well as the area code, as the employee join does.
                        Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, " & _
                                                              "SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                                              "SJ_TABLA_LEGAJOS.NOMBRE, " & _
                                                              "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " & _
                                                              "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " & _
                                                              "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                                       "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE " & _
                                                              "LEFT JOIN SJ_TABLA_CONCEPTOS " & _
                                                                     "ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO " & _
                                                              "LEFT JOIN SJ_TABLA_LEGAJOS " & _
                                                                     "ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT " & _
                                                                        "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO " & _
                                                              "LEFT JOIN SJ_TABLA_CATEGORIAS " & _
                                                                     "ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                                              "LEFT JOIN SJ_TABLA_AREAS " & _
                                                                     "ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT " & _
                                                                        "AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                                              "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA " & _
                                                                     "ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                                       "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                         "AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO = @LEGAJO " & _
                                                         "AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO = @CODIGO", cn)

                            ' Parameters keep the typed values out of the SQL text; CODIGO is
                            ' parsed again from the locked dialog field.
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Legajo)
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                            Dim dt As New DataTable

                            da.Fill(dt)

                            ' ImportRow copies the fetched row into dtPorcentaje by column name.
                            ' Rows(0) raises an exception if the SELECT found no row, and by then
                            ' the update is already committed.
                            dtPorcentaje.ImportRow(dt.Rows(0))

                            ' Find returns the row's index in the binding source's current view,
                            ' so the grid selection returns to the edited record even if sorting
                            ' placed it elsewhere.
                            bsPorcentaje.Position = bsPorcentaje.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                        End Using

                    End Using

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' Close and Dispose run on both the confirmed and the cancelled path.
                .Close()

                .Dispose()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Deletes every selected percentage row from the database and from dtPorcentaje, after the
    ''' user confirms with the row count shown. Afterwards the current cell moves to a nearby row
    ''' and the tab caption is recounted.
    ''' </summary>
    Private Sub BorrarPorcentaje()

        Dim Legajo As Long

        If Long.TryParse(txtLegajo.Text, Legajo) = True Then

            ' This counts whole selected rows, not the current row as the edit does, so several
            ' rows can be removed at once.
            If dgPorcentaje.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(Legajo) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Button2 makes No the default, so pressing Enter does not delete; the box offers only
            ' Yes and No, so any answer but No goes on.
            If MessageBox.Show("Está seguro que desea eliminar " & dgPorcentaje.SelectedRows.Count.ToString & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The index is taken before any deletion so the cursor can be put back near the same
            ' place afterwards.
            Dim ixPorcentaje As Integer = dgPorcentaje.CurrentRow.Index

            Try

                ' Each row is deleted on its own with no shared transaction. If one DELETE throws,
                ' the rows handled before it are already gone from both the database and
                ' dtPorcentaje, and the Catch shows the error without updating the tab caption.
                For Each i As DataGridViewRow In dgPorcentaje.SelectedRows

                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.DELETE(Legajo, CInt(i.Cells("dgcPorcentajeCodigo").Value))

                    ' The DataTable row is located by its CODIGO key, so the in-memory table
                    ' matches the database without a reload.
                    dtPorcentaje.Rows.Remove(dtPorcentaje.Rows.Find(CInt(i.Cells("dgcPorcentajeCodigo").Value)))

                Next

                ' Worked example: five rows with the current one at index 3. Deleting indexes 3
                ' and 4 leaves three rows; 2 >= 3 is false, so the last row, index 2, becomes
                ' current. If no rows remain, neither branch runs.
                If (dgPorcentaje.Rows.Count - 1) >= ixPorcentaje Then
                    dgPorcentaje.CurrentCell = dgPorcentaje.Rows.Item(ixPorcentaje).Cells(0)
                ElseIf dgPorcentaje.Rows.Count > 0 Then
                    dgPorcentaje.CurrentCell = dgPorcentaje.Rows.Item(dgPorcentaje.Rows.Count - 1).Cells(0)
                End If

                ' The count appears in parentheses only while rows remain, for example Porcentaje
                ' (2), and the caption goes back to plain Porcentaje at zero.
                If dtPorcentaje.Rows.Count > 0 Then
                    tc.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count.ToString & ")"
                Else
                    tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
                End If

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception

                ' Any exception from the loop or the repositioning ends here; the exception text
                ' is shown after a blank line.
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If

    End Sub


    ''' <summary>
    ''' Adds a price entry. The dialog starts empty apart from LEGAJO, so the user picks the concept
    ''' code there. On confirmation the row is inserted, read back with its descriptive columns and
    ''' appended to dtPrecio. Unlike the edit path, no row is removed before the import.
    ''' </summary>
    Private Sub NuevoPrecio()

        Dim Legajo As Long

        If Long.TryParse(txtLegajo.Text, Legajo) = True Then

            If oSJ_TABLA_LEGAJOS.ACTIVO(Legajo) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Legajos_conceptos_fijos_precio

                .LEGAJO = Legajo

                .ShowDialog()

                If Not .CANCELADO Then

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        Dim t As SqlTransaction = cn.BeginTransaction

                        ' INSERT takes the transaction so it runs on this connection; Commit is
                        ' reached only if INSERT returns without error, otherwise disposing the
                        ' connection leaves nothing saved.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.INSERT(t, Legajo, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text)

                        t.Commit()

                    End Using

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        ' This is the same joined single-row re-read as in the percentage edit,
                        ' run against the price table so the new row has the grid's descriptive
                        ' columns.
                        Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, " & _
                                                              "SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                                              "SJ_TABLA_LEGAJOS.NOMBRE, " & _
                                                              "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " & _
                                                              "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " & _
                                                              "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                                       "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO " & _
                                                              "LEFT JOIN SJ_TABLA_CONCEPTOS " & _
                                                                     "ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO " & _
                                                              "LEFT JOIN SJ_TABLA_LEGAJOS " & _
                                                                     "ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT " & _
                                                                        "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO " & _
                                                              "LEFT JOIN SJ_TABLA_CATEGORIAS " & _
                                                                     "ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                                              "LEFT JOIN SJ_TABLA_AREAS " & _
                                                                     "ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT " & _
                                                                        "AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                                              "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA " & _
                                                                     "ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                                       "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                         "AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO = @LEGAJO " & _
                                                         "AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO = @CODIGO", cn)

                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Legajo)
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                            Dim dt As New DataTable

                            da.Fill(dt)

                            ' The new row is appended to dtPrecio. Rows(0) expects the committed
                            ' insert to be found by the SELECT and raises an exception if nothing
                            ' comes back.
                            dtPrecio.ImportRow(dt.Rows(0))

                        End Using

                    End Using

                    ' The selection moves to the new row. This runs after both connections close
                    ' because it only touches the binding source.
                    bsPrecio.Position = bsPrecio.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                    ' After a successful import dtPrecio holds at least one row, so the caption
                    ' here always takes the counted form, for example Precio (1).
                    tc.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count.ToString & ")"

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' Disposing lets the next use of the default dialog instance start from a fresh,
                ' empty form.
                .Close()

                .Dispose()

            End With

        End If


    End Sub

    ''' <summary>
    ''' Edits the current price row, following ModificarPorcentaje step for step with dgPrecio,
    ''' dtPrecio, bsPrecio and the price dialog.
    ''' </summary>
    Private Sub ModificarPrecio()

        Dim Legajo As Long

        If Long.TryParse(txtLegajo.Text, Legajo) = True Then

            If IsNothing(dgPrecio.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(Legajo) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Legajos_conceptos_fijos_precio

                .LEGAJO = Legajo
                .txtCodigo.Text = dgPrecio.CurrentRow.Cells("dgcPrecioCodigo").Value.ToString
                .txtDescripcion.Text = dgPrecio.CurrentRow.Cells("dgcPrecioDescripcion").Value.ToString
                ' The display format matches the percentage edit: 12.5 shows as 12.50, and extra
                ' decimals are kept up to ten.
                .txtPrecio.Text = Format(dgPrecio.CurrentRow.Cells("dgcPrecioPrecio").Value, "#,##0.00########")
                .txtComentarios.Text = dgPrecio.CurrentRow.Cells("dgcPrecioComentarios").Value.ToString

                ' The code is locked for the same reason as in the percentage edit: the key read
                ' back below must be the key of the row being replaced.
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False

                .ShowDialog()

                If Not .CANCELADO Then

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        Dim t As SqlTransaction = cn.BeginTransaction

                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.UPDATE(t, Legajo, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text)

                        t.Commit()

                    End Using

                    ' Between this removal and the import below, dtPrecio lacks the row. If the
                    ' re-read throws, the grid keeps showing the list without it even though the
                    ' update was committed.
                    dtPrecio.Rows.Remove(dtPrecio.Rows.Find(CInt(.txtCodigo.Text)))

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, " & _
                                                              "SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                                              "SJ_TABLA_LEGAJOS.NOMBRE, " & _
                                                              "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " & _
                                                              "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " & _
                                                              "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                                       "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO " & _
                                                              "LEFT JOIN SJ_TABLA_CONCEPTOS " & _
                                                                     "ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO " & _
                                                              "LEFT JOIN SJ_TABLA_LEGAJOS " & _
                                                                     "ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT " & _
                                                                        "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO " & _
                                                              "LEFT JOIN SJ_TABLA_CATEGORIAS " & _
                                                                     "ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                                              "LEFT JOIN SJ_TABLA_AREAS " & _
                                                                     "ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT " & _
                                                                        "AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                                              "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA " & _
                                                                     "ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                                       "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                         "AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO = @LEGAJO " & _
                                                         "AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO = @CODIGO", cn)

                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Legajo)
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                            Dim dt As New DataTable

                            da.Fill(dt)

                            dtPrecio.ImportRow(dt.Rows(0))

                            ' Here Position is set inside the Using, unlike NuevoPrecio; either
                            ' placement works because Find only reads the binding source.
                            bsPrecio.Position = bsPrecio.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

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
    ''' Deletes the selected price rows, following BorrarPorcentaje with dgPrecio, dtPrecio and the
    ''' TabPagePrecio caption.
    ''' </summary>
    Private Sub BorrarPrecio()

        Dim Legajo As Long

        If Long.TryParse(txtLegajo.Text, Legajo) = True Then

            If dgPrecio.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(Legajo) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If MessageBox.Show("Está seguro que desea eliminar " & dgPrecio.SelectedRows.Count.ToString & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The index is saved before the loop so the repositioning below can aim at the same
            ' index.
            Dim ixPrecio As Integer = dgPrecio.CurrentRow.Index

            Try

                ' There is one DELETE per row and no enclosing transaction, so a failure partway
                ' through leaves the earlier deletions in place in the database and in dtPrecio.
                For Each i As DataGridViewRow In dgPrecio.SelectedRows

                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.DELETE(Legajo, CInt(i.Cells("dgcPrecioCodigo").Value))

                    dtPrecio.Rows.Remove(dtPrecio.Rows.Find(CInt(i.Cells("dgcPrecioCodigo").Value)))

                Next

                ' Example: three rows, current index 0. Deleting index 0 leaves two rows; 1 >= 0
                ' is true, so index 0, formerly the second row, becomes current.
                If (dgPrecio.Rows.Count - 1) >= ixPrecio Then
                    dgPrecio.CurrentCell = dgPrecio.Rows.Item(ixPrecio).Cells(0)
                ElseIf dgPrecio.Rows.Count > 0 Then
                    dgPrecio.CurrentCell = dgPrecio.Rows.Item(dgPrecio.Rows.Count - 1).Cells(0)
                End If

                ' The caption reads, for example, Precio (4), or plain Precio once the table is
                ' empty.
                If dtPrecio.Rows.Count > 0 Then
                    tc.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count.ToString & ")"
                Else
                    tc.TabPages("TabPagePrecio").Text = "Precio"
                End If

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception

                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Adds a quantity entry through the quantity dialog, following NuevoPrecio with dtCantidad,
    ''' bsCantidad and the TabPageCantidad caption. The quantity is parsed as Decimal, so fractional
    ''' amounts pass through unchanged.
    ''' </summary>
    Private Sub NuevoCantidad()

        Dim Legajo As Long

        If Long.TryParse(txtLegajo.Text, Legajo) = True Then

            If oSJ_TABLA_LEGAJOS.ACTIVO(Legajo) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Legajos_conceptos_fijos_cantidad

                .LEGAJO = Legajo

                .ShowDialog()

                If Not .CANCELADO Then

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        Dim t As SqlTransaction = cn.BeginTransaction

                        ' Decimal.Parse uses the current culture. Text it cannot read throws
                        ' before the insert runs, and the transaction is never committed.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.INSERT(t, Legajo, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)

                        t.Commit()

                    End Using

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                        cn.Open()

                        Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, " & _
                                                              "SJ_TABLA_CONCEPTOS.DESCRIPCION, " & _
                                                              "SJ_TABLA_LEGAJOS.NOMBRE, " & _
                                                              "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " & _
                                                              "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " & _
                                                              "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " & _
                                                       "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD " & _
                                                              "LEFT JOIN SJ_TABLA_CONCEPTOS " & _
                                                                     "ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO " & _
                                                              "LEFT JOIN SJ_TABLA_LEGAJOS " & _
                                                                     "ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT " & _
                                                                        "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO " & _
                                                              "LEFT JOIN SJ_TABLA_CATEGORIAS " & _
                                                                     "ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                                              "LEFT JOIN SJ_TABLA_AREAS " & _
                                                                     "ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT " & _
                                                                        "AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " & _
                                                              "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA " & _
                                                                     "ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " & _
                                                       "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                         "AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO = @LEGAJO " & _
                                                         "AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO = @CODIGO", cn)

                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", Legajo)
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                            Dim dt As New DataTable

                            da.Fill(dt)

                            ' Rows(0) expects the committed insert to be returned by the SELECT
                            ' and raises an exception if no row comes back.
                            dtCantidad.ImportRow(dt.Rows(0))

                        End Using

                    End Using

                    bsCantidad.Position = bsCantidad.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                    ' The caption is recounted from dtCantidad after the import, for example
                    ' Cantidad (3) once a third entry is added.
                    tc.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count.ToString & ")"

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' The dialog is closed and disposed on both the confirmed and the cancelled path,
                ' so the next use starts from a new instance.
                .Close()

                .Dispose()

            End With

        End If

    End Sub

End Class
