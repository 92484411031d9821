' Maintains the monthly rows for one employee record (PARAMETRO_LEGAJO) under the current
' REGISTRO_CUIT and the concept code typed in txtCodigo. These rows are spread over eight tabs,
' and each tab is loaded from its own SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_* table into a
' DataTable, a BindingSource and a grid sorted by year and month. Toolbar buttons, tab changes and
' grid keys dispatch on the selected tab index to per-tab New, Modify, Delete, Print and totalling
' routines. The toolbar paths first pass through ValidaDatos. New and Modify for Activo open a
' shared dialog form, write month by month inside one transaction and reload the grid, while
' Delete removes rows one at a time and refreshes counts and totals.
Imports System.Data.SqlClient
Imports GalteMex


Partial Public Class frmLegajos_conceptos_mensuales_por_legajo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows an error, focuses txtCodigo and returns False when the code is empty or
    ''' oSJ_TABLA_CONCEPTOS.EXISTE does not find it. Callers rely on a True result before they parse
    ''' txtCodigo.Text as an integer. Text that is non-empty but not numeric makes Integer.Parse
    ''' throw here rather than return False.
    ''' </summary>
    Private Function ValidaDatos() As Boolean
        If txtCodigo.Text = "" Then
            MessageBox.Show("Código inválido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Return False
        ElseIf Not GalteMex.oSJ_TABLA_CONCEPTOS.EXISTE(Integer.Parse(txtCodigo.Text)) Then
            MessageBox.Show("Código inexistente.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCodigo.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reloads the Activo tab for the current CUIT, employee record and code. The table is emptied
    ''' first so Fill does not append to earlier rows, and TOTALIZA_ACTIVO recomputes totals from
    ''' the fresh data. It is called again after each save so the grid reflects the database.
    ''' </summary>
    Private Sub FillActivo()
        dtActivo.Rows.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' PERIODO is built in SQL: STR pads MES with spaces, LTRIM strips them, '00' is
            ' prefixed and RIGHT keeps two characters, so month 12 gives '0012' and then '12'.
            ' NuevoActivo and ModificarActivo later locate rows by matching this text.
            Using da As New SqlClient.SqlDataAdapter("SELECT SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.*, RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtActivo)
                bsActivo.DataSource = dtActivo
                ' PERIODO is a two-digit month, a slash and the year, so month 3 gives "03/"
                ' followed by the year. Sorting on it by text would order rows by month first, so
                ' the rows are sorted by year and then month.
                bsActivo.Sort = "ANIO, MES"
                ' With column generation off, only the columns designed on the grid are shown, so
                ' it does not matter that PERIODO comes after the table columns here but first in
                ' the other loaders.
                dgActivo.AutoGenerateColumns = False
                dgActivo.DataSource = bsActivo
            End Using
        End Using

        TOTALIZA_ACTIVO()
    End Sub

    ''' <summary>
    ''' Same pattern as FillActivo against the IMPORTE table: clear, fill, bind through a
    ''' BindingSource sorted by ANIO then MES, then total the tab. The sort needs ANIO and MES among
    ''' the selected columns, and the table's * supplies them.
    ''' </summary>
    Private Sub FillImporte()
        dtImporte.Rows.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE.* FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtImporte)
                bsImporte.DataSource = dtImporte
                bsImporte.Sort = "ANIO, MES"
                dgImporte.AutoGenerateColumns = False
                dgImporte.DataSource = bsImporte
            End Using
        End Using

        TotalizaSolapaImporte()
    End Sub

    ''' <summary>
    ''' Loads the PRECIO tab with the same query shape, filters and year-then-month sort, then
    ''' totals it through TotalizaSolapaPrecio.
    ''' </summary>
    Private Sub FillPrecio()
        dtPrecio.Rows.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO.* FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtPrecio)
                bsPrecio.DataSource = dtPrecio
                bsPrecio.Sort = "ANIO, MES"
                dgPrecio.AutoGenerateColumns = False
                dgPrecio.DataSource = bsPrecio
            End Using
        End Using

        TotalizaSolapaPrecio()
    End Sub

    ''' <summary>
    ''' Loads the PORCENTAJE tab the same way; clearing dtPorcentaje first keeps repeated calls from
    ''' duplicating rows.
    ''' </summary>
    Private Sub FillPorcentaje()
        dtPorcentaje.Rows.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE.* FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtPorcentaje)
                bsPorcentaje.DataSource = dtPorcentaje
                bsPorcentaje.Sort = "ANIO, MES"
                dgPorcentaje.AutoGenerateColumns = False
                dgPorcentaje.DataSource = bsPorcentaje
            End Using
        End Using

        TotalizaSolapaPorcentaje()
    End Sub

    ''' <summary>
    ''' Loads the INCLUIR tab with the same filters on CUIT, employee record and code, then totals
    ''' it.
    ''' </summary>
    Private Sub FillIncluir()
        dtIncluir.Rows.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR.* FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtIncluir)
                bsIncluir.DataSource = dtIncluir
                bsIncluir.Sort = "ANIO, MES"
                dgIncluir.AutoGenerateColumns = False
                dgIncluir.DataSource = bsIncluir
            End Using
        End Using

        TotalizaSolapaIncluir()
    End Sub

    ''' <summary>
    ''' Loads the CANTIDAD tab the same way and totals it through TotalizaSolapaCantidad.
    ''' </summary>
    Private Sub FillCantidad()
        dtCantidad.Rows.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD.* FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtCantidad)
                bsCantidad.DataSource = dtCantidad
                bsCantidad.Sort = "ANIO, MES"
                dgCantidad.AutoGenerateColumns = False
                dgCantidad.DataSource = bsCantidad
            End Using
        End Using

        TotalizaSolapaCantidad()
    End Sub

    ''' <summary>
    ''' Loads the MONTO tab the same way and totals it through TotalizaSolapaMonto.
    ''' </summary>
    Private Sub FillMonto()
        dtMonto.Rows.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO.* FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtMonto)
                bsMonto.DataSource = dtMonto
                bsMonto.Sort = "ANIO, MES"
                dgMonto.AutoGenerateColumns = False
                dgMonto.DataSource = bsMonto
            End Using
        End Using

        TotalizaSolapaMonto()
    End Sub

    ''' <summary>
    ''' Loads the VALIDO tab, the one at tab index 7, the same way and totals it.
    ''' </summary>
    Private Sub FillValido()
        dtValido.Rows.Clear()

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO.* FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                da.Fill(dtValido)
                bsValido.DataSource = dtValido
                bsValido.Sort = "ANIO, MES"
                dgValido.AutoGenerateColumns = False
                dgValido.DataSource = bsValido
            End Using
        End Using

        TotalizaSolapaValido()
    End Sub

    Private Sub SalirToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one Activo row per month over a range chosen in the dialog. The dialog receives the
    ''' employee record and code, and its CANCELADO flag decides whether anything is written. The
    ''' description comes from this form and the comments come from the dialog.
    ''' </summary>
    Private Sub NuevoActivo()
        If ValidaDatos() Then
            With frmLegajosConceptosMensualesPorLegajoActivo
                .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
                .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)
                .ShowDialog()
                If Not .CANCELADO Then
                    ' The From and To texts are split into year and month by GetAnioPeriodo and
                    ' GetMesPeriodo.
                    Dim desdeAnio As Int16 = GetAnioPeriodo(.txtDesde.Text)
                    Dim desdeMes As Int16 = GetMesPeriodo(.txtDesde.Text)
                    Dim hastaAnio As Int16 = GetAnioPeriodo(.txtHasta.Text)
                    Dim hastaMes As Int16 = GetMesPeriodo(.txtHasta.Text)
                    ' Counts the months inclusively. For example, From month 11 of one year to
                    ' month 2 of the next gives a DateDiff of 3, plus 1 makes 4 months.
                    Dim meses As Integer = CInt(DateDiff(DateInterval.Month, DateSerial(desdeAnio, desdeMes, 1), DateSerial(hastaAnio, hastaMes, 1)) + 1)

                    Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnn.Open()

                        ' All inserts share one transaction. If any INSERT throws, Commit is never
                        ' reached, and disposing the connection rolls back the months already
                        ' inserted.
                        Dim TRN As SqlTransaction = cnn.BeginTransaction

                        For I As Integer = 1 To meses
                            ' DateSerial rolls months above 12 into the next year. With From month
                            ' 11, the month arguments 11, 12, 13 and 14 become November, December,
                            ' then January and February of the following year.
                            Dim ANIO As Int16 = Year(DateSerial(desdeAnio, desdeMes + I - 1, 1))
                            Dim MES As Int16 = Month(DateSerial(desdeAnio, desdeMes + I - 1, 1))
                            oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.INSERT(TRN, PARAMETRO_LEGAJO, ANIO, MES, Integer.Parse(txtCodigo.Text), txtDescripcion.Text, .txtComentarios.Text)
                        Next

                        TRN.Commit()
                    End Using

                    ' After reloading, the cursor is moved to the first inserted month. Format
                    ' with MM/yyyy yields the same two-digit month, slash and year text as the SQL
                    ' PERIODO when the year has four digits.
                    FillActivo()
                    TotalizaBarraActivo()
                    bsActivo.Position = bsActivo.Find("PERIODO", Format(DateSerial(desdeAnio, desdeMes, 1), "MM/yyyy"))
                    MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                ' Disposing after Close means the next use of the default form instance gets a
                ' fresh form, so values set on it here do not carry over.
                .Close()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the comments of every selected Activo row. It needs a current row, at least one
    ''' selected row and a valid code. The dialog is shown with its range fields locked, so only the
    ''' comment text entered there changes, and each row keeps its year and month.
    ''' </summary>
    Private Sub ModificarActivo()
        If IsNothing(dgActivo.CurrentRow) OrElse dgActivo.SelectedRows.Count = 0 Then
            MessageBox.Show("Seleccione un registro.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not ValidaDatos() Then Exit Sub

        With frmLegajosConceptosMensualesPorLegajoActivo
            .PARAMETRO_LEGAJO = PARAMETRO_LEGAJO
            .PARAMETRO_CODIGO = Integer.Parse(txtCodigo.Text)
            ' The range shown in the dialog runs from the last entry of SelectedRows to the first.
            ' PARAMETRO_DESDE is also used afterwards to reposition the cursor.
            .PARAMETRO_DESDE = dgActivo.SelectedRows(dgActivo.SelectedRows.Count - 1).Cells("dgcPeriodoActivo").Value.ToString
            .PARAMETRO_HASTA = dgActivo.SelectedRows(0).Cells("dgcPeriodoActivo").Value.ToString
            .txtComentarios.Text = ""
            .txtDesde.Enabled = False
            .txtHasta.Enabled = False
            .ShowDialog()
            If Not .CANCELADO Then
                Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cnn.Open()

                    Dim trn As SqlTransaction = cnn.BeginTransaction

                    ' Each selected row is updated inside one transaction, taken off the grid, and
                    ' its stored version is re-read and imported into dtActivo.
                    For Each row As DataGridViewRow In dgActivo.SelectedRows
                        Dim ANIO As Int16 = GetAnioPeriodo(row.Cells("dgcPeriodoActivo").Value.ToString)
                        Dim MES As Int16 = GetMesPeriodo(row.Cells("dgcPeriodoActivo").Value.ToString)
                        oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.UPDATE(trn, PARAMETRO_LEGAJO, ANIO, MES, Integer.Parse(txtCodigo.Text), txtDescripcion.Text, .txtComentarios.Text)

                        dgActivo.Rows.Remove(row)
                        Using da As New SqlClient.SqlDataAdapter(oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.SQL & " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", trn.Connection)
                            ' A command on a connection with a pending local transaction must be
                            ' enlisted in it, so the re-read is attached to trn. This also lets it
                            ' see the update just made in that transaction.
                            da.SelectCommand.Transaction = trn
                            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
                            da.SelectCommand.Parameters.AddWithValue("@LEGAJO", PARAMETRO_LEGAJO)
                            da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(ANIO))
                            da.SelectCommand.Parameters.AddWithValue("@MES", CInt(MES))
                            da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                            Dim dt As New DataTable
                            da.Fill(dt)
                            ' If the re-read finds no row, Rows(0) throws, Commit is not reached
                            ' and the updates are rolled back.
                            dtActivo.ImportRow(dt.Rows(0))
                        End Using
                    Next

                    trn.Commit()
                End Using

                ' FillActivo clears dtActivo and reloads it from the database, so the grid ends up
                ' showing the committed rows.
                FillActivo()
                bsActivo.Position = bsActivo.Find("PERIODO", .PARAMETRO_DESDE)
                TOTALIZA_ACTIVO()

                MessageBox.Show("El registro ha sido grabado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            .Close()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Deletes every selected Activo row after a Yes/No confirmation whose default button is No.
    ''' Each DELETE runs on its own, not in a shared transaction. If one fails, the rows already
    ''' deleted stay deleted and off the grid, and the error message is shown.
    ''' </summary>
    Private Sub BorrarActivo()
        If dgActivo.SelectedRows.Count = 0 Then
            MessageBox.Show("No ha seleccionado el/los registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If MessageBox.Show("Está seguro que desea eliminar " & dgActivo.SelectedRows.Count & " registros ?", "ATENCION", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

        ' Remembers the current row index so the cursor can stay near where it was.
        Dim row_index As Integer = dgActivo.CurrentRow.Index
        Try
            For Each row As DataGridViewRow In dgActivo.SelectedRows
                oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO.DELETE(PARAMETRO_LEGAJO, GetAnioPeriodo(row.Cells("dgcPeriodoActivo").Value.ToString), GetMesPeriodo(row.Cells("dgcPeriodoActivo").Value.ToString), Integer.Parse(txtCodigo.Text))
                dgActivo.Rows.Remove(row)
            Next

            ' If that index still exists it is selected again; otherwise the last row is. For
            ' example, with five rows and the cursor at index 3, deleting two rows leaves indexes
            ' 0 to 2, so the cursor moves to index 2. With no rows left, nothing is selected.
            If (dgActivo.Rows.Count - 1 >= row_index) Then
                dgActivo.CurrentCell = dgActivo.Rows(row_index).Cells(0)
            ElseIf dgActivo.Rows.Count > 0 Then
                dgActivo.CurrentCell = dgActivo.Rows(dgActivo.Rows.Count - 1).Cells(0)
            End If

            ' Removing a bound grid row marks its DataRow as Deleted, and such rows still count in
            ' Rows.Count. AcceptChanges drops them so the tab caption shows the true count, such
            ' as "Activo (3)".
            dtActivo.AcceptChanges()
            If dtActivo.Rows.Count > 0 Then
                tc.TabPages("TabPageActivo").Text = "Activo (" & dtActivo.Rows.Count & ")"
            Else
                tc.TabPages("TabPageActivo").Text = "Activo"
            End If

            TOTALIZA_ACTIVO()
            TotalizaBarraActivo()

            MessageBox.Show("El registro ha sido eliminado.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Error al intentar eliminar el registro." & vbCrLf & vbCrLf & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the Activo report for the current CUIT, company name, employee record and code. The
    ''' report's first data source connection is pointed at the configured server and database with
    ''' the SQL login before Refresh and VerifyDatabase, and the parameters are set after that.
    ''' LiberarReporteAnterior runs before the viewer gets the new report source. The viewer is
    ''' shown modelessly, so this form stays usable.
    ''' </summary>
    Private Sub ImprimirActivo()
        Dim rptDoc As New crLegajosConceptosMensualesPorLegajoActivo
        rptDoc.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rptDoc.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rptDoc.Refresh()
        rptDoc.VerifyDatabase()
        rptDoc.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rptDoc.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rptDoc.SetParameterValue("LEGAJO", PARAMETRO_LEGAJO)
        rptDoc.SetParameterValue("CODIGO", txtCodigo.Text)
        LiberarReporteAnterior()
        frmReportesViewer.crv.ReportSource = rptDoc
        frmReportesViewer.Text = Me.Text & " - Activo"
        frmReportesViewer.Show()
    End Sub

    ''' <summary>
    ''' The selected tab index picks the routine, with tabs in the order Activo, Importe,
    ''' Porcentaje, Precio, Cantidad, Monto, Incluir, Valido. Reordering tabs in the designer
    ''' changes which routine runs. The code is validated before dispatch.
    ''' </summary>
    Private Sub NuevoActivoToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NuevoToolStripButton.Click
        If ValidaDatos() Then
            Select Case tc.SelectedIndex
                Case 0
                    NuevoActivo()
                Case 1
                    NuevoImporte()
                Case 2
                    NuevoPorcentaje()
                Case 3
                    NuevoPrecio()
                Case 4
                    NuevoCantidad()
                Case 5
                    NuevoMonto()
                Case 6
                    NuevoIncluir()
                Case 7
                    NuevoValido()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same tab-index mapping as the New button, for modifications.
    ''' </summary>
    Private Sub ModificarActivoToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModificarActivoToolStripButton.Click
        If ValidaDatos() Then
            Select Case tc.SelectedIndex
                Case 0
                    ModificarActivo()
                Case 1
                    ModificarImporte()
                Case 2
                    ModificarPorcentaje()
                Case 3
                    ModificarPrecio()
                Case 4
                    ModificarCantidad()
                Case 5
                    ModificarMonto()
                Case 6
                    ModificarIncluir()
                Case 7
                    ModificarValido()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Uses the same mapping for deletion. The code is checked here because BorrarActivo itself
    ''' does not call ValidaDatos.
    ''' </summary>
    Private Sub BorrarActivoToolStripButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BorrarToolStripButton.Click
        If ValidaDatos() Then
            Select Case tc.SelectedIndex
                Case 0
                    BorrarActivo()
                Case 1
                    BorrarImporte()
                Case 2
                    BorrarPorcentaje()
                Case 3
                    BorrarPrecio()
                Case 4
                    BorrarCantidad()
                Case 5
                    BorrarMonto()
                Case 6
                    BorrarIncluir()
                Case 7
                    BorrarValido()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Indexes 0 to 6 map to the print routines as with the other toolbar buttons; any other index
    ''' falls through without action.
    ''' </summary>
    Private Sub ImprimirToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImprimirToolStripButton1.Click
        If ValidaDatos() Then
            Select Case tc.SelectedIndex
                Case 0
                    ImprimirActivo()
                Case 1
                    ImprimirImporte()
                Case 2
                    ImprimirPorcentaje()
                Case 3
                    ImprimirPrecio()
                Case 4
                    ImprimirCantidad()
                Case 5
                    ImprimirMonto()
                Case 6
                    ImprimirIncluir()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the status totals for the tab being shown, using the same index order as the
    ''' toolbar. No code validation happens here.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tc.SelectedIndexChanged
        Select Case tc.SelectedIndex
            Case 0
                TotalizaBarraActivo()
            Case 1
                TotalizaBarraImporte()
            Case 2
                TotalizaBarraPorcentaje()
            Case 3
                TotalizaBarraPrecio()
            Case 4
                TotalizaBarraCantidad()
            Case 5
                TotalizaBarraMonto()
            Case 6
                TotalizaBarraIncluir()
            Case 7
                TotalizaBarraValido()
        End Select
    End Sub

    ''' <summary>
    ''' Insert adds, Delete removes the selection and F2 modifies. These keys call the routines
    ''' directly, so a Delete keypress skips the code check that the toolbar makes.
    ''' </summary>
    Private Sub dgActivo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgActivo.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoActivo()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarActivo()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarActivo()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping for the Importe grid.
    ''' </summary>
    Private Sub dgImporte_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgImporte.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoImporte()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarImporte()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarImporte()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping for the Porcentaje grid.
    ''' </summary>
    Private Sub dgPorcentaje_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgPorcentaje.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoPorcentaje()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarPorcentaje()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarPorcentaje()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping for the Precio grid.
    ''' </summary>
    Private Sub dgPrecio_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgPrecio.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoPrecio()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarPrecio()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarPrecio()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping for the Cantidad grid.
    ''' </summary>
    Private Sub dgCantidad_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgCantidad.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoCantidad()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarCantidad()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarCantidad()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping for the Monto grid.
    ''' </summary>
    Private Sub dgMonto_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgMonto.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoMonto()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarMonto()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarMonto()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping for the Incluir grid.
    ''' </summary>
    Private Sub dgIncluir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgIncluir.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoIncluir()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarIncluir()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarIncluir()
        End If
    End Sub

    ''' <summary>
    ''' Same key mapping for the Valido grid, the one at tab index 7.
    ''' </summary>
    Private Sub dgValido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgValido.KeyDown
        If e.KeyCode = Keys.Insert Then
            NuevoValido()
        ElseIf e.KeyCode = Keys.Delete Then
            BorrarValido()
        ElseIf e.KeyCode = Keys.F2 Then
            ModificarValido()
        End If
    End Sub
End Class
