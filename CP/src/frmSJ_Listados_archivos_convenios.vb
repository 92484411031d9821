' Loads every convention row from SJ_TABLA_CONVENIOS, ordered by CODIGO, into the grid when the
' form opens. The grid's contents can then be exported to a new Excel workbook through Office
' Interop, or printed through a report object shown in frmReportesViewer. Both outputs first call
' the same permission check and stop if it returns False. The export reads headers and values from
' the grid rather than from the database, so it depends on the load having bound the grid.
Imports GalteMex
Imports GalteMex.Module1
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmSJ_Listados_archivos_convenios

    ''' <summary>
    ''' Maximizes the form at the top-left corner, then binds a freshly filled DataTable to the
    ''' grid.
    ''' </summary>
    Private Sub frmListadosArchivosAreas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized
        Me.Top = 0
        Me.Left = 0
        '-------------------------------------------------------------------
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' SELECT * brings every table column, but only grid columns defined at design time are
            ' shown, because automatic column generation is switched off below.
            Using da As New SqlDataAdapter("SELECT * FROM SJ_TABLA_CONVENIOS ORDER BY CODIGO", cn)
                Dim dt As New DataTable
                da.Fill(dt)
                '-------------------------------------------
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
            End Using
        End Using
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        ' A False result ends the handler before the save dialog opens, so no workbook or Excel
        ' instance is created.
        If TellaNo.oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CONVENIOS") = False Then
            Exit Sub
        End If
        '---------------------------------------------------------------
        '   Exportar Datos a Excel
        '---------------------------------------------------------------
        Dim ok As Boolean
        Dim nombre_archivo As String
        nombre_archivo = ""
        nombre_archivo = "CONVENIOS"
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombre_archivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Any result other than Cancel goes ahead with the export.
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            '---------------------------------
            nombre_archivo = SaveDlg.FileName
            ' Each export starts its own Excel instance, which is shut down at the end of this
            ' block.
            Dim oExcel As Excel.Application = New Excel.Application
            Dim oBook As Excel.Workbook
            oBook = oExcel.Workbooks.Add
            Me.Cursor = Cursors.WaitCursor
            With CType(oBook.Worksheets(1), Excel.Worksheet)
                ' Selecciono la primer hoja 
                ' llenar datos
                '-------------------------------------------------------------------------------
                .Name = "Hola1"
                ' Rows 1 to 3 hold the company name, address and CUIT, all looked up for
                ' REGISTRO_CUIT.
                .Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                .Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                ' The leading apostrophe makes Excel store the CUIT as text, so its digits and
                ' separators are kept as written.
                .Cells(3, 1) = "'" & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
                '-----------------------------------
                .Cells(5, 1) = "CONVENIOS"
                .Range(.Cells(5, 1), .Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                '-----------------------------------
                Dim nRow As Integer = 7
                ' Grilla columnas
                For nCol As Integer = 0 To dg.Columns.Count - 1
                    ' Header text comes from the grid, so the Excel columns follow the grid's
                    ' column index order.
                    .Cells(nRow, nCol + 1) = dg.Columns(nCol).HeaderText
                Next
                '-------------------------------------------------------
                With .Range(.Cells(nRow, 1), .Cells(nRow, dg.Columns.Count))
                    .VerticalAlignment = Excel.XlVAlign.xlVAlignTop
                    With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                    End With
                End With
                '-------------------------------------------------------------------
                ' Grilla valores
                For nData As Integer = 0 To dg.Rows.Count - 1
                    For nCol As Integer = 0 To dg.Columns.Count - 1
                        ' Each value is written one cell at a time. Grid row nData goes to sheet
                        ' row 8 + nData, and grid column nCol goes to sheet column nCol + 1.
                        .Cells(nRow + 1 + nData, nCol + 1) = dg.Rows(nData).Cells(nCol).Value
                    Next
                Next
                ' The bottom border goes on row nRow + Rows.Count, which is the last data row (row
                ' 10 for three rows). With an empty grid, this lands on the header row 7.
                With .Range(.Cells(nRow + dg.Rows.Count, 1), .Cells(nRow + dg.Rows.Count, dg.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With
                '--------------------------------------------
                .Range(.Cells(nRow, 1), .Cells(nRow + dg.Rows.Count, .Columns.Count)).Columns.AutoFit()


            End With
            Me.Cursor = Cursors.Default

            '--------------------------
            'Save the Workbook and quit Excel
            Try
                ' The path comes from the dialog. If saving fails, the error message is shown and
                ' ok is left False.
                oBook.SaveAs(nombre_archivo)
                ok = True
            Catch ex As Exception
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ok = False
            End Try
            ' The workbook is closed and Excel quits whether or not the save worked.
            oBook.Close()
            oExcel.Quit()
            oExcel = Nothing
            '---------------------------------
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The saved file is opened with its associated program only when the save succeeded.
            If ok = True Then
                System.Diagnostics.Process.Start(nombre_archivo)
            End If
        End If

    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the same listing through a report object instead of the grid, using the same
    ''' permission check as the export.
    ''' </summary>
    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        If TellaNo.oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "CONVENIOS") = False Then
            Exit Sub
        End If
        '------------------------------------------------------------------------------
        Dim RPT As New crSJ_Listados_archivos_convenio
        ' The report's first connection is pointed at the configured server and database and given
        ' the configured login before the report runs.
        With RPT.DataSourceConnections.Item(0)
            .SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
            .SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        End With
        RPT.VerifyDatabase()
        '--------------------------
        RPT.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        RPT.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        RPT.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        RPT.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        frmReportesViewer.crv.ReportSource = RPT
        frmReportesViewer.Text = Me.Text
        ' ShowDialog blocks until the viewer closes. Only then are the viewer and the report
        ' disposed.
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
        RPT.Close()
        RPT.Dispose()
    End Sub

End Class
