' Fills and edits the rows of eight SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_* tables for the single code
' typed in txtCodigo, with one in-memory DataTable per tab of tb. Each FillGrid method clears its
' DataTable, refills it from a joined query filtered by the global REGISTRO_CUIT and that code,
' and then calls TOTALIZA. NuevoVigencia gathers a new row through a dialog, inserts it in a
' transaction, and fetches back only that row so the grid need not be fully reloaded. The modify,
' delete and print toolbar handlers share one shape: a Boolean check on USUARIO and fixed section
' strings, a TryParse guard on txtCodigo, and a dispatch on tb.SelectedIndex.
Imports System.Data.SqlClient

Imports Melrilia_Logger.Module1
Imports GalteMex
Imports GalteMex.Module1
Imports TellaNo.oSeguridad

Partial Public Class frmSJ_Legajos_conceptos_fijos_por_concepto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one row to the VIGENCIA table for the current code and shows it in dtVigencia without
    ''' re-running FillGridVigencia. txtCodigo must already hold a valid integer, because it is
    ''' parsed with Integer.Parse both here and in the follow-up query.
    ''' </summary>
    Private Sub NuevoVigencia()
        ' My.Forms hands out the default instance, so the dialog's state lives between calls until
        ' it is disposed at the end of this method.
        Dim frm As frmLegajos_conceptos_fijos_por_concepto_vigencia = My.Forms.frmLegajos_conceptos_fijos_por_concepto_vigencia
        ' The code is passed in before ShowDialog so the dialog can work with it while it is
        ' modal.
        frm.CODIGO = Integer.Parse(txtCodigo.Text)
        frm.ShowDialog()
        ' CANCELADO is read after the dialog closes; when it is True nothing is written, and the
        ' dialog is still closed and disposed below.
        If frm.CANCELADO = False Then
            ' The connection is scoped to the insert alone. If INSERT throws before Commit,
            ' disposing the connection rolls the open transaction back, and nothing reaches
            ' dtVigencia.
            Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cnn.Open()
                Dim trans As SqlClient.SqlTransaction
                trans = cnn.BeginTransaction
                ' Values come straight from the dialog's text boxes. txtLegajo is parsed as Long
                ' and must be numeric, while txtDesde, txtHasta, txtMensaje and txtComentarios go
                ' through as raw text.
                oSJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.INSERT(trans, Long.Parse(frm.txtLegajo.Text), Integer.Parse(txtCodigo.Text), frm.txtDesde.Text, frm.txtHasta.Text, frm.txtMensaje.Text, frm.txtComentarios.Text)
                ' Commit must run before the SELECT below, because that query uses a separate
                ' connection and would not see an uncommitted row.
                trans.Commit()
            End Using

            ' This query repeats FillGridVigencia's, with an extra filter on LEGAJO, so the row it
            ' returns has the same columns as dtVigencia. For example, legajo 1234 with code 50
            ' returns just the row for that legajo and code under the current REGISTRO_CUIT.
            Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO = " & Long.Parse(frm.txtLegajo.Text) & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO = " & Integer.Parse(txtCodigo.Text)

            ' The adapter opens and closes its own connection from the connection string, separate
            ' from the insert's connection.
            Using da As New SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
                Dim dt As New DataTable
                da.Fill(dt)
                ' Rows(0) relies on the query returning the row just inserted; with an empty
                ' result it throws. ImportRow copies the row's values and its Unchanged state into
                ' dtVigencia, so the row is not seen as a pending insert there.
                Me.dtVigencia.ImportRow(dt.Rows(0))
            End Using

            ' Moves the grid's current row to the one just added by looking up its LEGAJO through
            ' the binding source.
            Me.bsVigencia.Position = Me.bsVigencia.Find("LEGAJO", Long.Parse(frm.txtLegajo.Text))

            ' Totals are recomputed after the new row is in dtVigencia, so they include it.
            Call TOTALIZA()

            MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Close and Dispose free the default instance, so the next access through My.Forms builds
        ' a fresh dialog with empty fields. Clearing frm only drops the local reference.
        frm.Close()
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Reloads every VIGENCIA row for the current REGISTRO_CUIT and code. The other FillGrid
    ''' methods follow the same pattern against their own table and DataTable.
    ''' </summary>
    Private Sub FillGridVigencia()

        ' Fill adds to whatever the table already holds, so clearing first keeps rows from a
        ' previous code from staying in the grid.
        Me.dtVigencia.Rows.Clear()

        ' Every join is LEFT, so a row whose legajo, category, area or situation has no match
        ' still appears, with the joined description columns left as DBNull. Areas are matched on
        ' REGISTRO_CUIT and code, while categories and situations are matched on code alone.
        ' Integer.Parse throws if txtCodigo is not numeric.
        Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VIGENCIA.CODIGO = " & Integer.Parse(txtCodigo.Text)

        ' The adapter opens and closes the connection itself around Fill, so no explicit Open is
        ' needed.
        Using da As New SqlClient.SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtVigencia)
        End Using

        ' TOTALIZA runs after every reload, so totals never reflect the previous contents of the
        ' table.
        Call TOTALIZA()

    End Sub

    ''' <summary>
    ''' Same reload as FillGridVigencia, but against the CANTIDAD table into dtCantidad; the joins
    ''' and filters are identical except for the source table.
    ''' </summary>
    Private Sub FillGridCantidad()

        Me.dtCantidad.Rows.Clear()

        ' The alias columns DESCRIPCION_CATEGORIA, DESCRIPCION_SITUACION and DESCRIPCION_AREA keep
        ' the three joined DESCRIPCION fields from clashing with the concept's own DESCRIPCION.
        Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_CANTIDAD.CODIGO = " & Integer.Parse(txtCodigo.Text)

        Using da As New SqlClient.SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtCantidad)
        End Using

        Call TOTALIZA()

    End Sub

    ''' <summary>
    ''' Reloads the IMPORTE rows for the current code into dtImporte, clearing first and recomputing
    ''' totals afterwards.
    ''' </summary>
    Private Sub FillGridImporte()

        Me.dtImporte.Rows.Clear()

        Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_IMPORTE.CODIGO = " & Integer.Parse(txtCodigo.Text)

        Using da As New SqlClient.SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtImporte)
        End Using

        Call TOTALIZA()

    End Sub

    ''' <summary>
    ''' Reloads the PORCENTAJE rows for the current code into dtPorcentaje, using the same joins and
    ''' filters as the other FillGrid methods.
    ''' </summary>
    Private Sub FillGridPorcentaje()

        Me.dtPorcentaje.Rows.Clear()

        Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PORCENTAJE.CODIGO = " & Integer.Parse(txtCodigo.Text)

        Using da As New SqlClient.SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtPorcentaje)
        End Using

        Call TOTALIZA()

    End Sub

    ''' <summary>
    ''' Reloads the PRECIO rows for the current code into dtPrecio, clearing first and recomputing
    ''' totals afterwards.
    ''' </summary>
    Private Sub FillGridPrecio()

        Me.dtPrecio.Rows.Clear()

        Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_PRECIO.CODIGO = " & Integer.Parse(txtCodigo.Text)

        Using da As New SqlClient.SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtPrecio)
        End Using

        Call TOTALIZA()

    End Sub

    ''' <summary>
    ''' Reloads the MONTO rows for the current code into dtMonto, using the same joins and filters
    ''' as the other FillGrid methods.
    ''' </summary>
    Private Sub FillGridMonto()

        Me.dtMonto.Rows.Clear()

        Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_MONTO.CODIGO = " & Integer.Parse(txtCodigo.Text)

        Using da As New SqlClient.SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtMonto)
        End Using

        Call TOTALIZA()

    End Sub

    ''' <summary>
    ''' Reloads the VALIDO rows for the current code into dtValido, clearing first and recomputing
    ''' totals afterwards.
    ''' </summary>
    Private Sub FillGridValido()

        Me.dtValido.Rows.Clear()

        Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_VALIDO.CODIGO = " & Integer.Parse(txtCodigo.Text)

        Using da As New SqlClient.SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtValido)
        End Using

        Call TOTALIZA()

    End Sub

    ''' <summary>
    ''' Reloads the INCLUIR rows for the current code into dtIncluir, using the same joins and
    ''' filters as the other FillGrid methods.
    ''' </summary>
    Private Sub FillGridIncluir()

        Me.dtIncluir.Rows.Clear()

        Dim sSql As String = "SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.*, SJ_TABLA_CONCEPTOS.DESCRIPCION, SJ_TABLA_LEGAJOS.NOMBRE, SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION, SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA FROM SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR LEFT JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO LEFT JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.LEGAJO LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION WHERE SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_TABLA_LEGAJOS_CONCEPTOS_FIJOS_INCLUIR.CODIGO = " & Integer.Parse(txtCodigo.Text)

        Using da As New SqlClient.SqlDataAdapter(sSql, CADENA_CONEXION_SQLSERVER)
            da.Fill(dtIncluir)
        End Using

        Call TOTALIZA()

    End Sub

    ''' <summary>
    ''' Routes the modify button to the Modificar method for the active tab. Nothing happens unless
    ''' the MODIFICAR check passes and txtCodigo holds an integer.
    ''' </summary>
    Private Sub ModificarActivoToolStripButton_Click(sender As Object, e As EventArgs) Handles ModificarActivoToolStripButton.Click
        ' MODIFICAR receives the current USUARIO and a fixed section path; only a True result lets
        ' the action continue, and False ends the handler silently.
        If MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS") = True Then
            Dim value As Integer

            ' TryParse is the guard that keeps the later Integer.Parse calls on txtCodigo from
            ' throwing. The parsed value itself is not used, and on failure the user is sent back
            ' to the field.
            If Integer.TryParse(txtCodigo.Text, value) = False Then
                MostrarError("Código inválido.", "PERSONAL > CONCEPTOS FIJOS", "", Nothing)
                txtCodigo.Focus()
            Else

                ' The tab index to table mapping is 0 VIGENCIA, 1 IMPORTE, 2 PORCENTAJE, 3 PRECIO,
                ' 4 CANTIDAD, 5 MONTO, 6 INCLUIR and 7 VALIDO. Any other index does nothing.
                ' Reordering tabs in tb would send actions to the wrong table.
                Select Case tb.SelectedIndex
                    Case 0
                        Call ModificarVigencia()
                    Case 1
                        Call ModificarImporte()
                    Case 2
                        Call ModificarPorcentaje()
                    Case 3
                        Call ModificarPrecio()
                    Case 4
                        Call ModificarCantidad()
                    Case 5
                        Call ModificarMonto()
                    Case 6
                        Call ModificarIncluir()
                    Case 7
                        Call ModificarValido()

                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' Routes the delete button in the same way as the modify handler, gated by BORRAR instead of
    ''' MODIFICAR.
    ''' </summary>
    Private Sub BorrarToolStripButton_Click(sender As Object, e As EventArgs) Handles BorrarToolStripButton.Click
        ' The same user and section strings as the modify check, but passed to BORRAR; a False
        ' result skips the delete without any message.
        If BORRAR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS") = True Then
            Dim value As Integer

            If Integer.TryParse(txtCodigo.Text, value) = False Then
                MostrarError("Código inválido.", "PERSONAL > CONCEPTOS FIJOS", "", Nothing)
                txtCodigo.Focus()
            Else

                ' Uses the same tab index to table mapping as the modify and print handlers, so
                ' the three Select blocks must be kept in step with each other.
                Select Case tb.SelectedIndex
                    Case 0
                        Call BorrarVigencia()
                    Case 1
                        Call BorrarImporte()
                    Case 2
                        Call BorrarPorcentaje()
                    Case 3
                        Call BorrarPrecio()
                    Case 4
                        Call BorrarCantidad()
                    Case 5
                        Call BorrarMonto()
                    Case 6
                        Call BorrarIncluir()
                    Case 7
                        Call BorrarValido()

                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' Routes the print button to the Imprimir method for the active tab, after the IMPRIMIR check
    ''' and the txtCodigo integer guard.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripButton1.Click
        ' Only a True result from IMPRIMIR for this user and section allows printing to go ahead.
        If IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS") = True Then
            Dim value As Integer

            If Integer.TryParse(txtCodigo.Text, value) = False Then
                MostrarError("Código inválido.", "PERSONAL > CONCEPTOS FIJOS", "", Nothing)
                txtCodigo.Focus()
            Else

                ' Index 4 is CANTIDAD and index 7 is VALIDO here as well, matching the modify and
                ' delete dispatch; an unmatched index prints nothing.
                Select Case tb.SelectedIndex
                    Case 0
                        Call ImprimirVigencia()
                    Case 1
                        Call ImprimirImporte()
                    Case 2
                        Call ImprimirPorcentaje()
                    Case 3
                        Call ImprimirPrecio()
                    Case 4
                        Call ImprimirCantidad()
                    Case 5
                        Call ImprimirMonto()
                    Case 6
                        Call ImprimirIncluir()
                    Case 7
                        Call ImprimirValido()

                End Select

            End If

        End If

    End Sub

End Class
