Imports System.Data.SqlClient

Imports GalteMex
Imports TellaNo

Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the selected concept to the VALIDO records for a group of legajos. A search dialog
    ''' picks the legajos, a second dialog takes a comment, and then one record is inserted per
    ''' legajo that does not already have it. The period comes from txtPeriodo and the concept code
    ''' from txtCodigo.
    ''' </summary>
    Private Sub AgregarGrupoValido()

        ' Without the AGREGAR permission for this module and screen, the method exits before any
        ' dialog opens.
        If (Not oSeguridad.AGREGAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO")) Then Exit Sub

        ' The search form is limited to active legajos: Bajas is unchecked and locked. Its
        ' SQL_WHERE, built from the user's filters, is appended to the query below, so the dialog
        ' must be shown before that query runs.
        With frmSJ_Buscar_legajos1
            .chkActivos.Checked = True
            .chkBajas.Checked = False
            .chkBajas.Enabled = False
            .ShowDialog()
            ' On cancel, the search form is disposed here and the method returns, so the Dispose
            ' at the end of the method is never reached on this path.
            If (.CANCELADO) Then
                .Dispose()
                Exit Sub
            End If
        End With

        ' Receives every legajo matching the search filter. Only the legajo column is read later,
        ' although the query also returns descriptions and the CECE and FAECYS flags.
        Dim dtLegajo As New DataTable

        Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            SQLConexion.Open()
            ' The LEFT JOINs keep legajos that have no matching lookup rows, leaving those
            ' description columns null. The WHERE always limits rows to the current REGISTRO_CUIT
            ' and then ANDs the search form's condition.
            Using SQLAdapter As New SqlDataAdapter("
      SELECT SJ_TABLA_LEGAJOS.*, 
      LTRIM(STR(SJ_TABLA_LEGAJOS.LEGAJO)) + ' ' + SJ_TABLA_LEGAJOS.CUIL + ' ' + SJ_TABLA_LEGAJOS.NOMBRE AS TEXTO_BUSCAR, 
      SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, 
      SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, 
      SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, 
      SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, 
      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, 
      SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, 
      SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, 
      SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, 
      SJ_TABLA_LISTAS_ACREDITACION.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, 
      SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS CECE,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS FAECYS
      FROM SJ_TABLA_LEGAJOS 
      LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO 
      LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO 
      LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL 
      LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_PROVINCIA 
      LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA 
      LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_TABLA_LEGAJOS.CODIGO_PARTICION 
      LEFT JOIN SJ_TABLA_LISTAS_ACREDITACION ON SJ_TABLA_LISTAS_ACREDITACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_LISTAS_ACREDITACION.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_LISTA_ACREDITACION 
      LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION 
      LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA 
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND " & frmSJ_Buscar_legajos1.SQL_WHERE, SQLConexion)
                ' REGISTRO_CUIT is passed as a parameter, while the search condition is joined
                ' into the SQL text as-is.
                SQLAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                SQLAdapter.Fill(dtLegajo)
            End Using
        End Using

        ' The second dialog runs only after the legajos are loaded. If the user cancels it, the
        ' loaded table is discarded and nothing is written.
        With frmSJ_Movimientos_liquidacion_legajos_conceptos_agregar_grupo_valido
            .ShowDialog()
            If Not .cancelado Then
                Cursor = Cursors.WaitCursor

                ' c counts inserted records and d counts legajos skipped because they already had
                ' the concept. Both start at zero.
                Dim PREGUNTAR_DUPLICADOS As Boolean = True,
                c, d As Integer

                For Each row As DataRow In dtLegajo.Rows
                    ' A legajo is inserted only when no VALIDO record exists for the same year,
                    ' month, liquidation, legajo and concept code, so running the group twice adds
                    ' no duplicates.
                    If Not oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.EXISTE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text)) Then
                        Using SQLConexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                            SQLConexion.Open()
                            ' Each legajo gets its own connection and transaction, committed right
                            ' away. Rows already inserted stay committed if a later iteration
                            ' throws.
                            Dim SQLTransaccion As SqlTransaction = SQLConexion.BeginTransaction()
                            ' The concept description is read again for every legajo. The comment
                            ' comes from the second dialog and is the same for every row in the
                            ' group.
                            oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.INSERT(SQLTransaccion, GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row("legajo")), Integer.Parse(txtCodigo.Text), oSJ_TABLA_CONCEPTOS.SELECT_DESCRIPCION(Integer.Parse(txtCodigo.Text)), .txtComentarios.Text)
                            SQLTransaccion.Commit()
                        End Using
                        c += 1
                    Else
                        ' A duplicate is counted as rejected whether or not the user is warned
                        ' about it.
                        d += 1
                        If (PREGUNTAR_DUPLICADOS) Then
                            ' Answering No turns off the warning for the remaining duplicates.
                            ' Answering Yes keeps asking for each one.
                            If (MessageBox.Show("El legajo " & row("legajo").ToString & " - " & oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(row("legajo"))) & " está duplicado." & vbNewLine & vbNewLine & "Desea recibir esta notificación en los demás casos?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No) Then
                                PREGUNTAR_DUPLICADOS = False
                            End If
                        End If
                    End If
                Next

                ' Reloads the VALIDO grid so the new records are shown.
                FillGridValido()

                Cursor = Cursors.Default

                ' Example: if the filter finds 10 legajos and 3 already have the concept, the
                ' message reports 7 saved and 3 rejected.
                MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine & c & " registros ha sido grabados" & vbNewLine & d & " registros han sido rechazados.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            ' The group dialog is disposed whether it was confirmed or cancelled.
            .Dispose()
        End With

        ' Reached only when the search was not cancelled, so the search form is disposed exactly
        ' once on each path.
        frmSJ_Buscar_legajos1.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes the selected rows of the Activo grid from the database and the grid. It then fixes
    ''' the current row, the tab title and the totals. BorrarCantidad, BorrarImporte and
    ''' BorrarIncluir repeat this sequence for their own grids.
    ''' </summary>
    Private Sub BorrarActivo()
        If (Not oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO")) Then Exit Sub
        ' The checks run in order: permission, form data, a selection, then an open period. The
        ' first one that fails ends the method.
        If (Not ValidaDatos()) Then Exit Sub
        If (dgActivo.SelectedRows.Count = 0) Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Records of a closed liquidation period cannot be deleted.
        If (oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Button2 (No) is the default button, so pressing Enter cancels. Deletion goes ahead only
        ' when the answer is Yes.
        If (MessageBox.Show("Está seguro que desea eliminar " & dgActivo.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No) Then
            ' The current index is stored before any rows are removed, so the cursor can go back
            ' to the same position afterwards.
            Dim CURRENTROW As Integer = dgActivo.CurrentRow.Index
            Try
                For Each row As DataGridViewRow In dgActivo.SelectedRows
                    ' The database row is deleted first, and only then is the grid row removed. If
                    ' the delete throws, that grid row stays and the loop stops, but rows removed
                    ' earlier stay deleted.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row.Cells("dgcActivoLegajo").Value), Integer.Parse(txtCodigo.Text))
                    dgActivo.Rows.Remove(row)
                Next

                ' Commits the row removals in dtActivo so that the Rows.Count used for the tab
                ' title counts only the rows left.
                dtActivo.AcceptChanges()
                ' Example: 5 rows with current index 4, and 2 deleted, leaves 3 rows. Since 2 >= 4
                ' is false, the cursor moves to the last row (index 2). An empty grid gets no
                ' current cell.
                If (dgActivo.Rows.Count - 1 >= CURRENTROW) Then
                    dgActivo.CurrentCell = dgActivo.Rows(CURRENTROW).Cells(0)
                ElseIf (dgActivo.Rows.Count > 0) Then
                    dgActivo.CurrentCell = dgActivo.Rows(dgActivo.Rows.Count - 1).Cells(0)
                End If
                ' The tab shows the row count only when rows remain, for example "Activo (3)", and
                ' otherwise just "Activo".
                If (dtActivo.Rows.Count > 0) Then
                    tc.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
                Else
                    tc.TabPages("TabPageActivo").Text = "Activo"
                End If

                ' Totals are recalculated after the grid and table reflect the deletions.
                MuestraTotalesActivo()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' Any failure in the loop or the refresh lands here. Records deleted before the
                ' failure are not restored.
                MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as BorrarActivo, applied to dgCantidad and dtCantidad and to the CANTIDAD
    ''' records. Each row's legajo is read from the dgcCantidadLegajo cell.
    ''' </summary>
    Private Sub BorrarCantidad()
        If (Not oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO")) Then Exit Sub
        If (Not ValidaDatos()) Then Exit Sub
        If (dgCantidad.SelectedRows.Count = 0) Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (MessageBox.Show("Está seguro que desea eliminar " & dgCantidad.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No) Then
            Dim CURRENTROW As Integer = dgCantidad.CurrentRow.Index
            Try
                For Each row As DataGridViewRow In dgCantidad.SelectedRows
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row.Cells("dgcCantidadLegajo").Value), Integer.Parse(txtCodigo.Text))
                    dgCantidad.Rows.Remove(row)
                Next

                ' Commits the removals so dtCantidad.Rows.Count matches the remaining grid rows.
                dtCantidad.AcceptChanges()
                ' Puts the cursor back on the saved index, or on the last row if the grid shrank
                ' below it.
                If (dgCantidad.Rows.Count - 1 >= CURRENTROW) Then
                    dgCantidad.CurrentCell = dgCantidad.Rows(CURRENTROW).Cells(0)
                ElseIf (dgCantidad.Rows.Count > 0) Then
                    dgCantidad.CurrentCell = dgCantidad.Rows(dgCantidad.Rows.Count - 1).Cells(0)
                End If
                If (dtCantidad.Rows.Count > 0) Then
                    tc.TabPages("TabPageCantidad").Text = "Cantidad (" & dtCantidad.Rows.Count & ")"
                Else
                    tc.TabPages("TabPageCantidad").Text = "Cantidad"
                End If

                MuestraTotalesCantidad()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as BorrarActivo, applied to dgImporte and dtImporte and to the IMPORTE
    ''' records. Each row's legajo is read from the dgcImporteLegajo cell.
    ''' </summary>
    Private Sub BorrarImporte()
        If (Not oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO")) Then Exit Sub
        If (Not ValidaDatos()) Then Exit Sub
        If (dgImporte.SelectedRows.Count = 0) Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (MessageBox.Show("Está seguro que desea eliminar " & dgImporte.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No) Then
            Dim CURRENTROW As Integer = dgImporte.CurrentRow.Index
            Try
                For Each row As DataGridViewRow In dgImporte.SelectedRows
                    ' Each row is deleted by period, legajo and the concept code in txtCodigo.
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row.Cells("dgcImporteLegajo").Value), Integer.Parse(txtCodigo.Text))
                    dgImporte.Rows.Remove(row)
                Next

                ' Commits the removals so the count used in the tab title is accurate.
                dtImporte.AcceptChanges()
                If (dgImporte.Rows.Count - 1 >= CURRENTROW) Then
                    dgImporte.CurrentCell = dgImporte.Rows(CURRENTROW).Cells(0)
                ElseIf (dgImporte.Rows.Count > 0) Then
                    dgImporte.CurrentCell = dgImporte.Rows(dgImporte.Rows.Count - 1).Cells(0)
                End If
                If (dtImporte.Rows.Count > 0) Then
                    tc.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
                Else
                    tc.TabPages("TabPageImporte").Text = "Importe"
                End If

                ' Refreshes the Importe totals after the deletions.
                MuestraTotalesImporte()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as BorrarActivo, applied to dgIncluir and dtIncluir and to the INCLUIR
    ''' records. Each row's legajo is read from the dgcIncluirLegajo cell.
    ''' </summary>
    Private Sub BorrarIncluir()
        If (Not oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO")) Then Exit Sub
        If (Not ValidaDatos()) Then Exit Sub
        If (dgIncluir.SelectedRows.Count = 0) Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (oSJ_LIQUIDACIONES.SELECT_CERRADO(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))) Then
            MessageBox.Show("El período está cerrado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (MessageBox.Show("Está seguro que desea eliminar " & dgIncluir.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No) Then
            Dim CURRENTROW As Integer = dgIncluir.CurrentRow.Index
            Try
                For Each row As DataGridViewRow In dgIncluir.SelectedRows
                    oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CLng(row.Cells("dgcIncluirLegajo").Value), Integer.Parse(txtCodigo.Text))
                    dgIncluir.Rows.Remove(row)
                Next

                ' Commits the removals so dtIncluir.Rows.Count counts only the remaining rows.
                dtIncluir.AcceptChanges()
                ' Restores the cursor to the saved index, or to the last row if that index no
                ' longer exists.
                If (dgIncluir.Rows.Count - 1 >= CURRENTROW) Then
                    dgIncluir.CurrentCell = dgIncluir.Rows(CURRENTROW).Cells(0)
                ElseIf (dgIncluir.Rows.Count > 0) Then
                    dgIncluir.CurrentCell = dgIncluir.Rows(dgIncluir.Rows.Count - 1).Cells(0)
                End If
                If (dtIncluir.Rows.Count > 0) Then
                    tc.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
                Else
                    tc.TabPages("TabPageIncluir").Text = "Incluir"
                End If

                ' Refreshes the Incluir totals once the grid and table are updated.
                MuestraTotalesIncluir()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

End Class
