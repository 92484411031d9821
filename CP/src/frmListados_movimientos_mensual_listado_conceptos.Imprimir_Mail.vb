' Builds and shows monthly listings of one concept code for a period, and mails exported copies of
' the same listings. Each print routine points a report at the configured SQL Server database and
' sets the company and period parameters. The category and situation routines also narrow the
' report's record selection to the checked list items before handing the report to the shared
' viewer form. The mail button reads the recipients from a dialog and picks Excel or PDF. It
' validates the current tab's checklist, asks where to save, exports by the selected tab's
' caption, then sends the saved file through SEND_MAIL using the stored SMTP parameters.
Imports GalteMex

Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the category-grouped listing, filtered to the checked categories unless every
    ''' category is checked.
    ''' </summary>
    Private Sub Imprimir_categoria()
        ' With nothing checked the report would have no meaningful selection, so the routine stops
        ' before changing the cursor or building anything.
        If Me.lvCategorias.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim p_formula_seleccion As String = ""
        Dim encabezado As String = ""

        'para saber si filtré por algun valor especifico, me fijo que el total de items checkeados no sea = al total de items sin checkear (o sea: todos)
        If Me.lvCategorias.CheckedItems.Count <> Me.lvCategorias.Items.Count Then
            'si llego hasta aca es que la cantidad es distinta

            p_formula_seleccion = " AND ("
            ' The fragment starts with " AND (" so it can be appended to the report's existing
            ' selection formula, which must already hold a condition for the combined formula to
            ' stay valid.
            encabezado = "CATEGORIAS : "

            ' The second column of each checked row holds the numeric category code, which is
            ' inserted unquoted into the formula, so it must be a plain number.
            For Each i As ListViewItem In Me.lvCategorias.CheckedItems
                p_formula_seleccion += "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA} = " & i.SubItems(1).Text & " OR "
                encabezado += i.SubItems(1).Text & ", "
            Next

            ' Left drops the trailing " OR " (four characters) before closing the parenthesis.
            ' With codes 3 and 7 checked, the text " AND ({...CODIGO_CATEGORIA} = 3 OR
            ' {...CODIGO_CATEGORIA} = 7 OR " becomes " AND ({...CODIGO_CATEGORIA} = 3 OR
            ' {...CODIGO_CATEGORIA} = 7)".
            p_formula_seleccion = Microsoft.VisualBasic.Left(p_formula_seleccion, p_formula_seleccion.Length - 4) & ")"
            ' Removes the final ", " so "CATEGORIAS : 3, 7, " becomes "CATEGORIAS : 3, 7".
            encabezado = Microsoft.VisualBasic.Left(encabezado, encabezado.Length - 2)

        End If

        Dim rpt As New crListado_mensual_conceptos_categoria
        ' The connection and logon are set from the shared configuration before Refresh and
        ' VerifyDatabase, so both run against the configured server and database rather than
        ' whatever the report was designed with.
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()
        rpt.VerifyDatabase()

        ' The company name, address and tax id are looked up in oTABLA_CUIT using the same
        ' REGISTRO_CUIT passed to the report, so the header matches the records selected.
        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        ' Year and month are both derived from the single period text box by GetAnioPeriodo and
        ' GetMesPeriodo.
        rpt.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        rpt.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        rpt.SetParameterValue("CODIGO", Me.txtCodigo.Text)


        rpt.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' Appending keeps the report's own base selection and adds the category restriction. When
        ' every item is checked the fragment is empty and the base selection stands unchanged.
        rpt.RecordSelectionFormula = rpt.RecordSelectionFormula & p_formula_seleccion

        ' The viewer is the default form instance, so each print replaces the report it shows. Its
        ' title joins this form's title with the caption of the active tab.
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the listing grouped by employment situation. It follows the same steps as the
    ''' category print, but filters on CODIGO_SITUACION using the codes in lvSituacion.
    ''' </summary>
    Private Sub Imprimir_situacion_revista()
        If Me.lvSituacion.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim p_formula_seleccion As String = ""
        Dim encabezado As String = ""

        'para saber si filtré por algun valor especifico, me fijo que el total de items checkeados no sea = al total de items sin checkear (o sea: todos)
        If Me.lvSituacion.CheckedItems.Count <> Me.lvSituacion.Items.Count Then
            'si llego hasta aca es que la cantidad es distinta

            p_formula_seleccion = " AND ("
            encabezado = "SITUACION DE REVISTA : "

            For Each i As ListViewItem In Me.lvSituacion.CheckedItems
                ' As with categories, the code in the second column is inserted without quotes,
                ' and the trailing " OR " is removed after the loop.
                p_formula_seleccion += "{SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION} = " & i.SubItems(1).Text & " OR "
                encabezado += i.SubItems(1).Text & ", "
            Next

            p_formula_seleccion = Microsoft.VisualBasic.Left(p_formula_seleccion, p_formula_seleccion.Length - 4) & ")"
            encabezado = Microsoft.VisualBasic.Left(encabezado, encabezado.Length - 2)

        End If

        Dim rpt As New crListado_mensual_conceptos_situacion_revista
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()
        rpt.VerifyDatabase()

        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rpt.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        rpt.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        rpt.SetParameterValue("CODIGO", Me.txtCodigo.Text)


        rpt.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        rpt.RecordSelectionFormula = rpt.RecordSelectionFormula & p_formula_seleccion

        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the ungrouped listing. It has no checklist, so there is no selection guard and no
    ''' extra filter.
    ''' </summary>
    Private Sub Imprimir_no_agrupado()
        Me.Cursor = Cursors.WaitCursor

        Dim rpt As New crListado_mensual_conceptos_no_agrupado
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()
        rpt.VerifyDatabase()

        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        rpt.SetParameterValue("ANIO", GetAnioPeriodo(Me.txtPeriodo.Text))
        rpt.SetParameterValue("MES", GetMesPeriodo(Me.txtPeriodo.Text))
        rpt.SetParameterValue("CODIGO", Me.txtCodigo.Text)


        rpt.SetParameterValue("IMPRIMIR_TOTAL_GENERAL", True)

        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        ' The selection formula is left exactly as the report defines it.
        rpt.RecordSelectionFormula = rpt.RecordSelectionFormula

        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text & " - " & tc.TabPages(tc.SelectedIndex).Text
        frmReportesViewer.Show()

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Tab indices map to lists: 1 planillas, 2 areas, 3 categorias, 4 situacion, 5 liquidacion.
    ''' Any other index leaves the checks untouched.
    ''' </summary>
    Private Sub DeseleccionarTodoToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeseleccionarTodoToolStripButton.Click
        ' This handler selects the list by tab index, while the mail routines select by tab
        ' caption, so reordering tabs affects the two differently.
        Select Case tc.SelectedIndex
            Case 1
                For Each i As ListViewItem In Me.lvPlanillas.Items
                    i.Checked = False
                Next
            Case 2
                For Each i As ListViewItem In Me.lvAreas.Items
                    i.Checked = False
                Next
            Case 3
                For Each i As ListViewItem In Me.lvCategorias.Items
                    i.Checked = False
                Next
            Case 4
                For Each i As ListViewItem In Me.lvSituacion.Items
                    i.Checked = False
                Next
            Case 5
                For Each i As ListViewItem In Me.lvLiquidacion.Items
                    i.Checked = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Sends the listing of the active tab by mail. SMTP must be configured, and the user chooses
    ''' recipients, subject, body and format in the send dialog.
    ''' </summary>
    Private Sub MailToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailToolStripButton1.Click
        ' A port equal to Integer.MinValue is treated as "SMTP never configured", and the routine
        ' stops before opening the dialog.
        If oPARAMETROS.SELECT_SMTP_PUERTO = Integer.MinValue Then
            MessageBox.Show("No se puede enviar por mail porque aún no se realizaó la configuración SMTP. Para completarla diríjase a Archivos y luego Parámetros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The dialog is the My.Forms default instance. Its fields are read after ShowDialog
        ' returns, and the form is disposed only afterwards.
        Dim frm As frmReportesSendMail = My.Forms.frmReportesSendMail
        frm.ShowDialog()
        ' A cancelled dialog skips sending. When neither format radio button is checked, nothing
        ' is exported, but the completion message still appears.
        If frm.cancelado = False Then
            If frm.RadioButtonXLSX.Checked Then
                MailExcel(frm.txtDestinos.Text, frm.txtSubject.Text, frm.txtBody.Text)
            ElseIf frm.RadioButtonPDF.Checked Then
                MailPDF(frm.txtDestinos.Text, frm.txtSubject.Text, frm.txtBody.Text)
            End If
            MessageBox.Show("Proceso concluido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' After Dispose, the next access to My.Forms.frmReportesSendMail creates a fresh dialog,
        ' so previous entries do not carry over.
        frm.Dispose()
        frm = Nothing
    End Sub
    ''' <summary>
    ''' Exports the active tab's listing to an Excel file the user names, then mails that file as
    ''' the only attachment.
    ''' </summary>
    Private Sub MailExcel(ByVal destino As String, ByVal asunto As String, ByVal cuerpo As String)
        ' Validation goes by tab caption. "No agrupado" has no case here, so it needs no checked
        ' items. Each grouped tab needs at least one checked item in its own list.
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por planilla"
                If lvPlanillas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por área"
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por categoria"
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por situación de revista"
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por liquidación"
                If lvLiquidacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
        End Select

        Dim FILE_NAME As String = ""
        ' The suggested name combines the concept code, the upper-cased tab caption and the
        ' period. The year is padded to four digits with the "0000" format.
        FILE_NAME = "LISTADO POR CONCEPTO " & Me.txtCodigo.Text & " " & UCase(tc.TabPages(tc.SelectedIndex).Text) & " PERIODO " & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(Me.txtPeriodo.Text))

        ' The filter and default extension make the dialog propose and append .XLSX.
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        Me.SaveDlg.DefaultExt = "XLSX"
        Me.SaveDlg.FileName = FILE_NAME
        Me.SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        Dim Resultado As DialogResult

        Resultado = Me.SaveDlg.ShowDialog()


        ' Cancelling leaves before the wait cursor is set, so no cursor reset is needed on this
        ' path.
        If Resultado = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The path the user chose replaces the suggested name. This same path is handed to both
        ' the exporter and the mail attachment.
        FILE_NAME = Me.SaveDlg.FileName

        Me.Cursor = Cursors.WaitCursor
        ' Export and send share one Try, so a failure in either is shown in a message box, and the
        ' cursor is reset after the block in every case.
        Try
            ' Tab captions must match these literals exactly, accents included, for the export to
            ' run. A caption with no match exports nothing before the send.
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "Agrupado por planilla"
                    Exportar_excel_planilla(FILE_NAME)
                Case "No agrupado"
                    Exportar_excel_no_agrupado(FILE_NAME)
                Case "Agrupado por área"
                    Exportar_excel_area(FILE_NAME)
                Case "Agrupado por categoria"
                    Exportar_excel_categoria(FILE_NAME)
                Case "Agrupado por situación de revista"
                    Exportar_excel_situacion_revista(FILE_NAME)
                Case "Agrupado por liquidación"
                    Exportar_excel_periodo(FILE_NAME)

            End Select
            ' The SMTP user, password, host, port, SSL flag and sender address all come from the
            ' stored parameters, and the company name from oTABLA_CUIT is used as the sender name.
            ' The file is passed as a one-element array.
            SEND_MAIL(oPARAMETROS.SELECT_SMTP_USUARIO, oPARAMETROS.SELECT_SMTP_PASSWORD, oPARAMETROS.SELECT_SMTP_HOST, oPARAMETROS.SELECT_SMTP_PUERTO, oPARAMETROS.SELECT_SMTP_ENABLE_SSL, destino, oPARAMETROS.SELECT_SMTP_EMAIL, oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT), asunto, cuerpo, {FILE_NAME})
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Follows the same validate, name, save and send sequence as MailExcel, but writes the file
    ''' with the PDF routines instead of the Excel exporters.
    ''' </summary>
    Private Sub MailPDF(ByVal destino As String, ByVal asunto As String, ByVal cuerpo As String)
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Agrupado por planilla"
                If lvPlanillas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por área"
                If lvAreas.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por categoria"
                If lvCategorias.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por situación de revista"
                If lvSituacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Case "Agrupado por liquidación"
                If lvLiquidacion.CheckedItems.Count = 0 Then
                    MessageBox.Show("Seleccione el contenido.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
        End Select

        Dim FILE_NAME As String = ""
        FILE_NAME = "LISTADO POR CONCEPTO " & Me.txtCodigo.Text & " " & UCase(tc.TabPages(tc.SelectedIndex).Text) & " PERIODO " & Format(GetAnioPeriodo(Me.txtPeriodo.Text), "0000") & "-" & Format(GetMesPeriodo(Me.txtPeriodo.Text))

        ' The default extension "PDF" is appended when the user types a name without an extension.
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.PDF)|PDF"
        Me.SaveDlg.DefaultExt = "PDF"
        Me.SaveDlg.FileName = FILE_NAME
        Me.SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        Dim Resultado As DialogResult

        Resultado = Me.SaveDlg.ShowDialog()


        If Resultado = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        FILE_NAME = Me.SaveDlg.FileName

        Me.Cursor = Cursors.WaitCursor
        Try
            ' The caption dispatch mirrors the Excel one, and each grouped tab has its own
            ' Grabar_PDF routine.
            Select Case tc.TabPages(tc.SelectedIndex).Text
                Case "Agrupado por planilla"
                    Grabar_PDF_planilla(FILE_NAME)
                Case "No agrupado"
                    Grabar_PDF_no_agrupado(FILE_NAME)
                Case "Agrupado por área"
                    Grabar_PDF_area(FILE_NAME)
                Case "Agrupado por categoria"
                    Grabar_PDF_Categoria(FILE_NAME)
                Case "Agrupado por situación de revista"
                    Grabar_PDF_Situacion(FILE_NAME)
                Case "Agrupado por liquidación"
                    Grabar_PDF_Liquidacion(FILE_NAME)
            End Select
            ' The mail is sent only if the PDF routine returns without throwing. Otherwise the
            ' Catch shows the error, and nothing is sent.
            SEND_MAIL(oPARAMETROS.SELECT_SMTP_USUARIO, oPARAMETROS.SELECT_SMTP_PASSWORD, oPARAMETROS.SELECT_SMTP_HOST, oPARAMETROS.SELECT_SMTP_PUERTO, oPARAMETROS.SELECT_SMTP_ENABLE_SSL, destino, oPARAMETROS.SELECT_SMTP_EMAIL, oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT), asunto, cuerpo, {FILE_NAME})
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closes this form. Any report window it opened stays open as a separate form.
    ''' </summary>
    Private Sub SalirToolStripButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click

        Me.Close()
    End Sub


End Class
