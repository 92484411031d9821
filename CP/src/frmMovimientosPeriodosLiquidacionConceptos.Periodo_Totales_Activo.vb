' Shows and edits the variable concept records of one period, split across tabbed grids. Each Fill
' routine empties its DataTable, reads rows for REGISTRO_CUIT and the period parts taken from
' txtPeriodo, binds them through a BindingSource sorted by CODIGO, and then updates the tab
' caption and status-bar totals. Leaving the period box clears every grid and reloads them only
' when PeriodoOk accepts the text. The toolbar handlers first check a permission and open a modal
' dialog. They then write through the data objects and re-read only the affected row, so the grid
' is patched in place instead of reloaded.
Imports System.Data.SqlClient
Imports GalteMex
Imports GalteMex.Module1
Imports TellaNo

Partial Public Class frmMovimientosPeriodosLiquidacionConceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the Monto grid for the period in txtPeriodo. Columns come from the designer, so
    ''' AutoGenerateColumns is turned off and SELECT * adds no extra grid columns.
    ''' </summary>
    Private Sub FillMonto()

        dgMonto.AutoGenerateColumns = False

        ' Emptied first so that rows from a previously shown period do not remain mixed with the
        ' ones Fill adds.
        dtMonto.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using da As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' ANIO, MES and LIQUIDACION are each derived from the same period text, so the
                ' query matches exactly one period of the registered CUIT.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                da.Fill(dtMonto)
                Me.bsMonto.DataSource = dtMonto
                ' Sorting the view on CODIGO keeps the grid ordered even after the toolbar
                ' handlers append rows with ImportRow, and it lets BindingSource.Find locate a row
                ' by code.
                Me.bsMonto.Sort = "CODIGO"
                dgMonto.DataSource = Me.bsMonto
            End Using
        End Using

        ' The caption carries the row count only when there are rows. For example, 3 rows give
        ' "Monto (3)" and none gives plain "Monto".
        If dtMonto.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageMonto").Text = "Monto (" & dtMonto.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageMonto").Text = "Monto"
        End If

        ' Status labels are recomputed from the freshly filled table, so they never show totals
        ' from the previous period.
        MuestraTotalesMonto()

    End Sub

    ''' <summary>
    ''' Same load pattern as FillMonto, against the Porcentaje table, its grid and its tab.
    ''' </summary>
    Private Sub FillPorcentaje()

        dgPorcentaje.AutoGenerateColumns = False

        dtPorcentaje.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using da As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                da.Fill(dtPorcentaje)
                Me.bsPorcentaje.DataSource = dtPorcentaje
                Me.bsPorcentaje.Sort = "CODIGO"
                dgPorcentaje.DataSource = Me.bsPorcentaje
            End Using
        End Using

        If dtPorcentaje.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If

        ' The total shown here is the plain sum of the Porcentaje column across the loaded rows,
        ' not an average.
        MuestraTotalesPorcentaje()

    End Sub

    ''' <summary>
    ''' Same load pattern for the Precio table. Its status total sums the precio column.
    ''' </summary>
    Private Sub FillPrecio()

        dgPrecio.AutoGenerateColumns = False

        dtPrecio.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using da As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                da.Fill(dtPrecio)
                Me.bsPrecio.DataSource = dtPrecio
                Me.bsPrecio.Sort = "CODIGO"
                dgPrecio.DataSource = Me.bsPrecio
            End Using
        End Using

        If dtPrecio.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        End If

        MuestraTotalesPrecio()

    End Sub

    ''' <summary>
    ''' Same load pattern for the Valido table. Its status bar shows only a row count.
    ''' </summary>
    Private Sub FillValido()

        dgValido.AutoGenerateColumns = False

        dtValido.Rows.Clear()

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            Using da As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_CONCEPTOS_VALIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION ORDER BY CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                da.Fill(dtValido)
                Me.bsValido.DataSource = dtValido
                Me.bsValido.Sort = "CODIGO"
                dgValido.DataSource = Me.bsValido
            End Using
        End Using

        If dtValido.Rows.Count > 0 Then
            Me.TabControl1.TabPages("TabPageValido").Text = "Valido (" & dtValido.Rows.Count & ")"
        Else
            Me.TabControl1.TabPages("TabPageValido").Text = "Valido"
        End If

        MuestraTotalesValido()

    End Sub

    ''' <summary>
    ''' Opens the period search. An empty return means nothing was chosen, and the form is left
    ''' untouched.
    ''' </summary>
    Private Sub cmdBuscarPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarPeriodo.Click

        Dim id As String = oSJ_Buscar_periodo.Buscar(True, False)

        If id <> "" Then
            ' The chosen id is written into txtPeriodo and focus is placed there before SendTab,
            ' so that loading goes through the same LostFocus path used for typed input.
            Me.txtPeriodo.Text = id
            Me.txtPeriodo.Focus()
            Call SendTab()
        End If

    End Sub

    Private Sub txtPeriodo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.GotFocus
        ' Selecting the whole text means typing replaces the previous period instead of appending
        ' digits to it.
        Me.txtPeriodo.SelectAll()
    End Sub

    Private Sub txtPeriodo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeriodo.KeyPress
        ' Every keystroke is passed to KeyPressed with the Entero mode before it reaches the box.
        KeyPressed(e, KeyPressedEnum.Entero)
    End Sub

    ''' <summary>
    ''' Runs whenever focus leaves the period box. The description and all grids are cleared first,
    ''' so an invalid period leaves the form empty rather than showing stale data.
    ''' </summary>
    Private Sub txtPeriodo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPeriodo.LostFocus

        Me.txtDescripcion_periodo.Text = ""

        Limpiar()

        If PeriodoOk(txtPeriodo.Text) Then
            ' The description is built as the liquidation description, " - ", and the
            ' GRUPO_LEGAJOS value, both looked up with the same three period parts.
            Me.txtDescripcion_periodo.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text))

            ' Eight tables are filled one after another, each with its own connection.
            FillActivo()
            FillCantidad()
            FillImporte()
            FillIncluir()
            FillMonto()
            FillPorcentaje()
            FillPrecio()
            FillValido()

            ' periodo_mostrado is assigned only after every fill returns, so it records the last
            ' period that was fully loaded.
            periodo_mostrado = Me.txtPeriodo.Text
        End If

    End Sub

    ''' <summary>
    ''' Empties all eight tables and resets every tab caption to its bare name.
    ''' </summary>
    Private Sub Limpiar()
        dtActivo.Rows.Clear()
        dtImporte.Rows.Clear()
        dtPorcentaje.Rows.Clear()
        dtPrecio.Rows.Clear()
        dtCantidad.Rows.Clear()
        dtMonto.Rows.Clear()
        dtIncluir.Rows.Clear()
        dtValido.Rows.Clear()

        Me.TabControl1.TabPages("TabPageActivo").Text = "Activo"
        Me.TabControl1.TabPages("TabPageImporte").Text = "Importe"
        Me.TabControl1.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        Me.TabControl1.TabPages("TabPagePrecio").Text = "Precio"
        Me.TabControl1.TabPages("TabPageCantidad").Text = "Cantidad"
        Me.TabControl1.TabPages("TabPageMonto").Text = "Monto"
        Me.TabControl1.TabPages("TabPageIncluir").Text = "Incluir"
        Me.TabControl1.TabPages("TabPageValido").Text = "Valido"

        ' Recomputing the totals on empty tables makes the labels read "CANTIDAD: 0" and, where a
        ' sum is kept, "TOTAL: 0.00".
        MuestraTotalesActivo()
        MuestraTotalesCantidad()
        MuestraTotalesImporte()
        MuestraTotalesIncluir()
        MuestraTotalesMonto()
        MuestraTotalesPorcentaje()
        MuestraTotalesPrecio()
        MuestraTotalesValido()
    End Sub

    ''' <summary>
    ''' Activo keeps only a row count because it has no numeric column to add up.
    ''' </summary>
    Private Sub MuestraTotalesActivo()
        CantidadActivoToolStripStatusLabel.Text = "CANTIDAD: " & dtActivo.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Sums the importe column of every row with late-bound addition, so each value must convert to
    ''' Decimal.
    ''' </summary>
    Private Sub MuestraTotalesImporte()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtImporte.Rows
            Total += row("importe")
        Next
        ' The format groups thousands and forces two decimals, using the current culture's
        ' separators. For example, 1234.5 becomes "1,234.50" and 0 becomes "0.00".
        TotalImporteToolStripStatusLabel.Text = "TOTAL: " & Format(Total, "#,###,##0.00")
        CantidadImporteToolStripStatusLabel.Text = "CANTIDAD: " & dtImporte.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesPorcentaje()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtPorcentaje.Rows
            Total += row("Porcentaje")
        Next
        TotalPorcentajeToolStripStatusLabel.Text = "TOTAL: " & Format(Total, "#,###,##0.00")
        CantidadPorcentajeToolStripStatusLabel.Text = "CANTIDAD: " & dtPorcentaje.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesPrecio()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtPrecio.Rows
            Total += row("precio")
        Next
        TotalPrecioToolStripStatusLabel.Text = "TOTAL: " & Format(Total, "#,###,##0.00")
        CantidadPrecioToolStripStatusLabel.Text = "CANTIDAD: " & dtPrecio.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum-and-count pattern applied to the cantidad column. The total uses two decimals even
    ''' though it is a quantity.
    ''' </summary>
    Private Sub MuestraTotalesCantidad()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtCantidad.Rows
            Total += row("cantidad")
        Next
        TotalCantidadToolStripStatusLabel3.Text = "TOTAL: " & Format(Total, "#,###,##0.00")
        CantidadCantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtCantidad.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesMonto()
        Dim Total As Decimal = 0
        For Each row As DataRow In dtMonto.Rows
            Total += row("Monto")
        Next
        TotalMontoToolStripStatusLabel.Text = "TOTAL: " & Format(Total, "#,###,##0.00")
        CantidadMontoToolStripStatusLabel.Text = "CANTIDAD: " & dtMonto.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Incluir and Valido show only counts, like Activo.
    ''' </summary>
    Private Sub MuestraTotalesIncluir()
        CantidadIncluirToolStripStatusLabel.Text = "CANTIDAD: " & dtIncluir.Rows.Count.ToString
    End Sub

    Private Sub MuestraTotalesValido()
        CantidadValidoToolStripStatusLabel.Text = "CANTIDAD: " & dtValido.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Closes the form. Nothing on it is pending, because every edit is written to the database as
    ''' soon as it is confirmed.
    ''' </summary>
    Private Sub SalirToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

