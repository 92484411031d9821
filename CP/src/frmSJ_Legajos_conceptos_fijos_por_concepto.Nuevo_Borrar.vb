' Adds and removes per-legajo fixed-concept entries for the concept code in txtCodigo, keeping the
' database and this form's local tables and grids in step. Each Nuevo method opens a modal dialog,
' inserts the entered row through a transaction, then reads the new row back with its joined
' descriptions and imports it into the matching local DataTable. Each Borrar method deletes the
' grid's selected rows one at a time on the server and removes them from the grid. Both kinds of
' method then reposition the grid or binding source and call TOTALIZA.
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one precio entry for the current concept: the dialog collects legajo, precio and
    ''' comentarios, and nothing is written unless the dialog ends with cancelado False.
    ''' </summary>
    Private Sub NuevoPrecio()
        With My.Forms.frmLegajos_conceptos_fijos_por_concepto_precio
            ' The dialog receives the concept code before it is shown; non-numeric text in
            ' txtCodigo makes Integer.Parse throw here, before the dialog opens.
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim T As SqlTransaction = cn.BeginTransaction()
                    ' Commit runs only if INSERT returns without throwing; leaving the Using block
                    ' without a commit closes the connection with the transaction still
                    ' uncommitted. Non-numeric legajo or precio text throws in Long.Parse or
                    ' Decimal.Parse before INSERT is called.
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.INSERT(T, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtPrecio.Text), .txtComentarios.Text)
                    T.Commit()
                End Using

                ' The inserted row is read back instead of being built locally, so the grid also
                ' gets the concept, name, category, situation and area descriptions. The joins are
                ' LEFT JOINs, so the row is still returned when a lookup has no match, and that
                ' description column is DBNull.
                Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO = " & Long.Parse(.txtLegajo.Text), CADENA_CONEXION_SQLSERVER)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    ' Only the first returned row is used, and Rows(0) throws if the query returns
                    ' nothing. ImportRow matches columns by name and keeps the Unchanged state
                    ' that Fill gave the row, so the import does not add a pending insert to
                    ' dtPrecio.
                    Me.dtPrecio.ImportRow(dt.Rows(0))
                End Using
                ' Find returns the index of the first row whose LEGAJO matches. If the same legajo
                ' already appears in the table, that earlier row becomes current.
                Me.bsPrecio.Position = Me.bsPrecio.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                TOTALIZA()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Disposing the My.Forms default instance makes the next My.Forms access create a new
            ' dialog, so values typed this time do not carry over. The dialog is closed and
            ' disposed whether or not it was cancelled.
            .Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Follows the same steps as NuevoPrecio, but for cantidad: it uses the cantidad dialog, the
    ''' cantidad table object, dtCantidad and bsCantidad, and parses txtCantidad as Decimal.
    ''' </summary>
    Private Sub NuevoCantidad()
        With My.Forms.frmLegajos_conceptos_fijos_por_concepto_cantidad
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim T As SqlTransaction = cn.BeginTransaction()
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.INSERT(T, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtCantidad.Text), .txtComentarios.Text)
                    T.Commit()
                End Using

                ' Uses the same joined read-back as NuevoPrecio, filtered by the register, the
                ' concept code and the legajo just entered.
                Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO = " & Long.Parse(.txtLegajo.Text), CADENA_CONEXION_SQLSERVER)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Me.dtCantidad.ImportRow(dt.Rows(0))
                End Using
                Me.bsCantidad.Position = Me.bsCantidad.Find("LEGAJO", Long.Parse(.txtLegajo.Text))
                TOTALIZA()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Follows the same steps as NuevoPrecio, but for monto. The insert, the read-back and the
    ''' refresh run inside a Try, so a parse or database error is shown as a message, and the dialog
    ''' is still closed and disposed afterwards.
    ''' </summary>
    Private Sub NuevoMonto()
        With My.Forms.frmLegajos_conceptos_fijos_por_concepto_monto
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Try
                    Dim AHORA = Date.Now

                    Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cn.Open()
                        Dim T As SqlTransaction = cn.BeginTransaction()
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.INSERT(T, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), Decimal.Parse(.txtMonto.Text), .txtComentarios.Text)
                        T.Commit()
                    End Using

                    ' The filter uses the same three keys as the insert, so the read-back finds
                    ' the row that was just written. With several matching rows, only the first
                    ' one is imported below.
                    Using da As New SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO = " & Integer.Parse(txtCodigo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO = " & Long.Parse(.txtLegajo.Text), CADENA_CONEXION_SQLSERVER)
                        Dim dt As New DataTable
                        da.Fill(dt)
                        Me.dtMonto.ImportRow(dt.Rows(0))
                    End Using
                    Me.bsMonto.Position = Me.bsMonto.Find("LEGAJO", Long.Parse(.txtLegajo.Text))

                    TOTALIZA()
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' An error here skips everything after the failing step. If the failure
                    ' happens after T.Commit, the row is saved in the database but is not shown in
                    ' dtMonto.
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            .Close()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Adds one valido entry. The dialog supplies a yes/no choice through a list index instead of a
    ''' typed value, and the rest follows the same insert, read-back and reposition order as the
    ''' other Nuevo methods.
    ''' </summary>
    Private Sub NuevoValido()
        With My.Forms.frmLegajos_conceptos_fijos_por_concepto_valido
            .codigo = Integer.Parse(txtCodigo.Text)
            .ShowDialog()

            If Not .cancelado Then
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    Dim T As SqlTransaction = cn.BeginTransaction()
                    ' Index 0 is stored as True, and every other index is stored as False,
                    ' including -1 when nothing is selected. For example, SelectedIndex 1 gives
                    ' False.
                    oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.INSERT(T, Long.Parse(.txtLegajo.Text), Integer.Parse(txtCodigo.Text), CBool(IIf(.txtValido.SelectedIndex = 0, True, False)), .txtComentarios.Text)
                    T.Commit()
                End Using

                ' This is the same joined query as the other Nuevo methods, written over several
                ' lines. LEGAJO and CODIGO appear in the opposite order, which does not change
                ' which rows match.
                Dim SQL2 As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*," & _
                    " SJ_TABLA_CONCEPTOS.DESCRIPCION," & _
                    " SJ_TABLA_LEGAJOS.NOMBRE," & _
                    " SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA," & _
                    " SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION," & _
                    " SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA" & _
                    " FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO" & _
                    " LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO" & _
                    " LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT" & _
                    " AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO" & _
                    " LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA" & _
                    " LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT" & _
                    " AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA" & _
                    " LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA" & _
                    " ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION" & _
                    " WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT = " & REGISTRO_CUIT & _
                    " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO = " & Long.Parse(.txtLegajo.Text) & _
                    " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO = " & Integer.Parse(txtCodigo.Text)
                Using da As New SqlDataAdapter(SQL2, CADENA_CONEXION_SQLSERVER)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Me.dtValido.ImportRow(dt.Rows(0))
                End Using
                Me.bsValido.Position = Me.bsValido.Find("LEGAJO", Long.Parse(.txtLegajo.Text))

                TOTALIZA()
                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Deletes every selected vigencia row for the current concept code. It asks for confirmation
    ''' first, and No is the default button, so pressing Enter cancels.
    ''' </summary>
    Private Sub BorrarVigencia()

        If Me.dgVigencia.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & CStr(Me.dgVigencia.SelectedRows.Count) & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The current row index is captured before any removal, so the cursor can be put back near
        ' the same spot afterwards. The current row does not have to be one of the selected rows.
        Dim I As Integer = Me.dgVigencia.CurrentRow.Index
        Try

            For Each row As System.Windows.Forms.DataGridViewRow In Me.dgVigencia.SelectedRows
                ' Each row is deleted on the server with its own call, with no transaction shared
                ' across the loop. If the third of five calls throws, the first two are already
                ' gone from the database and the grid, and the Catch skips AcceptChanges, the
                ' repositioning and TOTALIZA.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.DELETE(CLng(row.Cells("dgcVigenciaLegajo").Value), Integer.Parse(Me.txtCodigo.Text))
                Me.dgVigencia.Rows.Remove(row)
            Next

            ' AcceptChanges commits the table's pending changes, so rows in Deleted state are
            ' dropped from dtVigencia and nothing stays pending for rows already deleted on the
            ' server.
            Me.dtVigencia.AcceptChanges()

            ' Example: with 5 rows and I = 2, deleting one row leaves 4, and 3 >= 2, so row 2 (the
            ' old next row) becomes current. With I = 4, 3 >= 4 fails, so the last row, index 3,
            ' is chosen. If no rows remain, no current cell is set.
            If Me.dgVigencia.Rows.Count - 1 >= I Then
                'Si el registro eliminado NO es el ULTIMO
                Me.dgVigencia.CurrentCell = Me.dgVigencia.Rows(I).Cells(0)
            ElseIf Me.dgVigencia.Rows.Count > 0 Then
                ' Se eliminó el ULTIMO registro 
                Me.dgVigencia.CurrentCell = Me.dgVigencia.Rows(Me.dgVigencia.Rows.Count - 1).Cells(0)
            End If

            ' This is reached only when every delete in the loop succeeded.
            TOTALIZA()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as BorrarVigencia for the importe grid, reading the legajo from the
    ''' dgcImporteLegajo cell and refreshing dtImporte.
    ''' </summary>
    Private Sub BorrarImporte()

        If Me.dgImporte.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & CStr(Me.dgImporte.SelectedRows.Count) & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim I As Integer = Me.dgImporte.CurrentRow.Index
        Try

            For Each row As System.Windows.Forms.DataGridViewRow In Me.dgImporte.SelectedRows
                ' The legajo cell value goes through CLng, so an empty or non-numeric cell throws
                ' and goes to the Catch, leaving earlier rows in this selection already deleted.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.DELETE(CLng(row.Cells("dgcImporteLegajo").Value), Integer.Parse(Me.txtCodigo.Text))
                Me.dgImporte.Rows.Remove(row)
            Next

            Me.dtImporte.AcceptChanges()

            If Me.dgImporte.Rows.Count - 1 >= I Then
                'Si el registro eliminado NO es el ULTIMO
                Me.dgImporte.CurrentCell = Me.dgImporte.Rows(I).Cells(0)
            ElseIf Me.dgImporte.Rows.Count > 0 Then
                ' Se eliminó el ULTIMO registro 
                Me.dgImporte.CurrentCell = Me.dgImporte.Rows(Me.dgImporte.Rows.Count - 1).Cells(0)
            End If

            TOTALIZA()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as BorrarVigencia for the porcentaje grid, reading the legajo from
    ''' dgcPorcentajeLegajo and refreshing dtPorcentaje.
    ''' </summary>
    Private Sub BorrarPorcentaje()

        If Me.dgPorcentaje.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & CStr(Me.dgPorcentaje.SelectedRows.Count) & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim I As Integer = Me.dgPorcentaje.CurrentRow.Index
        Try

            For Each row As System.Windows.Forms.DataGridViewRow In Me.dgPorcentaje.SelectedRows
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.DELETE(CLng(row.Cells("dgcPorcentajeLegajo").Value), Integer.Parse(Me.txtCodigo.Text))
                Me.dgPorcentaje.Rows.Remove(row)
            Next

            Me.dtPorcentaje.AcceptChanges()

            If Me.dgPorcentaje.Rows.Count - 1 >= I Then
                'Si el registro eliminado NO es el ULTIMO
                Me.dgPorcentaje.CurrentCell = Me.dgPorcentaje.Rows(I).Cells(0)
            ElseIf Me.dgPorcentaje.Rows.Count > 0 Then
                ' Se eliminó el ULTIMO registro 
                Me.dgPorcentaje.CurrentCell = Me.dgPorcentaje.Rows(Me.dgPorcentaje.Rows.Count - 1).Cells(0)
            End If

            TOTALIZA()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Works the same way as BorrarVigencia for the precio grid, reading the legajo from
    ''' dgcPrecioLegajo and refreshing dtPrecio, the same table that NuevoPrecio adds rows to.
    ''' </summary>
    Private Sub BorrarPrecio()

        If Me.dgPrecio.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los legajos.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & CStr(Me.dgPrecio.SelectedRows.Count) & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim I As Integer = Me.dgPrecio.CurrentRow.Index
        Try

            For Each row As System.Windows.Forms.DataGridViewRow In Me.dgPrecio.SelectedRows
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.DELETE(CLng(row.Cells("dgcPrecioLegajo").Value), Integer.Parse(Me.txtCodigo.Text))
                Me.dgPrecio.Rows.Remove(row)
            Next

            ' After this, dtPrecio holds only the surviving rows, matching the grid before
            ' TOTALIZA runs.
            Me.dtPrecio.AcceptChanges()

            If Me.dgPrecio.Rows.Count - 1 >= I Then
                'Si el registro eliminado NO es el ULTIMO
                Me.dgPrecio.CurrentCell = Me.dgPrecio.Rows(I).Cells(0)
            ElseIf Me.dgPrecio.Rows.Count > 0 Then
                ' Se eliminó el ULTIMO registro 
                Me.dgPrecio.CurrentCell = Me.dgPrecio.Rows(Me.dgPrecio.Rows.Count - 1).Cells(0)
            End If

            TOTALIZA()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbNewLine & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
