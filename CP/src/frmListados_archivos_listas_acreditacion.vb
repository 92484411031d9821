' Shows the accreditation lists stored for the company in the global REGISTRO_CUIT, and lets the
' user export them to an Excel workbook or print them as a report. On load, the matching rows are
' read into a DataTable and bound to dg. The Excel export then reads back from dg rather than from
' the database, so the sheet follows the grid's columns and row order. Both export and print first
' pass the same oSeguridad.IMPRIMIR check and exit silently if it fails.
Imports GalteMex
Imports GalteMex.Module1
Imports TellaNo
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Public Class frmListados_archivos_listas_acreditacion

    Private Sub frmListadosArchivosListas_cr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Top = 0
        Me.Left = 0
        '---------------LLENADO TABLA DE ITEMS---------------------------------
        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' Rows are filtered to the current company record and ordered by CODIGO. The filter
            ' value goes in as a parameter, not as concatenated SQL text.
            Using da As New SqlDataAdapter("SELECT * FROM SJ_TABLA_LISTAS_ACREDITACION WHERE REGISTRO_CUIT = @REGISTRO_CUIT ORDER BY CODIGO", cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim dt As New DataTable
                da.Fill(dt)
                dg.AutoGenerateColumns = False
                dg.DataSource = dt
            End Using
        End Using
        '-----------------------------------------------------------------------------------------------------
    End Sub

    Private Sub frmListados_archivos_listas_acreditacion_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the exit button's handler, so both ways of closing share one
            ' path.
            Call SalirToolStripButton_Click(sender, e)
        End If
    End Sub

    Private Sub ExportarExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarExcelToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LISTAS DE ACREDITACION") = False Then
            Exit Sub
        End If

        'Yo creo un libro y una hoja
        Dim sHoja As String
        Dim sLibro As String = ""

        Dim bComPletado As Boolean

        sHoja = ""
        sHoja = "LISTAS DE ACREDITACION"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sHoja
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Cancelling the dialog returns before Excel is started, so no Excel process is left
        ' behind.
        If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            sLibro = SaveDlg.FileName
        End If

        Dim oExcel As Excel.Application
        oExcel = New Excel.Application

        Dim oLibros As Excel.Workbooks
        oLibros = oExcel.Workbooks

        Dim oLibro As Excel.Workbook
        oLibro = oLibros.Add()

        Dim oHoja As Excel.Worksheet

        'simplemente formato a la hoja: 
        Me.Cursor = Cursors.WaitCursor

        oHoja = oLibro.Worksheets(1)
        oHoja.Name = "Hola1"

        oHoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        oHoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
        ' The leading apostrophe makes Excel store the CUIT as text, so it is not turned into a
        ' number.
        oHoja.Cells(3, 1) = "'" + oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

        'Coloco un título en negrita ahora
        oHoja.Cells(5, 1) = "LISTAS DE ACREDITACION"
        oHoja.Range(oHoja.Cells(5, 1), oHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        Dim i As Integer
        Dim j As Integer

        Dim EXCEL_FILA_INICIO As Integer

        ' Rows 1 to 3 hold the company header and row 5 the title. Column headers go on row 7, and
        ' data starts on row 8.
        EXCEL_FILA_INICIO = 7

        For j = 0 To dg.Columns.Count - 1
            ' Excel cells are 1-based, so grid column j goes to sheet column j + 1.
            oHoja.Cells(EXCEL_FILA_INICIO, j + 1) = dg.Columns(j).HeaderText()
        Next

        Dim oRSec As Excel.Range
        oRSec = oHoja.Range(oHoja.Cells(EXCEL_FILA_INICIO, 1), oHoja.Cells(EXCEL_FILA_INICIO, dg.Columns.Count))
        oRSec.VerticalAlignment = Excel.XlVAlign.xlVAlignTop

        With oRSec.Borders(Excel.XlBordersIndex.xlEdgeTop)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        With oRSec.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With

        For i = 0 To dg.Rows.Count - 1
            For j = 0 To dg.Columns.Count - 1
                ' Grid row i goes to sheet row 8 + i. With 3 rows, the data fills rows 8 to 10.
                oHoja.Cells(EXCEL_FILA_INICIO + 1 + i, j + 1) = dg.Rows.Item(i).Cells(j).Value
            Next
        Next

        ' EXCEL_FILA_INICIO + Rows.Count is the last data row (7 + 3 = 10 in the example above),
        ' and that row gets a bottom border to close the table.
        With oHoja.Range(oHoja.Cells(EXCEL_FILA_INICIO + dg.Rows.Count, 1), oHoja.Cells(EXCEL_FILA_INICIO + dg.Rows.Count, dg.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With
        oHoja.Range(oHoja.Cells(EXCEL_FILA_INICIO, 1), oHoja.Cells(EXCEL_FILA_INICIO + dg.Rows.Count, oHoja.Columns.Count)).Columns.AutoFit()

        'Dejo el cursor por defecto
        Me.Cursor = Cursors.Default

        ' If saving fails, the error is shown, but the workbook is still closed and Excel is still
        ' quit below.
        Try
            oLibro.SaveAs(sLibro)
            bComPletado = True
        Catch ex As Exception
            bComPletado = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Closing with False discards changes, so Excel does not ask to save the unsaved workbook.
        Call oLibro.Close(False)
        Call oExcel.Quit()
        oExcel = Nothing

        ' This message appears whether or not the save worked. Only a successful save opens the
        ' file with its associated program.
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If bComPletado = True Then
            Process.Start(sLibro)
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    Private Sub ImprimirToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripButton.Click
        If oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "LISTAS DE ACREDITACION") = False Then
            Exit Sub
        End If
        '------------Imprimir LISTADO -------------------------------------------------------------------------------------------------------------------------------------
        Dim rpt As New crListados_archivos_listas_acreditacion
        ' The report's connection and logon are set at run time from the application's global
        ' server settings, before the report is refreshed.
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()
        rpt.VerifyDatabase()
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        ' The report gets the same REGISTRO_CUIT that the grid query filters on, together with the
        ' company header values.
        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ' The shared viewer form gets this report and this form's caption before it is shown.
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.Show()
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    Private Sub MostrarToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
