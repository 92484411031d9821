' Shows the areas of the selected company registration in a grid and offers two outputs from them.
' Loading the form queries SJ_TABLA_AREAS for the current REGISTRO_CUIT into the grid. The Excel
' export then reads the grid's columns and rows back, so the workbook reflects exactly what the
' grid holds. Printing instead runs the crListados_archivos_areas report against the database,
' passing the company header values and REGISTRO_CUIT as parameters. Both outputs pass through the
' same oSeguridad.IMPRIMIR check for the current USUARIO.
Imports System.Windows.Forms
Imports GalteMex.Module1
Imports GalteMex.oTABLA_CUIT
Imports GalteMex.oTABLA_ANIO_SELECCIONADO
Imports TellaNo.oSeguridad
Public Class frmListados_archivos_areas

    Private Sub frmListadosArchivosAreas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Top = 0
        Me.Left = 0

        ' The Using blocks close the connection as soon as Fill returns; the DataTable keeps its
        ' rows in memory, so the grid stays populated afterwards.
        Using sqlConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            sqlConn.Open()

            Using sqlAdapter As New SqlClient.SqlDataAdapter("SELECT * FROM SJ_TABLA_AREAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY CODIGO", sqlConn)
                ' Areas are filtered by the shared REGISTRO_CUIT and sorted by CODIGO, so both the
                ' grid and the export list them in code order.
                sqlAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

                Dim dataTable As New DataTable
                sqlAdapter.Fill(dataTable)

                ' With automatic columns off, the table's columns are not added to the grid, so
                ' only the grid's own columns are shown and exported.
                dg.AutoGenerateColumns = False
                dg.DataSource = dataTable
            End Using

        End Using

    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        ' Exporting uses the same permission keys as printing, so a user who may print may also
        ' export.
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "AREAS") = True Then


            Dim bSePudoGrabar As Boolean
            Dim nombre_archivo As String = ""

            nombre_archivo = "AREAS"

            SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
            SaveDlg.DefaultExt = "XLSX"
            SaveDlg.FileName = nombre_archivo
            SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            ' Any dialog result other than Cancel goes ahead and uses the chosen path.
            If SaveDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                nombre_archivo = SaveDlg.FileName

                ' Start Excel and get Application object.
                Dim oXL As Microsoft.Office.Interop.Excel.Application
                Dim oWB As Microsoft.Office.Interop.Excel.Workbook
                Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

                ' Get a new workbook.
                Try
                oXL = New Microsoft.Office.Interop.Excel.Application
                oWB = oXL.Workbooks.Add

                Me.Cursor = Cursors.WaitCursor
                ' Add table headers going cell by cell.
                oSheet = oWB.Worksheets(1)
                oSheet.Name = "Hola1"

                ' The first three rows hold the company name, address and CUIT for REGISTRO_CUIT,
                ' and row 5 holds the underlined title.
                oSheet.Cells(1, 1) = SELECT_NOMBRE(REGISTRO_CUIT)
                oSheet.Cells(2, 1) = SELECT_DIRECCION(REGISTRO_CUIT)
                oSheet.Cells(3, 1) = SELECT_CUIT(REGISTRO_CUIT)

                oSheet.Cells(5, 1) = "AREAS"
                oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Headers go on row 7 and data starts on row 8; with 3 grid rows, data fills rows
                ' 8 to 10.
                Dim row As Int32 = 7
                'HEADERS 
                For i As Integer = 0 To dg.Columns.Count - 1
                    oSheet.Cells(row, i + 1) = dg.Columns(i).HeaderText
                Next

                Dim xlRange As Microsoft.Office.Interop.Excel.Range = oSheet.Range(oSheet.Cells(row, 1), oSheet.Cells(row, dg.Columns.Count))

                'aca solucionamos la centralizacion
                xlRange.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                With xlRange.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With xlRange.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With


                For i As Integer = 0 To dg.Rows.Count - 1
                    For j As Integer = 0 To dg.Columns.Count - 1
                        ' Grid cells are indexed from zero and sheet cells from one, hence the +1
                        ' on both row and column.
                        oSheet.Cells(row + 1 + i, j + 1) = dg.Rows(i).Cells(j).Value
                    Next
                Next

                ' row + Rows.Count is the last data row, for example 7 + 3 = 10, so this line goes
                ' under the final record. With an empty grid it lands on the header row itself.
                With oSheet.Range(oSheet.Cells(row + dg.Rows.Count, 1), oSheet.Cells(row + dg.Rows.Count, dg.Columns.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                oSheet.Range(oSheet.Cells(row, 1), oSheet.Cells(row + dg.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

                Me.Cursor = Cursors.Default

                Try
                    ' A failed save is reported but not rethrown, so the workbook is still closed
                    ' and Excel is still shut down below.
                    oWB.SaveAs(nombre_archivo)
                    bSePudoGrabar = True
                Catch ex As Exception
                    bSePudoGrabar = False
                    MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                ' Closing with False discards the workbook without a save prompt, whether or not
                ' SaveAs succeeded.
                oWB.Close(False)
                Finally
                    Me.Cursor = Cursors.Default
                    ' Each COM reference is released in turn, sheet first, so no reference keeps
                    ' the Excel process alive once the method ends.
                    If oSheet IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(oSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oSheet)
                    If oWB IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(oWB) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oWB)
                    If oXL IsNot Nothing Then
                        ' Alerts are turned off before Quit so Excel cannot stop on a prompt while
                        ' it is being shut down.
                        oXL.DisplayAlerts = False
                        oXL.Quit()
                        If System.Runtime.InteropServices.Marshal.IsComObject(oXL) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(oXL)
                        oXL = Nothing
                    End If
                    oSheet = Nothing
                    oWB = Nothing
                    ' The collection and wait for finalizers let any remaining runtime callable
                    ' wrappers be freed, so Excel can exit.
                    GC.Collect()
                    GC.WaitForPendingFinalizers()
                End Try

                MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' The file is opened with its associated program only when SaveAs succeeded.
                If bSePudoGrabar = True Then

                    System.Diagnostics.Process.Start(nombre_archivo)

                End If
            End If
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "AREAS") = True Then


            Dim rptComprobantes As New crListados_archivos_areas

            'Conexión con la base de datos CRYSTAL
            rptComprobantes.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
            'COMENTAR PARA PODER INCRUSTAR
            rptComprobantes.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)

            rptComprobantes.Refresh()
            rptComprobantes.VerifyDatabase()

            ' The company header values come from the same lookups the Excel export uses, so both
            ' outputs show the same company header.
            rptComprobantes.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            rptComprobantes.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
            rptComprobantes.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
            rptComprobantes.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
            rptComprobantes.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

            ' The viewer is the form's default instance; disposing it after the modal dialog
            ' closes means the next print opens a fresh viewer.
            With frmReportesViewer
                .crv.ReportSource = rptComprobantes
                .Text = Me.Text
                .ShowDialog()
                .Dispose()
            End With
            ' The report is closed and disposed only after the viewer has been closed.
            rptComprobantes.Close()
            rptComprobantes.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to cmdSalir and closes the form exactly as the
    ''' toolbar exit button does.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

End Class
