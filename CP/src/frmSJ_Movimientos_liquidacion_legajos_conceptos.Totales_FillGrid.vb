' Loads, counts and totals the per-concept rows that the form shows in its tabbed grids, and maps
' the Insert and Delete keys on two grids to add and remove routines. Each FillGrid routine clears
' its DataTable and queries SQL Server. The filter is REGISTRO_CUIT, the year, month and
' liquidation values taken from txtPeriodo.Text and, except for the summary, the concept code in
' txtCodigo.Text. Each then binds the table through a sorted BindingSource and shows the row count
' in the tab caption. Every MuestraTotales routine writes into the same two status-bar labels, so
' the last one called decides what the bar shows. Limpiar empties every table and resets captions
' and totals before a new load.
Imports GalteMex
Imports System.Data.SqlClient

Partial Public Class frmSJ_Movimientos_liquidacion_legajos_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Insert starts a new row on the Precio grid and Delete removes one. Every other key falls
    ''' through the Select Case with no effect, so normal grid navigation still works.
    ''' </summary>
    Private Sub dgPrecio_KeyDown(sender As Object, e As KeyEventArgs) Handles dgPrecio.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                NuevoPrecio()
            Case Keys.Delete
                BorrarPrecio()
        End Select
    End Sub

    ''' <summary>
    ''' Same key mapping as the Precio grid, routed to the Valido add and delete routines.
    ''' </summary>
    Private Sub dgValido_KeyDown(sender As Object, e As KeyEventArgs) Handles dgValido.KeyDown
        Select Case e.KeyCode
            Case Keys.Insert
                NuevoValido()
            Case Keys.Delete
                BorrarValido()
        End Select
    End Sub

    ''' <summary>
    ''' Returns the form to its empty state: all eight tables lose their rows, and each tab caption
    ''' loses any "(n)" count suffix that a FillGrid routine appended.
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
        Me.tc.TabPages("TabPageActivo").Text = "Activo"
        Me.tc.TabPages("TabPageImporte").Text = "Importe"
        Me.tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        Me.tc.TabPages("TabPagePrecio").Text = "Precio"
        Me.tc.TabPages("TabPageCantidad").Text = "Cantidad"
        Me.tc.TabPages("TabPageMonto").Text = "Monto"
        Me.tc.TabPages("TabPageIncluir").Text = "Incluir"
        Me.tc.TabPages("TabPageValido").Text = "Valido"

        ' All eight total routines write to the same two labels, so only the last writes stick.
        ' Trace: Precio leaves TOTAL at "TOTAL: 0.00", then Valido sets CANTIDAD to "CANTIDAD: 0".
        ' Incluir and Valido never touch TOTAL, so the status bar ends showing "TOTAL: 0.00" and
        ' "CANTIDAD: 0".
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
    ''' Shows only the row count for the Activo tab and blanks the total, since this tab has no
    ''' numeric column to add up.
    ''' </summary>
    Private Sub MuestraTotalesActivo()
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtActivo.Rows.Count.ToString
        Me.TotalToolStripStatusLabel.Text = ""
    End Sub

    ''' <summary>
    ''' Sums the importe column across every row of dtImporte, then shows the total and the row
    ''' count. With no rows the loop never runs and the bar shows "TOTAL: 0.00" and "CANTIDAD: 0".
    ''' </summary>
    Private Sub MuestraTotalesImporte()
        Dim t As Decimal

        t = 0

        For Each r As DataRow In dtImporte.Rows
            ' CDec throws if a row holds DBNull in this column, so every loaded row must carry a
            ' value here.
            t = t + CDec(r.Item("importe"))
        Next


        ' The pattern groups thousands and always keeps two decimals. For example, rows of 1000
        ' and 234.5 add up to 1234.5, shown as "TOTAL: 1,234.50" with the separators of the
        ' current culture.
        Me.TotalToolStripStatusLabel.Text = "TOTAL: " & Format(t, "#,###,##0.00")
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtImporte.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum-and-count as the Importe totals, over the porcentaje column of dtPorcentaje. The
    ''' figure shown is a plain sum of the rows' values.
    ''' </summary>
    Private Sub MuestraTotalesPorcentaje()
        Dim t As Decimal

        t = 0

        For Each r As DataRow In dtPorcentaje.Rows
            t = t + CDec(r.Item("porcentaje"))
        Next


        Me.TotalToolStripStatusLabel.Text = "TOTAL: " & Format(t, "#,###,##0.00")
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtPorcentaje.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum-and-count as the Importe totals, over the cantidad column of dtCantidad. The format
    ''' still forces two decimals, so a sum of 3 shows as "TOTAL: 3.00".
    ''' </summary>
    Private Sub MuestraTotalesCantidad()
        Dim t As Decimal

        t = 0

        For Each r As DataRow In dtCantidad.Rows
            t = t + CDec(r.Item("cantidad"))
        Next


        Me.TotalToolStripStatusLabel.Text = "TOTAL: " & Format(t, "#,###,##0.00")
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtCantidad.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum-and-count as the Importe totals, over the precio column of dtPrecio.
    ''' </summary>
    Private Sub MuestraTotalesPrecio()
        Dim t As Decimal

        t = 0

        For Each r As DataRow In dtPrecio.Rows
            t = t + CDec(r.Item("precio"))
        Next


        Me.TotalToolStripStatusLabel.Text = "TOTAL: " & Format(t, "#,###,##0.00")
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtPrecio.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Same sum-and-count as the Importe totals, over the monto column of dtMonto.
    ''' </summary>
    Private Sub MuestraTotalesMonto()
        Dim t As Decimal

        t = 0

        For Each r As DataRow In dtMonto.Rows
            t = t + CDec(r.Item("monto"))
        Next


        Me.TotalToolStripStatusLabel.Text = "TOTAL: " & Format(t, "#,###,##0.00")
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtMonto.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Updates only the count label, so TOTAL keeps whatever text the previous totals routine left
    ''' there.
    ''' </summary>
    Private Sub MuestraTotalesIncluir()
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtIncluir.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Like the Incluir version, this updates only the count label and leaves TOTAL untouched.
    ''' </summary>
    Private Sub MuestraTotalesValido()
        Me.CantidadToolStripStatusLabel.Text = "CANTIDAD: " & dtValido.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Reloads the Incluir grid for the current concept and period, then refreshes the tab caption
    ''' and the status-bar count.
    ''' </summary>
    Private Sub FillGridIncluir()
        ' DataAdapter.Fill adds to the rows a table already holds. Clearing first keeps rows from
        ' the previous concept or period from lingering in the grid.
        dtIncluir.Rows.Clear()

        Using cx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cx.Open()

            Using da As New SqlDataAdapter("SELECT *, SJ_TABLA_LEGAJOS.NOMBRE " & _
                                           "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR " & _
                                           "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.REGISTRO_CUIT " & _
                                           "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LEGAJO " & _
                                           "WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO = @CODIGO", cx)

                ' Only the concept code is sent as a parameter. The other filter values are built
                ' into the command text when the string is concatenated.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)

                da.Fill(dtIncluir)

                ' With auto-generation off, the grid shows only the columns defined on it, even
                ' though the query returns every column of both joined tables.
                Me.dgIncluir.AutoGenerateColumns = False

                bsIncluir.DataSource = dtIncluir

                ' Sorting the BindingSource reorders the view, not the DataTable, so the grid
                ' lists rows alphabetically by NOMBRE. Code that walks dtIncluir.Rows still sees
                ' the order the query returned.
                bsIncluir.Sort = "NOMBRE"

                Me.dgIncluir.DataSource = bsIncluir

            End Using

        End Using

        ' For example, 3 loaded rows give the caption "Incluir (3)". No rows restores the bare
        ' "Incluir" that Limpiar also sets.
        If Me.dtIncluir.Rows.Count > 0 Then
            Me.tc.TabPages("TabPageIncluir").Text = "Incluir (" & dtIncluir.Rows.Count & ")"
        Else
            Me.tc.TabPages("TabPageIncluir").Text = "Incluir"
        End If

        ' Of the FillGrid routines here, this is the only one that refreshes the status bar
        ' itself. The others only update their tab caption.
        MuestraTotalesIncluir()

    End Sub

    ''' <summary>
    ''' Builds the list of concept codes with their descriptions for the chosen period, across six
    ''' tables: importe, porcentaje, precio, cantidad, incluir and valido. Unlike the other loaders,
    ''' this one does not filter by txtCodigo.
    ''' </summary>
    Private Sub FillGridResumen()
        dtResumen.Rows.Clear()
        Dim SQL As String

        Using cx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cx.Open()

            ' UNION, unlike UNION ALL, drops duplicate rows. A code that appears in several
            ' tables, or for several people in one table, therefore shows up once in the summary.
            ' The join to SJ_TABLA_CONCEPTOS means a code with no matching entry there is left
            ' out.
            SQL = "SELECT SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION " & _
                                           "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE " & _
                                           "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO " & _
                                           "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "UNION " & _
                                           "SELECT SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION " & _
                                           "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE " & _
                                           "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO " & _
                                           "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "UNION " & _
                                           "SELECT SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION " & _
                                           "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO " & _
                                           "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO " & _
                                           "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "UNION " & _
                                           "SELECT SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION " & _
                                           "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD " & _
                                           "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.CODIGO " & _
                                           "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "UNION " & _
                                           "SELECT SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION " & _
                                           "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR " & _
                                           "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.CODIGO " & _
                                           "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "UNION " & _
                                           "SELECT SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO, SJ_TABLA_CONCEPTOS.DESCRIPCION " & _
                                           "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO " & _
                                           "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_VALIDO.CODIGO " & _
                                           "WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND MES = " & GetMesPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND LIQUIDACION = " & GetLiquidacionPeriodo(Me.txtPeriodo.Text)

            ' Column names for dtResumen come from the first SELECT of the union, which gives
            ' CODIGO and DESCRIPCION. The sort below depends on that CODIGO name.
            Using da As New SqlDataAdapter(SQL, cx)

                da.Fill(dtResumen)

                bsResumen.DataSource = dtResumen

                ' The view is ordered by concept code, whichever source table a code came from.
                bsResumen.Sort = "CODIGO"

                Me.dgResumen.DataSource = bsResumen
            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Reloads the Activo grid for the current concept and period. Unlike the other loaders, it
    ''' also brings CODIGO_CATEGORIA from SJ_TABLA_LEGAJOS along with NOMBRE.
    ''' </summary>
    Private Sub FillGridActivo()
        dtActivo.Rows.Clear()

        Using cx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cx.Open()

            ' The join matches on both REGISTRO_CUIT and LEGAJO. A row whose pair has no match in
            ' SJ_TABLA_LEGAJOS drops out of the grid and out of the tab count.
            Using da As New SqlDataAdapter("SELECT SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.*, SJ_TABLA_LEGAJOS.NOMBRE, " & _
                                           "SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " & _
                                           "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO " & _
                                           "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.REGISTRO_CUIT " & _
                                           "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LEGAJO " & _
                                           "WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.CODIGO = @CODIGO", cx)

                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)

                ' The Using blocks close the connection and dispose the adapter even when Fill
                ' throws. The tab caption below is updated only if the load succeeds.
                da.Fill(dtActivo)

                Me.dgActivo.AutoGenerateColumns = False

                bsActivo.DataSource = dtActivo

                bsActivo.Sort = "NOMBRE"

                Me.dgActivo.DataSource = bsActivo

            End Using

        End Using

        ' Only the caption is refreshed here. The status bar keeps its previous text until
        ' MuestraTotalesActivo is called.
        If Me.dtActivo.Rows.Count > 0 Then
            Me.tc.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
        Else
            Me.tc.TabPages("TabPageActivo").Text = "Activo"
        End If

    End Sub
    ''' <summary>
    ''' Reloads the Importe grid for the current concept and period. Its row count goes into the tab
    ''' caption; the sum is left to MuestraTotalesImporte.
    ''' </summary>
    Private Sub FillGridImporte()
        dtImporte.Rows.Clear()

        Using cx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cx.Open()

            Using da As New SqlDataAdapter("SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE " & _
                                           "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.REGISTRO_CUIT " & _
                                           "AND SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.REGISTRO_CUIT " & _
                                           "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.LEGAJO " & _
                                           "WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND MES = " & GetMesPeriodo(txtPeriodo.Text) & " " & _
                                           "AND LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.CODIGO = @CODIGO", cx)

                ' txtCodigo.Text is passed as a string. AddWithValue infers the parameter type
                ' from that value, and SQL Server converts it when comparing with the CODIGO
                ' column.
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)

                da.Fill(dtImporte)

                Me.dgImporte.AutoGenerateColumns = False

                bsImporte.DataSource = dtImporte

                ' NOMBRE must exist in dtImporte for this sort to work. Fill creates the columns
                ' from the query's result set before this line runs.
                bsImporte.Sort = "NOMBRE"

                Me.dgImporte.DataSource = bsImporte

            End Using

        End Using

        ' Keeps the caption count in step with the rows just loaded, for example "Importe (12)".
        ' An empty result resets it to "Importe".
        If Me.dtImporte.Rows.Count > 0 Then
            Me.tc.TabPages("TabPageImporte").Text = "Importe (" & dtImporte.Rows.Count & ")"
        Else
            Me.tc.TabPages("TabPageImporte").Text = "Importe"
        End If
    End Sub

    ''' <summary>
    ''' Reloads the Porcentaje grid for the current concept and period, using the same clear, fill,
    ''' bind, sort and caption steps as the Importe loader.
    ''' </summary>
    Private Sub FillGridPorcentaje()
        dtPorcentaje.Rows.Clear()

        Using cx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cx.Open()

            Using da As New SqlDataAdapter("SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE " & _
                                           "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.REGISTRO_CUIT " & _
                                           "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LEGAJO " & _
                                           "WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.MES = " & GetMesPeriodo(txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.CODIGO = @CODIGO", cx)

                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)

                ' Rows are added to the same DataTable instance the BindingSource already wraps.
                ' Reassigning DataSource below re-points the grid without creating a new table.
                da.Fill(dtPorcentaje)

                Me.dgPorcentaje.AutoGenerateColumns = False

                bsPorcentaje.DataSource = dtPorcentaje

                bsPorcentaje.Sort = "NOMBRE"

                Me.dgPorcentaje.DataSource = bsPorcentaje

            End Using

        End Using

        ' For example, 5 rows give "Porcentaje (5)"; no rows give "Porcentaje".
        If Me.dtPorcentaje.Rows.Count > 0 Then
            Me.tc.TabPages("TabPagePorcentaje").Text = "Porcentaje (" & dtPorcentaje.Rows.Count & ")"
        Else
            Me.tc.TabPages("TabPagePorcentaje").Text = "Porcentaje"
        End If
    End Sub

    ''' <summary>
    ''' Reloads the Precio grid, which is the grid the Insert and Delete keys act on through
    ''' NuevoPrecio and BorrarPrecio.
    ''' </summary>
    Private Sub FillGridPrecio()
        ' Must run before Fill. Otherwise the rows added or left from an earlier load would mix
        ' with the freshly queried ones.
        dtPrecio.Rows.Clear()

        Using cx As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cx.Open()

            Using da As New SqlDataAdapter("SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO " & _
                                           "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.REGISTRO_CUIT " & _
                                           "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LEGAJO " & _
                                           "WHERE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.ANIO = " & GetAnioPeriodo(Me.txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.MES = " & GetMesPeriodo(txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LIQUIDACION = " & GetLiquidacionPeriodo(txtPeriodo.Text) & " " & _
                                           "AND SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.CODIGO = @CODIGO", cx)

                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)

                da.Fill(dtPrecio)

                Me.dgPrecio.AutoGenerateColumns = False

                bsPrecio.DataSource = dtPrecio

                ' After any row is added to or removed from dtPrecio, the sorted view places it in
                ' name order once the grid refreshes.
                bsPrecio.Sort = "NOMBRE"

                Me.dgPrecio.DataSource = bsPrecio

            End Using

        End Using

        ' For example, 2 rows give "Precio (2)"; no rows give "Precio".
        If Me.dtPrecio.Rows.Count > 0 Then
            Me.tc.TabPages("TabPagePrecio").Text = "Precio (" & dtPrecio.Rows.Count & ")"
        Else
            Me.tc.TabPages("TabPagePrecio").Text = "Precio"
        End If
    End Sub

End Class