#Region "TOOL STRIP: ACTIVO"

    ''' <summary>
    ''' Inserting requires the MODIFICAR right. The dialog is the form's default instance and is
    ''' shown modally, so execution waits until it closes.
    ''' </summary>
    Private Sub NuevoActivoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoActivoToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            With frmMovimientosPeriodosLiquidacionConceptosActivo
                .ShowDialog()
                If Not .cancelado Then
                    ' Integer.Parse throws if the dialog's code is not an integer. No handler here
                    ' catches that, or a failing INSERT.
                    oSJ_LIQUIDACIONES_CONCEPTOS_ACTIVO.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, .txtComentarios.Text)

                    ' The new row is re-read by its full key, including CODIGO, so the local table
                    ' gets the stored values without reloading the whole grid.
                    Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_ACTIVO.SELECT_COMMAND & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                        Dim dt As New DataTable
                        da.Fill(dt)
                        ' Rows(0) assumes the INSERT produced exactly the row that the key
                        ' selects. ImportRow copies it into dtActivo, and the sorted view places
                        ' it by code.
                        dtActivo.ImportRow(dt.Rows(0))
                    End Using

                    ' Find returns the row's index in the sorted view, and setting Position
                    ' selects it in the grid.
                    bsActivo.Position = bsActivo.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                    ' After an insert there is at least one row, so the caption with a count is
                    ' set without testing for empty.
                    Me.TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"

                    MuestraTotalesActivo()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Disposing the default instance makes the next access create a fresh dialog, so
                ' old field values do not carry over.
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Editing needs a current row. Its code, description and comments are copied into the dialog
    ''' before it opens.
    ''' </summary>
    Private Sub ModificarActivoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarActivoToolStripButton.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            If Not IsNothing(dgActivo.CurrentRow) Then
                With frmMovimientosPeriodosLiquidacionConceptosActivo
                    .txtCodigo.Text = dgActivo.CurrentRow.Cells("dgcCodigoActivo").Value.ToString
                    .txtDescripcion.Text = dgActivo.CurrentRow.Cells("dgcDescripcionActivo").Value.ToString
                    .txtComentarios.Text = dgActivo.CurrentRow.Cells("dgcComentariosActivo").Value.ToString

                    ' The code field and concept search are disabled so the key stays fixed.
                    ' UPDATE and the re-query both rely on that same CODIGO.
                    .txtCodigo.Enabled = False
                    .cmdBuscarConcepto.Enabled = False

                    .ShowDialog()

                    If Not .cancelado Then

                        ' Removing a bound grid row deletes its DataRow, and AcceptChanges then
                        ' drops it from dtActivo. The refreshed copy is imported below, so the row
                        ' count ends unchanged and the caption is left alone.
                        dgActivo.Rows.Remove(dgActivo.CurrentRow)
                        dtActivo.AcceptChanges()

                        oSJ_LIQUIDACIONES_CONCEPTOS_ACTIVO.UPDATE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, .txtComentarios.Text)

                        Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_ACTIVO.SELECT_COMMAND & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                            Dim dt As New DataTable
                            da.Fill(dt)
                            dtActivo.ImportRow(dt.Rows(0))
                        End Using

                        bsActivo.Position = bsActivo.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                        MuestraTotalesActivo()

                        MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    .Close()
                    .Dispose()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deleting requires the BORRAR right and at least one selected grid row. The confirmation
    ''' defaults to No (Button2).
    ''' </summary>
    Private Sub BorrarActivoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarActivoToolStripButton.Click
        If oSeguridad.BORRAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            If dgActivo.SelectedRows.Count = 0 Then
                MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If MessageBox.Show("Está seguro que desea eliminar " & dgActivo.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            ' The current index is remembered so the selection can be placed back near the same
            ' spot after rows disappear.
            Dim indice As Integer = dgActivo.CurrentRow.Index

            Try
                ' Each selected row is deleted in the database first, then removed from the grid
                ' and committed out of dtActivo. If a delete throws, the rows already processed
                ' stay deleted and the catch reports the error.
                For Each row As DataGridViewRow In dgActivo.SelectedRows
                    oSJ_LIQUIDACIONES_CONCEPTOS_ACTIVO.DELETE(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), CInt(row.Cells("dgcCodigoActivo").Value))
                    dgActivo.Rows.Remove(row)
                    dtActivo.AcceptChanges()
                Next

                ' Reselects the old index if it still exists, otherwise the last row, otherwise
                ' nothing. For example, with 5 rows, current index 4 and rows 3 and 4 deleted, 3
                ' rows remain; 2 >= 4 fails, so row 2 is selected.
                If dgActivo.Rows.Count - 1 >= indice Then
                    dgActivo.CurrentCell = dgActivo.Rows(indice).Cells(0)
                ElseIf dgActivo.Rows.Count > 0 Then
                    dgActivo.CurrentCell = dgActivo.Rows(dgActivo.Rows.Count - 1).Cells(0)
                End If

                ' The caption loses its count when the last row is deleted.
                If dtActivo.Rows.Count > 0 Then
                    Me.TabControl1.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
                Else
                    Me.TabControl1.TabPages("TabPageActivo").Text = "Activo"
                End If

                MuestraTotalesActivo()

                MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
