' Shows the liquidation groups that belong to the current REGISTRO_CUIT in a grid, and lets the
' user export that grid to an Excel workbook or print it as a Crystal report. The Load handler
' fills dg, and the Excel export reads its headers and cell values straight from dg, so the export
' always reflects what the grid holds. The export and the report both use the oTABLA_CUIT lookups
' for the company header. The report gets its data on its own through the global connection
' settings.
Imports System.Data.SqlClient
Imports GalteMex

Public Class frmSJ_Listados_archivos_grupos_liquidacion

    Private Sub frmListadosArchivosAreas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized

        'ARMA LA GRILLA DE GRUPOS DE LIQUIDACION
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            CN.Open()

            ' The query is filtered to the current company through a parameter, and rows come back
            ' sorted by DESCRIPCION.
            Using DA As New SqlDataAdapter("SELECT * FROM SJ_TABLA_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY DESCRIPCION", CN)
                DA.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim DT As New DataTable
                DA.Fill(DT)

                ' With AutoGenerateColumns off, only the columns defined in the designer appear,
                ' and the export walks exactly those columns.
                dg.AutoGenerateColumns = False
                dg.DataSource = DT

            End Using 'fin del using de SqlDataAdapter

        End Using 'fin del using de SqlConnection

    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        Dim MANEJADOR_RESULTADO As Boolean
        Dim NOMBRE_ARCHIVO_INFORME As String = ""

        NOMBRE_ARCHIVO_INFORME = "GRUPOS DE LIQUIDACION"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = NOMBRE_ARCHIVO_INFORME

        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Any dialog result other than Cancel goes on to build the workbook.
        If (SaveDlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
            NOMBRE_ARCHIVO_INFORME = SaveDlg.FileName

            Dim EXCEL_APP As New Microsoft.Office.Interop.Excel.Application
            Dim ARCHIVO_LIBROS As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Dim HOJA_DE_EXCEL As Microsoft.Office.Interop.Excel.Worksheet = Nothing
            ' This Try has no Catch, so an error before the save still reaches the Finally cleanup
            ' and then leaves the handler.
            Try
            ARCHIVO_LIBROS = EXCEL_APP.Workbooks.Add

            Me.Cursor = Cursors.WaitCursor

            HOJA_DE_EXCEL = ARCHIVO_LIBROS.Worksheets(1)

            HOJA_DE_EXCEL.Name = "Hola1"
            HOJA_DE_EXCEL.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            HOJA_DE_EXCEL.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            ' The leading apostrophe makes Excel store the value as text, so it is not turned into
            ' a number.
            HOJA_DE_EXCEL.Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            HOJA_DE_EXCEL.Cells(5, 1) = "GRUPOS DE LIQUIDACION"
            HOJA_DE_EXCEL.Range(HOJA_DE_EXCEL.Cells(5, 1), HOJA_DE_EXCEL.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            'la fila nro_fila contiene el titulo de cada columna
            Dim nro_fila As Integer = 7

            'titulo de cada columna
            For col_contador As Integer = 0 To (dg.Columns.Count - 1)
                ' Headers go in row 7, one Excel column per grid column, starting at column 1.
                HOJA_DE_EXCEL.Cells(nro_fila, col_contador + 1) = dg.Columns(col_contador).HeaderText
            Next

            With HOJA_DE_EXCEL.Range(HOJA_DE_EXCEL.Cells(nro_fila, 1), HOJA_DE_EXCEL.Cells(nro_fila, dg.Columns.Count))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With

            For fila_contador As Integer = 0 To (dg.Rows.Count - 1)
                For col_contador As Integer = 0 To (dg.Columns.Count - 1)
                    ' Data starts on the row under the headers, so with 3 grid rows the values
                    ' land in rows 8, 9 and 10.
                    HOJA_DE_EXCEL.Cells(nro_fila + 1 + fila_contador, col_contador + 1) = dg.Rows(fila_contador).Cells(col_contador).Value
                Next
            Next

            ' The last data row is nro_fila + Rows.Count, so with 3 rows the bottom border goes on
            ' row 10. With no rows, it falls on the header row itself.
            With HOJA_DE_EXCEL.Range(HOJA_DE_EXCEL.Cells(nro_fila + dg.Rows.Count, 1), HOJA_DE_EXCEL.Cells(nro_fila + dg.Rows.Count, dg.Columns.Count))
                With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                End With
            End With

            ' The range reaches across every column of the sheet, so AutoFit sizes all of them
            ' from the header row to the last data row.
            With HOJA_DE_EXCEL.Range(HOJA_DE_EXCEL.Cells(nro_fila, 1), HOJA_DE_EXCEL.Cells(nro_fila + dg.Rows.Count, HOJA_DE_EXCEL.Columns.Count))
                .Columns.AutoFit()
            End With

            Me.Cursor = Cursors.Default
            Try
                ' Only a successful SaveAs sets MANEJADOR_RESULTADO to True. A failed save shows
                ' the error and leaves it False, which skips the success message and the opening
                ' of the file.
                ARCHIVO_LIBROS.SaveAs(NOMBRE_ARCHIVO_INFORME)
                MANEJADOR_RESULTADO = True
            Catch ex As Exception
                MANEJADOR_RESULTADO = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Finally
            Me.Cursor = Cursors.Default
            ' The workbook has already been saved, so it is closed without saving again before
            ' Excel quits.
            If ARCHIVO_LIBROS IsNot Nothing Then ARCHIVO_LIBROS.Close(False)
            EXCEL_APP.Quit()
            ' Each COM reference is released, the sheet first and the application last, so the
            ' Excel process can end once the export is done.
            If HOJA_DE_EXCEL IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(HOJA_DE_EXCEL) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(HOJA_DE_EXCEL)
            If ARCHIVO_LIBROS IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(ARCHIVO_LIBROS) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(ARCHIVO_LIBROS)
            If System.Runtime.InteropServices.Marshal.IsComObject(EXCEL_APP) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(EXCEL_APP)
            EXCEL_APP = Nothing
            End Try

            If MANEJADOR_RESULTADO = True Then MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            If MANEJADOR_RESULTADO = True Then
                ' Opens the saved workbook in the program linked to that file type.
                Process.Start(NOMBRE_ARCHIVO_INFORME)
            End If

        End If

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        Dim ARCHIVO_REPORTE = New crSJ_Listados_archivos_grupos_liquidacion

        ' Points the report's first data source at the configured server and database, and logs it
        ' on with the SQL login instead of integrated security.
        ARCHIVO_REPORTE.DataSourceConnections(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        ARCHIVO_REPORTE.DataSourceConnections(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ARCHIVO_REPORTE.Refresh()
        ' Refreshing and verifying the database come before the parameters are set.
        ARCHIVO_REPORTE.VerifyDatabase()

        'PARAMETROS A PASAR AL INFORME DE CRYSTAL
        ARCHIVO_REPORTE.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        ARCHIVO_REPORTE.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        ARCHIVO_REPORTE.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))

        ' REGISTRO_CUIT passes the current company to the report, and the other parameters fill
        ' its header in the same way as the Excel export.
        ARCHIVO_REPORTE.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        ARCHIVO_REPORTE.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        'definicion del objeto a rellenar con el reporte
        frmReportesViewer.crv.ReportSource = ARCHIVO_REPORTE

        'establece el titulo de la ventana del visor de informes
        frmReportesViewer.Text = Me.Text

        'hace visible el formulario del visor de informes
        frmReportesViewer.Show()
    End Sub

End Class
