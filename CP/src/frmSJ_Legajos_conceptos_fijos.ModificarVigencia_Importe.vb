' Edits a legajo's fixed concepts in three grids: validity periods, fixed amounts and percentages.
' Every handler parses the legajo from txtLegajo and stops when oSJ_TABLA_LEGAJOS.ACTIVO returns
' False. Save handlers open a modal editor form, and if the editor is not cancelled they write
' through a data object inside a committed transaction. They then read the saved row back with its
' joined descriptions into a scratch DataTable, import it into the bound table (dtVigencia,
' dtImporte or dtPorcentaje), and move the matching BindingSource onto it. Edits drop the stale
' local row first, and inserts and deletes refresh the tab caption count.
Imports GalteMex

Partial Public Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the validity editor prefilled from the current grid row and saves the changed dates,
    ''' message and comments for that concept. The concept code cannot change, so the same code is
    ''' used for the update, the local remove and the read-back.
    ''' </summary>
    Private Sub ModificarVigencia()
        Dim L As Long

        ' If txtLegajo does not parse as a Long, nothing happens and no message is shown.
        If Long.TryParse(Me.txtLegajo.Text, L) Then
            ' The selection is checked before the ACTIVO lookup, so with no current row the user
            ' sees the selection message and no database call is made.
            If IsNothing(dgVigencia.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(L) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Uses the form's default instance. Because it is disposed at the end, the next call
            ' gets a new instance and none of the text set here carries over.
            With frmSJ_Legajos_conceptos_fijos_vigencia
                .LEGAJO = L
                .txtCodigo.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaCodigo").Value.ToString
                .txtDescripcion.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaDescripcion").Value.ToString
                .txtDesde.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaDesde").Value.ToString
                .txtHasta.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaHasta").Value.ToString
                .txtMensaje.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaMensaje").Value.ToString
                .txtComentarios.Text = dgVigencia.CurrentRow.Cells("dgcVigenciaComentarios").Value.ToString

                ' Locking the code field and the concept search keeps the row key fixed. After the
                ' dialog closes, txtCodigo is read again as the key for UPDATE, Rows.Find and the
                ' @CODIGO filter.
                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False

                .ShowDialog()

                ' CANCELADO is read after ShowDialog returns. False means the user confirmed, and
                ' only then is anything written.
                If .CANCELADO = False Then
                    ' Only the single UPDATE runs in the transaction. If it throws, the Using
                    ' disposes the connection before Commit is reached, so the change is not
                    ' applied.
                    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        sqlConn.Open()

                        Dim oTrans As SqlClient.SqlTransaction = sqlConn.BeginTransaction

                        ' The validity dates are passed as the raw editor text, not as parsed
                        ' dates.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.UPDATE(oTrans, L, Integer.Parse(.txtCodigo.Text), .txtDesde.Text, .txtHasta.Text, .txtMensaje.Text, .txtComentarios.Text)

                        oTrans.Commit()
                    End Using

                    ' The old row is removed after the save because the row read back is
                    ' imported as a new row. Keeping both would show the concept twice.
                    dtVigencia.Rows.Remove(dtVigencia.Rows.Find(CInt(.txtCodigo.Text)))

                    ' A second connection is opened after the commit, so the read-back sees the
                    ' saved values.
                    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        sqlConn.Open()

                        ' The joins add the concept, name, category, situation and area
                        ' descriptions, giving the row the same columns the grid shows. The filter
                        ' on register, legajo and code returns just the edited row.
                        Using sqlDa As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO = " & L & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO = @CODIGO", sqlConn)
                            sqlDa.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                            Dim dtAux As New DataTable

                            ' Fill creates the columns from the result set. ImportRow below copies
                            ' values into dtVigencia by matching column names.
                            sqlDa.Fill(dtAux)

                            ' Rows(0) expects the read-back to find the row. With an empty result
                            ' it throws IndexOutOfRangeException.
                            dtVigencia.ImportRow(dtAux.Rows(0))

                            ' BindingSource.Find returns the index of the row whose CODIGO
                            ' matches, or -1 if none does, and setting Position selects that row
                            ' in the grid.
                            bsVigencia.Position = bsVigencia.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                        End Using
                    End Using

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Runs on both the confirmed and the cancelled path, so the editor is always
                ' released.
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Adds a new fixed amount. There is no grid selection check, because the editor starts empty
    ''' and the user picks the concept code there. Nothing local is removed, since the row is new.
    ''' </summary>
    Private Sub NuevoImporte()
        Dim L As Long

        If Long.TryParse(Me.txtLegajo.Text, L) Then
            If oSJ_TABLA_LEGAJOS.ACTIVO(L) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Legajos_conceptos_fijos_importe
                .LEGAJO = L
                .ShowDialog()

                If .CANCELADO = False Then
                    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        sqlConn.Open()

                        Dim oTrans As SqlClient.SqlTransaction = sqlConn.BeginTransaction

                        ' Decimal.Parse uses the current culture with NumberStyles.Number, so
                        ' group separators are accepted. For example, "1,234.50" parses to 1234.5
                        ' under a culture that uses those separators.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.INSERT(oTrans, L, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text)

                        oTrans.Commit()
                    End Using

                    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        sqlConn.Open()

                        ' Same joined read-back as the validity edit, but against the amounts
                        ' table, so dtImporte receives a row shaped like its existing ones.
                        Using sqlDa As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO = " & L & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO = @CODIGO", sqlConn)
                            sqlDa.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                            Dim dtAux As New DataTable

                            sqlDa.Fill(dtAux)

                            ' The imported row becomes a new row in dtImporte, which feeds the
                            ' grid through bsImporte.
                            dtImporte.ImportRow(dtAux.Rows(0))
                        End Using
                    End Using

                    ' Runs after the connection is closed. Find works on the in-memory binding
                    ' source only.
                    bsImporte.Position = bsImporte.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                    ' The caption counts the rows now in dtImporte. For example, two existing rows
                    ' plus this insert shows "Importe (3)".
                    tc.TabPages("TabPageImporte").Text = "Importe" & " (" & dtImporte.Rows.Count & ")"

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Edits the current amount row in the same way ModificarVigencia edits a validity row. Here,
    ''' however, the save and read-back sit in a Try, so an error is reported in a message box and
    ''' the editor is still closed and disposed.
    ''' </summary>
    Private Sub ModificarImporte()
        Dim L As Long

        If Long.TryParse(Me.txtLegajo.Text, L) Then
            If IsNothing(dgImporte.CurrentRow) Then
                MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(L) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Legajos_conceptos_fijos_importe
                .LEGAJO = L
                .txtCodigo.Text = dgImporte.CurrentRow.Cells("dgcImporteCodigo").Value.ToString
                .txtDescripcion.Text = dgImporte.CurrentRow.Cells("dgcImporteDescripcion").Value.ToString
                ' The pattern keeps at least two decimals and at most ten, with group separators.
                ' For example, 1234.5 shows as "1,234.50" and 0.123456789 as "0.123456789", in a
                ' culture using comma grouping and point decimals. Decimal.Parse later reads this
                ' text back.
                .txtImporte.Text = Format(dgImporte.CurrentRow.Cells("dgcImporteImporte").Value, "#,##0.00########")
                .txtComentarios.Text = dgImporte.CurrentRow.Cells("dgcImporteComentarios").Value.ToString

                .txtCodigo.Enabled = False
                .cmdBuscarConcepto.Enabled = False

                .ShowDialog()

                If .CANCELADO = False Then
                    ' Covers the UPDATE, the local remove and the read-back. If any of them
                    ' throws, the catch shows ex.Message and the success message is skipped.
                    Try
                    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        sqlConn.Open()

                        Dim oTrans As SqlClient.SqlTransaction = sqlConn.BeginTransaction

                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.UPDATE(oTrans, L, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtImporte.Text), .txtComentarios.Text)

                        oTrans.Commit()
                    End Using

                    ' Same remove-before-reimport step as in ModificarVigencia. Rows.Find needs
                    ' dtImporte to have a primary key on the code column, or it throws.
                    dtImporte.Rows.Remove(dtImporte.Rows.Find(CInt(.txtCodigo.Text)))

                    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        sqlConn.Open()

                        Using sqlDa As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO = " & L & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO = @CODIGO", sqlConn)
                            sqlDa.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                            Dim dtAux As New DataTable

                            sqlDa.Fill(dtAux)

                            dtImporte.ImportRow(dtAux.Rows(0))

                            bsImporte.Position = bsImporte.Find("CODIGO", Integer.Parse(.txtCodigo.Text))
                        End Using
                    End Using

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        ' After this message, execution continues to Close and Dispose below.
                        MessageBox.Show("Error al intentar grabar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If

                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Deletes every selected amount row, first from the database and then from dtImporte, after a
    ''' Yes/No confirmation.
    ''' </summary>
    Private Sub BorrarImporte()
        Dim L As Long

        If Long.TryParse(Me.txtLegajo.Text, L) Then
            ' SelectedRows counts whole selected rows only. Selected cells alone leave it at zero.
            If Me.dgImporte.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If oSJ_TABLA_LEGAJOS.ACTIVO(L) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Button2 makes No the default, so pressing Enter cancels the delete.
            If MessageBox.Show("Está seguro que desea eliminar " & dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If

            Dim CodigoFila As Integer

            ' Stores the current row's grid index, not a concept code. It is used afterwards to
            ' put the cursor back near where it was.
            CodigoFila = dgImporte.CurrentRow.Index

            Try
                ' Each DELETE runs on its own, with no shared transaction. If one fails, rows
                ' already deleted stay deleted, the loop stops, and the catch reports the error.
                For Each Fila As DataGridViewRow In dgImporte.SelectedRows
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.DELETE(L, CInt(Fila.Cells("dgcImporteCodigo").Value))
                    ' The row is found by its code through the table's primary key, not by grid
                    ' index, because indexes shift as rows are removed.
                    dtImporte.Rows.Remove(dtImporte.Rows.Find(CInt(Fila.Cells("dgcImporteCodigo").Value)))
                Next

                ' Keeps the same index if it still exists, otherwise falls back to the last row.
                ' For example, with five rows, index 4 current and two rows deleted, three remain;
                ' 2 >= 4 is false, so row 2 becomes current. With no rows left, nothing is
                ' selected.
                If dgImporte.Rows.Count - 1 >= CodigoFila Then
                    dgImporte.CurrentCell = dgImporte.Rows(CodigoFila).Cells(0)
                Else
                    If dgImporte.Rows.Count > 0 Then
                        dgImporte.CurrentCell = dgImporte.Rows(dgImporte.Rows.Count - 1).Cells(0)
                    End If
                End If

                ' When the table is empty the count is dropped from the caption, giving "Importe"
                ' rather than "Importe (0)".
                If dtImporte.Rows.Count > 0 Then
                    tc.TabPages("TabPageImporte").Text = "Importe" & " (" & dtImporte.Rows.Count & ")"
                Else
                    tc.TabPages("TabPageImporte").Text = "Importe"
                End If

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Adds a fixed percentage. It follows NuevoImporte step for step, using the percentage editor,
    ''' oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE, dtPorcentaje and bsPorcentaje.
    ''' </summary>
    Private Sub NuevoPorcentaje()
        Dim L As Long

        If Long.TryParse(Me.txtLegajo.Text, L) Then
            If oSJ_TABLA_LEGAJOS.ACTIVO(L) = False Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            With frmSJ_Legajos_conceptos_fijos_porcentaje
                .LEGAJO = L
                .ShowDialog()

                If .CANCELADO = False Then
                    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        sqlConn.Open()

                        Dim oTrans As SqlClient.SqlTransaction = sqlConn.BeginTransaction

                        ' The percentage is parsed with Decimal.Parse under the same culture rules
                        ' as the amounts. Text that does not parse throws here, before Commit is
                        ' reached.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.INSERT(oTrans, L, Integer.Parse(.txtCodigo.Text), Decimal.Parse(.txtPorcentaje.Text), .txtComentarios.Text)

                        oTrans.Commit()
                    End Using

                    Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        sqlConn.Open()

                        ' The join matches the amounts query, so imported rows line up with the
                        ' existing dtPorcentaje columns.
                        Using sqlDa As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO = " & L & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO = @CODIGO", sqlConn)
                            sqlDa.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))

                            Dim dtAux As New DataTable

                            sqlDa.Fill(dtAux)

                            ' As with the amounts, Rows(0) needs the read-back to return the
                            ' inserted row.
                            dtPorcentaje.ImportRow(dtAux.Rows(0))
                        End Using
                    End Using

                    bsPorcentaje.Position = bsPorcentaje.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                    ' The count includes the row just imported. For example, one existing
                    ' percentage becomes "Porcentaje (2)".
                    tc.TabPages("TabPagePorcentaje").Text = "Porcentaje" & " (" & dtPorcentaje.Rows.Count & ")"

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                .Close()
                .Dispose()
            End With
        End If
    End Sub
End Class
