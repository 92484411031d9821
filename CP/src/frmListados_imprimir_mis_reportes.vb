' Lists the report templates stored in SJ_TABLA_PLANTILLAS_REPORTE and loads the chosen template's
' XML into one shared cInformeXML instance. Its parameters are shown in a second list view, where
' the user edits them through a text box or a picker dialog. Printing and Excel export both copy
' the list view values back into the template parameters, check required and numeric fields, build
' the record table, and then produce output. While output runs, the template's Avance event drives
' the progress bar and reads a cancel flag that the cancel button sets. A template must be
' selected first, because in this form only that selection fills the parameters collection.
Imports GalteMex
Imports GalteMex.oSJ_LIQUIDACIONES
Imports GalteMex.SJ_Module1
Public Class frmListados_imprimir_mis_reportes

    ''' <summary>
    ''' One instance is reused for every template the user selects; WithEvents lets
    ''' ReporteXML_Avance handle its Avance event during printing and export.
    ''' </summary>
    Private WithEvents oPlantilla As New cInformeXML


    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Me.WindowState = FormWindowState.Maximized

    End Sub

    ''' <summary>
    ''' Fills lv with the template names in NOMBRE order; each name is later used as the key to
    ''' fetch that template's XML.
    ''' </summary>
    Private Sub frmReportesXMLImprimir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Dim dtPlantillas As New DataTable

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using da As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_PLANTILLAS_REPORTE ORDER BY NOMBRE", cnn)
                da.Fill(dtPlantillas)
            End Using
        End Using

        For Each oDataRow As DataRow In dtPlantillas.Rows
            lv.Items.Add(oDataRow("nombre").ToString)
        Next

        ' The progress bar stays hidden until a print or export starts.
        ToolStripProgressBar.Visible = False

    End Sub

    ''' <summary>
    ''' Set by the cancel button, reset to False before each print or export, and passed back to the
    ''' template on every Avance event.
    ''' </summary>
    Private cancelar_impresion As Boolean = False

    ''' <summary>
    ''' n must lie between the bar's Minimum and Maximum (0 to the record count set before output),
    ''' or setting Value throws. DoEvents pumps pending messages so a click on the cancel button can
    ''' run during the long call. The flag is then returned through the ByRef argument.
    ''' </summary>
    Public Sub ReporteXML_Avance(ByVal n As Integer, ByRef cancelar As Boolean) Handles oPlantilla.Avance
        ToolStripProgressBar.Value = n
        Application.DoEvents()
        cancelar = cancelar_impresion
    End Sub

    Private Sub lv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lv.SelectedIndexChanged
        ' The event also fires when the selection is cleared, so the handler returns when nothing
        ' is selected.
        If lv.SelectedItems.Count = 0 Then Exit Sub

        Dim xmlPlantilla As String = ""
        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT PLANTILLA FROM SJ_TABLA_PLANTILLAS_REPORTE WHERE NOMBRE = @NOMBRE", cnn)
                cmd.Parameters.AddWithValue("@NOMBRE", lv.SelectedItems(0).Text)
                ' ExecuteScalar returns the first column of the first matching row, which is
                ' converted implicitly to String.
                xmlPlantilla = cmd.ExecuteScalar
            End Using
        End Using

        oPlantilla.LoadCadenaXML(xmlPlantilla)

        ' The rebuilt rows use a fixed sub-item layout: 0 holds "*" for required fields, 1 the
        ' legend, 2 the value, 3 the description and 4 the type. The other handlers rely on these
        ' indexes, and the legend is also the key used to look up oPlantilla.Parametros.
        lvParametros.Items.Clear()
        For Each oParametro As cParametroInformeXML In oPlantilla.Parametros
            Dim oLvi As ListViewItem = lvParametros.Items.Add("")
            If oParametro.Obligatorio = True Then oLvi.Text = "*"
            oLvi.SubItems.Add(oParametro.Leyenda)
            oLvi.SubItems.Add("")
            oLvi.SubItems.Add("")
            oLvi.SubItems.Add(oParametro.Tipo)
            ' Preloads parameters whose field names match the active year, month, liquidation or
            ' period, in both the row and the parameter object.
            If oParametro.Nombre_campo = "ANIO" Then
                oLvi.SubItems(2).Text = SJ_ANIO_ACTIVADO
                oParametro.Valor = SJ_ANIO_ACTIVADO
            ElseIf oParametro.Nombre_campo = "MES" Then
                oLvi.SubItems(2).Text = SJ_MES_ACTIVADO
                oParametro.Valor = SJ_MES_ACTIVADO
            ElseIf oParametro.Nombre_campo = "LIQUIDACION" Then
                ' The shown code is a zero-padded year, month and liquidation; for example, month
                ' 3 and liquidation 1 produce "/03-01" after the four-digit year. The description
                ' joins the liquidation description and its staff group.
                oLvi.SubItems(2).Text = Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00") & "-" & Format(SJ_LIQUIDACION_ACTIVADO, "00")
                oLvi.SubItems(3).Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO, SJ_LIQUIDACION_ACTIVADO)
                ' Valor gets only the liquidation number here. Before output, however, the print
                ' and export handlers overwrite Valor with the row text from sub-item 2.
                oParametro.Valor = SJ_LIQUIDACION_ACTIVADO
            ElseIf oParametro.Nombre_campo = "PERIODO" Then
                oLvi.SubItems(2).Text = SJ_PERIODO_ACTIVO()
                oParametro.Valor = SJ_PERIODO_ACTIVO()
            End If
        Next

    End Sub

    Private Sub txtValor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.GotFocus
        ' Selecting the whole text lets typing replace the current value.
        txtValor.SelectAll()
    End Sub

    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        If lvParametros.SelectedItems.Count = 0 Then Exit Sub

        ' Enter commits the value through txtValor_LostFocus. Setting Handled stops the key from
        ' reaching the text box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Call txtValor_LostFocus(sender, e)
            e.Handled = True

            ' Moves to the next row unless the last row is selected: with three rows, index 1
            ' moves to 2, while index 2 stays. The selection change loads the new row into the
            ' text boxes.
            If lvParametros.Items.Count - 1 > lvParametros.SelectedIndices(0) Then
                Dim li As Integer = lvParametros.SelectedIndices(0)
                lvParametros.SelectedIndices.Clear()
                lvParametros.SelectedIndices.Add(li + 1)
            End If

            ' The second call writes the newly loaded row's value back and refreshes its
            ' description. On the last row it simply repeats the first call.
            Call txtValor_LostFocus(sender, e)

        End If
    End Sub

    Private Sub lvParametros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvParametros.Click
        ' Clicking a row sends focus to the value box so the user can type at once.
        txtValor.Focus()
    End Sub

    Private Sub lvParametros_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvParametros.SelectedIndexChanged

        ' The boxes are cleared before the empty-selection check, so deselecting leaves them
        ' blank.
        txtParametro.Text = ""
        txtDescripcion.Text = ""
        txtValor.Text = ""

        If lvParametros.SelectedIndices.Count = 0 Then Exit Sub

        txtParametro.Text = lvParametros.Items(lvParametros.SelectedIndices(0)).SubItems(1).Text
        txtValor.Text = lvParametros.Items(lvParametros.SelectedIndices(0)).SubItems(2).Text
        txtDescripcion.Text = lvParametros.Items(lvParametros.SelectedIndices(0)).SubItems(3).Text

        ' Looks up the parameter by its legend. The search button is enabled only for the field
        ' types that cmdBuscar_Click handles.
        Select Case DirectCast(oPlantilla.Parametros(lvParametros.SelectedItems(0).SubItems(1).Text), cParametroInformeXML).Nombre_campo
            Case "LEGAJO", "CODIGO_AREA", "CODIGO_CATEGORIA", "CODIGO_SITUACION", "LIQUIDACION"
                cmdBuscar.Enabled = True
            Case Else
                cmdBuscar.Enabled = False
        End Select

    End Sub

    Private Sub txtValor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.LostFocus
        If lvParametros.SelectedItems.Count = 0 Then Exit Sub

        ' The typed text is written to the row before any validation, so an invalid value is still
        ' kept in sub-item 2.
        lvParametros.SelectedItems(0).SubItems(2).Text = txtValor.Text
        txtDescripcion.Text = ""

        ' txtParametro holds the legend of the selected row and keys the lookup. Fields outside
        ' these cases fall through and store an empty description.
        Select Case DirectCast(oPlantilla.Parametros(txtParametro.Text), cParametroInformeXML).Nombre_campo
            Case "LEGAJO"
                ' For each code field, an invalid value exits early, leaving the row's previous
                ' description in sub-item 3 while the description box stays cleared.
                If IsNumeric(txtValor.Text) Then
                    txtDescripcion.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CLng(txtValor.Text))
                Else
                    Exit Sub
                End If
            Case "CODIGO_AREA"
                ' The range check keeps CShort from throwing on numbers outside the Short range.
                If EnRangoShort(txtValor.Text) Then
                    txtDescripcion.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(CShort(txtValor.Text))
                Else
                    Exit Sub
                End If
            Case "CODIGO_CATEGORIA"
                If IsNumeric(txtValor.Text) Then
                    txtDescripcion.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(CInt(txtValor.Text))
                Else
                    Exit Sub
                End If
            Case "CODIGO_SITUACION"
                If EnRangoShort(txtValor.Text) Then
                    txtDescripcion.Text = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(CShort(txtValor.Text))
                Else
                    Exit Sub
                End If
            Case "LIQUIDACION"
                ' PeriodoOk must accept the text before the Get*Periodo helpers split it into
                ' year, month and liquidation.
                If PeriodoOk(txtValor.Text) Then
                    txtDescripcion.Text = oSJ_LIQUIDACIONES.SELECT_DESCRIPCION(GetAnioPeriodo(txtValor.Text), GetMesPeriodo(txtValor.Text), GetLiquidacionPeriodo(txtValor.Text)) & " - " & oSJ_LIQUIDACIONES.GRUPO_LEGAJOS(GetAnioPeriodo(txtValor.Text), GetMesPeriodo(txtValor.Text), GetLiquidacionPeriodo(txtValor.Text))
                Else
                    Exit Sub
                End If
        End Select

        lvParametros.SelectedItems(0).SubItems(3).Text = txtDescripcion.Text

    End Sub

    ' True when the text is numeric and converts to a Short.
    Private Function EnRangoShort(ByVal texto As String) As Boolean
        If Not IsNumeric(texto) Then Return False
        ' Rounds the same way CShort does, so the range test matches the conversion: "32767.4"
        ' rounds to 32767 and passes, while "32767.6" rounds to 32768 and fails.
        Dim d As Double = Math.Round(CDbl(texto))
        Return d >= Short.MinValue AndAlso d <= Short.MaxValue
    End Function

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Dim Legajo As Long, Codigo As Short, CodigoCategoria As Integer, CodigoSituacion As Short, CodigoPeriodo As String
        ' With no selected row there is no parameter key to look up.
        If txtParametro.Text = "" Then Exit Sub

        Select Case DirectCast(oPlantilla.Parametros(txtParametro.Text), cParametroInformeXML).Nombre_campo
            Case "LEGAJO"
                ' A return value of 0 means no staff record was chosen.
                Legajo = oSJ_BuscarLegajo.Buscar(True, False)
                If Legajo = 0 Then Exit Sub
                txtValor.Text = Legajo.ToString
                txtDescripcion.Text = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(Legajo)
                txtValor.Focus()
                ' Focus alone does not raise LostFocus, because focus stays in the box. The
                ' explicit call copies the chosen value and description into the list row.
                Call txtValor_LostFocus(sender, e)
            Case "CODIGO_AREA"
                Dim Dlg As New frmBuscarArea1
                Dlg.ShowDialog()
                If Dlg.Cancelado = False Then
                    Codigo = Dlg.Codigo
                    txtValor.Text = Codigo.ToString
                    txtDescripcion.Text = oSJ_TABLA_AREAS.SELECT_DESCRIPCION(Codigo)
                    txtValor.Focus()
                    Call txtValor_LostFocus(sender, e)
                End If
                ' Forms shown with ShowDialog are not disposed on close, so each picker is
                ' disposed here.
                Dlg.Dispose()
                Dlg = Nothing
            Case "CODIGO_CATEGORIA"
                Dim Dlg As New frmSJ_Buscar_categoria
                Dlg.ShowDialog()
                If Dlg.CANCELADO = False Then
                    CodigoCategoria = Dlg.CODIGO
                    txtValor.Text = CodigoCategoria.ToString
                    txtDescripcion.Text = oSJ_TABLA_CATEGORIAS.SELECT_DESCRIPCION(Dlg.CODIGO)
                    txtValor.Focus()
                    Call txtValor_LostFocus(sender, e)
                End If
                Dlg.Dispose()
                Dlg = Nothing
            Case "CODIGO_SITUACION"
                Dim Dlg As New frmSJ_Buscar_situacion
                Dlg.ShowDialog()
                If Dlg.CANCELADO = False Then
                    CodigoSituacion = Dlg.CODIGO
                    txtValor.Text = CodigoSituacion.ToString
                    txtDescripcion.Text = oSJ_TABLA_GLOBAL_SITUACIONES_REVISTA.SELECT_DESCRIPCION(Dlg.CODIGO)
                    txtValor.Focus()
                    Call txtValor_LostFocus(sender, e)
                End If
                Dlg.Dispose()
                Dlg = Nothing
            Case "LIQUIDACION"
                ' The picked period is written without a check. PeriodoOk in txtValor_LostFocus
                ' decides whether the description is refreshed.
                CodigoPeriodo = oSJ_Buscar_periodo.Buscar(True, True)
                txtValor.Text = CodigoPeriodo
                txtValor.Focus()
                Call txtValor_LostFocus(sender, e)
        End Select

    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un reporte.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        Try
            'Primero pasamos los parametros
            For Each oLvi As ListViewItem In lvParametros.Items
                ' Copies every row's value and description text into the parameter with the same
                ' legend, replacing any preset Valor.
                With DirectCast(oPlantilla.Parametros(oLvi.SubItems(1).Text), cParametroInformeXML)
                    .Valor = oLvi.SubItems(2).Text
                    .ValorExtendido = oLvi.SubItems(3).Text
                End With
            Next

            'Validaciones
            For Each oInformeParametro As cParametroInformeXML In oPlantilla.Parametros
                ' The first required parameter with an empty value stops printing.
                If oInformeParametro.Obligatorio = True Then
                    If oInformeParametro.Valor = "" Then
                        MessageBox.Show("El campo " & oInformeParametro.Leyenda & " es obligatorio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        lvParametros.Focus()
                        Exit Sub
                    End If
                End If
            Next

            For Each oLvi As ListViewItem In lvParametros.Items
                ' Empty values are skipped, so optional numeric parameters may stay blank.
                ' Selecting the failing row loads it into the editor.
                If oLvi.SubItems(2).Text <> "" Then
                    Select Case oLvi.SubItems(4).Text
                        Case "NUMERO"
                            If Not IsNumeric(oLvi.SubItems(2).Text) Then
                                lvParametros.SelectedIndices.Clear()
                                lvParametros.SelectedIndices.Add(oLvi.Index)
                                MessageBox.Show("Se esperaba un dato numérico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                    End Select
                End If
            Next


            ' A failure while building records is reported, and execution then continues to the
            ' row count check below. Any error there falls to the outer Catch.
            Try
                oPlantilla.GenerarDataTableRecibos()
            Catch ex As Exception
                MessageBox.Show("Parámetros incorrectos" & vbNewLine & vbNewLine & "Error devuelto por el sistema: " & vbNewLine & ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            If oPlantilla.dtRecibos.Rows.Count = 0 Then
                MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else

                'Mostramos el dialogo para la seleccion de impresora y otra configuracion
                If PrintDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

                ' Disabling the template list keeps the loaded template from changing mid-print.
                ' The toolbars swap so ToolStrip2 is shown while printing, and Refresh paints that
                ' change before the blocking call.
                lv.Enabled = False
                Me.ToolStrip1.Visible = False
                Me.ToolStrip2.Visible = True
                Me.Refresh()

                ToolStripProgressBar.Minimum = 0
                ' The maximum equals the record count, so Avance values from 0 to that count fit
                ' the bar.
                ToolStripProgressBar.Maximum = oPlantilla.dtRecibos.Rows.Count
                ToolStripProgressBar.Value = 0
                ToolStripProgressBar.Visible = True

                ' Resetting the flag keeps an earlier cancel from stopping this run.
                cancelar_impresion = False
                oPlantilla.Imprimir(PrintDlg.PrinterSettings.PrinterName)

                ToolStripProgressBar.Visible = False
                Me.ToolStrip1.Visible = True
                Me.ToolStrip2.Visible = False

                lv.Enabled = True

            End If

        Catch ex As Exception
            ' Restores the toolbars and the template list that were changed for printing.
            ToolStripProgressBar.Visible = False
            Me.ToolStrip1.Visible = True
            Me.ToolStrip2.Visible = False
            lv.Enabled = True
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        If lv.SelectedItems.Count = 0 Then
            MessageBox.Show("Seleccione un reporte.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        'Primero pasamos los parametros
        For Each oLvi As ListViewItem In lvParametros.Items
            ' Uses the same copy-back and validation steps as printing, before the save dialog
            ' opens.
            With DirectCast(oPlantilla.Parametros(oLvi.SubItems(1).Text), cParametroInformeXML)
                .Valor = oLvi.SubItems(2).Text
                .ValorExtendido = oLvi.SubItems(3).Text
            End With
        Next

        'Validaciones
        For Each oInformeParametro As cParametroInformeXML In oPlantilla.Parametros
            If oInformeParametro.Obligatorio = True Then
                If oInformeParametro.Valor = "" Then
                    MessageBox.Show("El campo " & oInformeParametro.Leyenda & " es obligatorio.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    lvParametros.Focus()
                    Exit Sub
                End If
            End If
        Next

        For Each oLvi As ListViewItem In lvParametros.Items
            If oLvi.SubItems(2).Text <> "" Then
                Select Case oLvi.SubItems(4).Text
                    Case "NUMERO"
                        If Not IsNumeric(oLvi.SubItems(2).Text) Then
                            lvParametros.SelectedIndices.Clear()
                            lvParametros.SelectedIndices.Add(oLvi.Index)
                            MessageBox.Show("Se esperaba un dato numérico.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                End Select
            End If
        Next

        lv.Enabled = False

        Dim NombreArchivo As String = ""

        ' The template title becomes the suggested file name.
        NombreArchivo = oPlantilla.Titulo

        SaveDlg.DefaultExt = ".XLSX"
        SaveDlg.FileName = NombreArchivo

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            Try
            oPlantilla.GenerarDataTableRecibos()

            If oPlantilla.dtRecibos.Rows.Count = 0 Then
                MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else

                Me.ToolStrip1.Visible = False
                Me.ToolStrip2.Visible = True

                ToolStripProgressBar.Maximum = oPlantilla.dtRecibos.Rows.Count
                ToolStripProgressBar.Minimum = 0
                ToolStripProgressBar.Value = 0
                ToolStripProgressBar.Visible = True

                cancelar_impresion = False

                ' Export reports progress through the same Avance handler, so the bar and the
                ' cancel flag work as they do when printing.
                oPlantilla.ExportarXLSX(SaveDlg.FileName, "XLSX")

                ToolStripProgressBar.Visible = False
                Me.ToolStrip1.Visible = True
                Me.ToolStrip2.Visible = False

                lv.Enabled = True

                'Abrimos el archivo
                Try
                    ' Opens the saved file with its associated program; a failure is only reported
                    ' and the file stays written.
                    Process.Start(SaveDlg.FileName)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If

            Catch ex As Exception
                ' Restores the toolbars; the template list is re-enabled after the Try block.
                ToolStripProgressBar.Visible = False
                Me.ToolStrip1.Visible = True
                Me.ToolStrip2.Visible = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If

        lv.Enabled = True

    End Sub

    ''' <summary>
    ''' The flag is read at the template's next Avance call, which then returns it as the cancel
    ''' request.
    ''' </summary>
    Private Sub CancelarToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripButton3.Click
        'ESTE CODIGO SOLO SE EJECUTA SI EL USUARIO PRESIONA EL BOTON CANCELAR DE LA BARRA DE NAVEGACION
        cancelar_impresion = True
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        ' Closing the form ends the screen.
        Me.Close()
    End Sub

End Class
