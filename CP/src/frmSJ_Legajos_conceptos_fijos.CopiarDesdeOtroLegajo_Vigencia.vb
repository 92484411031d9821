Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.SJ_Module1

Partial Public Class frmSJ_Legajos_conceptos_fijos
    Inherits System.Windows.Forms.Form

#Region "Tool Strip"

#Region "Botones barra de tareas"

    ''' <summary>
    ''' Runs only when txtLegajo holds a valid Long, since TryParse fails on empty or non-numeric
    ''' text. In that case the click does nothing and shows no message.
    ''' </summary>
    Private Sub CopiarDeseOtroLegajoToolStripButton1_Click(sender As Object, e As EventArgs) Handles CopiarDeseOtroLegajoToolStripButton1.Click
        ' ACCEDER AL LEGAJO DONDE SE DEBEN COPIAR CONCEPTOS FIJOS

        Dim LEGAJO_DESTINO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO_DESTINO) Then

            ' Legajos in the historical set are read-only, so the copy is refused before the user
            ' is asked anything.
            If Not oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO_DESTINO) Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            ' The default button is No (Button2), so pressing Enter cancels. The message shows the
            ' active period because every copied validity row will start there.
            If MessageBox.Show("Este proceso copia los valores de un Legajo en otro eliminado antes los que tenía configurado." & vbNewLine & vbNewLine & "El período de vigencia de cada concepto copiado inicia en el período activo (" & SJ_PERIODO_ACTIVO() & ")" & vbNewLine & vbNewLine & "Continúa?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' A result of 0 is treated as no selection. Copying a legajo onto itself is also
            ' refused. Because the destination rows are deleted first, a self-copy would delete
            ' the very rows the inserts later read, and the legajo would end up with no concepts.
            Dim LEGAJO_ORIGEN = oSJ_BuscarLegajo.Buscar(True, False)
            If LEGAJO_ORIGEN = 0 OrElse LEGAJO_ORIGEN = LEGAJO_DESTINO Then Exit Sub

            ' A CONTINUACION SE BORRAN LOS CONCEPTOS FIJOS QUE TUVIERA EL LEGAJO DESTINO
            Try
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                Dim DBTrans As SqlTransaction = cn.BeginTransaction
                ' The eight DELETEs clear the destination legajo in CANTIDAD, IMPORTE, INCLUIR,
                ' MONTO, PORCENTAJE, PRECIO, VALIDO and VIGENCIA. They are scoped to the current
                ' REGISTRO_CUIT, so other registros with the same legajo number are left alone.
                Using cm1 As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_DESTINO, cn, DBTrans)
                    cm1.ExecuteNonQuery()
                End Using
                Using cm2 As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_DESTINO, cn, DBTrans)
                    cm2.ExecuteNonQuery()
                End Using
                Using cm2bis As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_DESTINO, cn, DBTrans)
                    cm2bis.ExecuteNonQuery()
                End Using
                Using cm3 As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_DESTINO, cn, DBTrans)
                    cm3.ExecuteNonQuery()
                End Using
                Using cm4 As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_DESTINO, cn, DBTrans)
                    cm4.ExecuteNonQuery()
                End Using
                Using cm5 As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_DESTINO, cn, DBTrans)
                    cm5.ExecuteNonQuery()
                End Using
                Using cm6 As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_DESTINO, cn, DBTrans)
                    cm6.ExecuteNonQuery()
                End Using
                Using cm7 As New SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_DESTINO, cn, DBTrans)
                    cm7.ExecuteNonQuery()
                End Using

                ' INSERTAR EN CADA TABLA LOS CONCEPTOS FIJOS QUE TUVIERA EL LEGAJO ORIGEN
                Using cm1 As New SqlCommand("INSERT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD (REGISTRO_CUIT, LEGAJO, CODIGO, CANTIDAD, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT REGISTRO_CUIT, " & LEGAJO_DESTINO & ", CODIGO, CANTIDAD, COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd") & "', NULL, @USUARIO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_ORIGEN, cn, DBTrans)
                    ' A Nothing USUARIO is sent as an empty string. AddWithValue cannot infer a
                    ' type from Nothing, so the fallback keeps the parameter bindable.
                    cm1.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    cm1.ExecuteNonQuery()
                End Using
                Using cm2 As New SqlCommand("INSERT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE (REGISTRO_CUIT, LEGAJO, CODIGO, IMPORTE, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT REGISTRO_CUIT, " & LEGAJO_DESTINO & ", CODIGO, IMPORTE, COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd") & "', NULL, @USUARIO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_ORIGEN, cn, DBTrans)
                    cm2.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    cm2.ExecuteNonQuery()
                End Using
                Using cm2bis As New SqlCommand("INSERT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR (REGISTRO_CUIT, LEGAJO, CODIGO, INCLUIR, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT REGISTRO_CUIT, " & LEGAJO_DESTINO & ", CODIGO, INCLUIR, COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd") & "', NULL, @USUARIO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_ORIGEN, cn, DBTrans)
                    cm2bis.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    cm2bis.ExecuteNonQuery()
                End Using
                Using cm3 As New SqlCommand("INSERT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO (REGISTRO_CUIT, LEGAJO, CODIGO, MONTO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT REGISTRO_CUIT, " & LEGAJO_DESTINO & ", CODIGO, MONTO, COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd") & "', NULL, @USUARIO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_ORIGEN, cn, DBTrans)
                    cm3.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    cm3.ExecuteNonQuery()
                End Using
                Using cm4 As New SqlCommand("INSERT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE (REGISTRO_CUIT, LEGAJO, CODIGO, PORCENTAJE, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT REGISTRO_CUIT, " & LEGAJO_DESTINO & ", CODIGO, PORCENTAJE, COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd") & "', NULL, @USUARIO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_ORIGEN, cn, DBTrans)
                    cm4.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    cm4.ExecuteNonQuery()
                End Using
                Using cm5 As New SqlCommand("INSERT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO (REGISTRO_CUIT, LEGAJO, CODIGO, PRECIO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT REGISTRO_CUIT, " & LEGAJO_DESTINO & ", CODIGO, PRECIO, COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd") & "', NULL, @USUARIO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_ORIGEN, cn, DBTrans)
                    cm5.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    cm5.ExecuteNonQuery()
                End Using
                Using cm6 As New SqlCommand("INSERT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO (REGISTRO_CUIT, LEGAJO, CODIGO, VALIDO, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT REGISTRO_CUIT, " & LEGAJO_DESTINO & ", CODIGO, VALIDO, COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd") & "', NULL, @USUARIO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_ORIGEN, cn, DBTrans)
                    cm6.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    cm6.ExecuteNonQuery()
                End Using
                ' Unlike the other seven tables, VIGENCIA_DESDE is not copied; it is set to the
                ' active period. VIGENCIA_HASTA, CODIGO and COMENTARIOS keep the source values.
                ' The other tables copy their single value column as it is.
                Using cm7 As New SqlCommand("INSERT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA (REGISTRO_CUIT, LEGAJO, CODIGO, VIGENCIA_DESDE, VIGENCIA_HASTA, COMENTARIOS, F_ALTA, F_MODI, USUARIO) SELECT REGISTRO_CUIT, " & LEGAJO_DESTINO & ", CODIGO, @PERIODO, VIGENCIA_HASTA, COMENTARIOS, '" & Format(DateTime.Now, "yyyyMMdd") & "', NULL, @USUARIO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & LEGAJO_ORIGEN, cn, DBTrans)
                    ' A Nothing active period is sent as an empty string, the same fallback used
                    ' for USUARIO.
                    cm7.Parameters.AddWithValue("@PERIODO", If(SJ_PERIODO_ACTIVO(), ""))
                    cm7.Parameters.AddWithValue("@USUARIO", If(USUARIO, ""))
                    cm7.ExecuteNonQuery()
                End Using
                DBTrans.Commit()
            End Using
            Catch ex As Exception
                ' The method exits on error, so the grids are not reloaded and the success message
                ' is not shown.
                MessageBox.Show("Error al intentar copiar los conceptos fijos." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End Try

            ' Runs only after a successful commit. All eight grids are reloaded because all eight
            ' tables changed for this legajo.
            FillVigencia()
            FillImporte()
            FillPorcentaje()
            FillPrecio()
            FillCantidad()
            FillMonto()
            FillIncluir()
            FillValido()

            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

#End Region

#Region "Vigencia"

    ''' <summary>
    ''' Uses the position of the selected tab in tc to choose the matching add routine: 0 is
    ''' Vigencia, and 1 to 7 are Importe, Porcentaje, Precio, Cantidad, Monto, Incluir and Valido.
    ''' Any other index does nothing.
    ''' </summary>
    Private Sub NuevoVigenciaToolStripButton_Click(sender As Object, e As EventArgs) Handles NuevoVigenciaToolStripButton.Click
        Select Case tc.SelectedIndex
            Case 0 : NuevoVigencia()
            Case 1 : NuevoImporte()
            Case 2 : NuevoPorcentaje()
            Case 3 : NuevoPrecio()
            Case 4 : NuevoCantidad()
            Case 5 : NuevoMonto()
            Case 6 : NuevoIncluir()
            Case 7 : NuevoValido()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the selected rows one at a time, first from the database and then from dtVigencia.
    ''' </summary>
    Private Sub BorrarVigencia()

        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) Then

            'hay al menos una feha seleccionada
            If dgVigencia.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            'legajo activo
            If Not oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            'confirma
            If MessageBox.Show("Está seguro que desea eliminar " & dgVigencia.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If


            ' Saves the current row index before deleting, so the cursor can be placed back at the
            ' same position afterwards.
            Dim oFila As Integer = dgVigencia.CurrentRow.Index
            Try
                ' Each DELETE call runs on its own, with no shared transaction. If a later row
                ' fails, rows already deleted stay deleted and the catch only reports the error.
                For Each r As DataGridViewRow In dgVigencia.SelectedRows
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.DELETE(
                        LEGAJO,
                        r.Cells(dgcVigenciaCodigo.Index).Value)
                    ' Rows.Find needs dtVigencia to have a primary key on CODIGO. Removing the
                    ' DataRow updates the bound grid, which is why the database and the grid are
                    ' not reloaded.
                    dtVigencia.Rows.Remove(dtVigencia.Rows.Find(CInt(r.Cells(dgcVigenciaCodigo.Index).Value)))
                Next

                ' Example: with five rows and the cursor on index 4, deleting that row leaves four
                ' rows. Since 3 is not >= 4, the else branch moves the cursor to the last row,
                ' index 3. If no rows are left, no cell is selected.
                If dgVigencia.Rows.Count - 1 >= oFila Then
                    dgVigencia.CurrentCell = dgVigencia.Rows.Item(oFila).Cells(0)
                Else
                    If dgVigencia.Rows.Count > 0 Then
                        dgVigencia.CurrentCell = dgVigencia.Rows.Item(dgVigencia.Rows.Count - 1).Cells(0)
                    End If
                End If

                If dtVigencia.Rows.Count > 0 Then
                    ' The caption shows the count of remaining rows, such as "Vigencia (3)", or
                    ' plain "Vigencia" when the table is empty. The page is looked up in
                    ' tc.TabPages by its TabIndex value.
                    tc.TabPages.Item(TabPageVigencia.TabIndex).Text = "Vigencia (" & dtVigencia.Rows.Count & ")"
                Else
                    tc.TabPages.Item(TabPageVigencia.TabIndex).Text = "Vigencia"
                End If


                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Adds one validity row through the detail dialog, saves it, then imports the saved row into
    ''' dtVigencia so the grid shows it without a full reload.
    ''' </summary>
    Private Sub NuevoVigencia()

        Dim LEGAJO As Long
        If Long.TryParse(txtLegajo.Text, LEGAJO) Then

            If Not oSJ_TABLA_LEGAJOS.ACTIVO(LEGAJO) Then
                MessageBox.Show("El legajo está en el histórico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Exit Sub
            End If

            ' Works with the form's default instance. LEGAJO must be set before ShowDialog so the
            ' dialog knows which legajo it is editing.
            With frmSJ_Legajos_conceptos_fijos_vigencia
                .LEGAJO = LEGAJO
                .ShowDialog()
                If Not .CANCELADO Then
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()
                        Dim DBTrans As SqlTransaction
                        DBTrans = cn.BeginTransaction

                        ' The code is read from the dialog's text with Integer.Parse, which throws
                        ' on non-numeric text. The dates, message and comments are passed as the
                        ' dialog's raw text.
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.INSERT(DBTrans,
                                                                   LEGAJO,
                                                                   Integer.Parse(.txtCodigo.Text),
                                                                   .txtDesde.Text,
                                                                   .txtHasta.Text,
                                                                   .txtMensaje.Text,
                                                                   .txtComentarios.Text)

                        DBTrans.Commit()
                    End Using

                    ' Reads the row just inserted back from the database, on a second connection
                    ' opened after the commit, with the same joins the grid uses. This supplies
                    ' the concept description, employee name, category, situation and area columns
                    ' that dtVigencia expects.
                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()
                        'sql

                        Dim sql As String =
                            "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, " &
                            "SJ_TABLA_CONCEPTOS.DESCRIPCION, " &
                            "SJ_TABLA_LEGAJOS.NOMBRE, " &
                            "SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " &
                            "SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, " &
                            "SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA " &
                            "FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA " &
                            "LEFT JOIN SJ_TABLA_CONCEPTOS ON " &
                            "SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO " &
                            "LEFT JOIN SJ_TABLA_LEGAJOS ON " &
                            "SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT " &
                            "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO " &
                            "LEFT JOIN SJ_TABLA_CATEGORIAS ON " &
                            "SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " &
                            "LEFT JOIN SJ_TABLA_AREAS ON " &
                            "SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT " &
                            "AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " &
                            "LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON " &
                            "SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " &
                            "WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT = " & REGISTRO_CUIT &
                                " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO = " & LEGAJO &
                                " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO = @CODIGO"

                        Using da As New SqlDataAdapter(sql, cn)
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim dt As New DataTable
                            da.Fill(dt)
                            ' Only the first result row is imported. If the query returns no row,
                            ' Rows(0) throws.
                            dtVigencia.ImportRow(dt.Rows(0))
                        End Using
                    End Using

                    ' Moves the binding source to the new code, so the grid selects the row just
                    ' added.
                    bsVigencia.Position = bsVigencia.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                    tc.TabPages.Item("TabPageVigencia").Text = "Vigencia (" & dtVigencia.Rows.Count & ")"

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Runs whether or not the dialog was cancelled. Disposing the default instance
                ' means the next use of frmSJ_Legajos_conceptos_fijos_vigencia gets a new form
                ' with empty fields.
                .Close()
                .Dispose()
            End With
        End If
    End Sub

#End Region

#End Region

End Class