#End Region

#Region "TOOL STRIP: IMPORTE"

    ''' <summary>
    ''' Same insert-and-patch flow as the Activo tab. It also needs an amount, and Decimal.Parse
    ''' throws on text that cannot be read as a number.
    ''' </summary>
    Private Sub NuevoImporteToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoImporteToolStripButton1.Click
        If oSeguridad.MODIFICAR(USUARIO, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES DEL PERIODO") Then
            With frmMovimientosPeriodosLiquidacionConceptosImporte
                .ShowDialog()
                If Not .cancelado Then
                    oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE.INSERT(GetAnioPeriodo(txtPeriodo.Text), GetMesPeriodo(txtPeriodo.Text), GetLiquidacionPeriodo(txtPeriodo.Text), Integer.Parse(.txtCodigo.Text), .txtDescripcion.Text, Decimal.Parse(.txtImporte.Text), .txtComentarios.Text)

                    Using da As New SqlDataAdapter(oSJ_LIQUIDACIONES_CONCEPTOS_IMPORTE.SELECT_COMMAND & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", CADENA_CONEXION_SQLSERVER)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@MES", GetMesPeriodo(Me.txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", GetLiquidacionPeriodo(Me.txtPeriodo.Text))
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO", Integer.Parse(.txtCodigo.Text))
                        Dim dt As New DataTable
                        da.Fill(dt)
                        dtImporte.ImportRow(dt.Rows(0))
                    End Using

                    bsImporte.Position = bsImporte.Find("CODIGO", Integer.Parse(.txtCodigo.Text))

                    Me.TabControl1.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"

                    ' The recomputed total includes the newly imported importe.
                    MuestraTotalesImporte()

                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                .Close()
                .Dispose()
            End With
        End If
    End Sub

#End Region

End Class
