' Lists the sales concepts of the current company register, REGISTRO_CUIT, in three ways: an Excel
' workbook, a screen form, or a Crystal report. The constructor fills dtEncabezadoXLSX, and its
' rows decide which columns the Excel export writes and in what order. Excel_sin_agrupar asks for
' a file name and starts Excel. It writes a company header, the column captions and the queried
' rows, then saves the file and opens it only if the save succeeded. The print path passes the
' same register and company data as report parameters.
Imports GalteMex
Imports Melrilia_Logger
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmListados_archivos_conceptos_venta

    Dim dtItems As New DataTable
    Dim bsItems As New BindingSource
    ''' <summary>
    ''' Column layout for the Excel export, one row per sheet column in row order. Each CAMPO value
    ''' must name a column of the concept query, or reading the data cell throws.
    ''' </summary>
    Dim dtEncabezadoXLSX As New DataTable
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dtEncabezadoXLSX = New DataTable
        dtEncabezadoXLSX.Columns.Add("CAMPO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("LEYENDA", GetType(String))
        dtEncabezadoXLSX.Columns.Add("ALINEADO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("TOTALIZA", GetType(Boolean))
        dtEncabezadoXLSX.Columns.Add("FORMATO", GetType(String))


        Dim dtRowExcel As DataRow

        ' Lowercase keys work because DataRow looks up column names without regard to case.
        dtRowExcel = dtEncabezadoXLSX.NewRow
        dtRowExcel("campo") = "CODIGO"
        dtRowExcel("leyenda") = "CODIGO"
        dtRowExcel("alineado") = "IZQUIERDA"
        dtRowExcel("totaliza") = False

        dtEncabezadoXLSX.Rows.Add(dtRowExcel)

        dtRowExcel = dtEncabezadoXLSX.NewRow
        dtRowExcel("campo") = "DESCRIPCION"
        dtRowExcel("leyenda") = "DESCRIPCION"
        dtRowExcel("alineado") = "IZQUIERDA"
        dtRowExcel("totaliza") = False

        dtEncabezadoXLSX.Rows.Add(dtRowExcel)

        dtRowExcel = dtEncabezadoXLSX.NewRow
        dtRowExcel("campo") = "DESCRIPCION_TIPO_PORCENTAJE_IVA"
        dtRowExcel("leyenda") = "% IVA"
        dtRowExcel("alineado") = "IZQUIERDA"
        dtRowExcel("totaliza") = False

        dtEncabezadoXLSX.Rows.Add(dtRowExcel)

    End Sub

    Private Sub frmArchivosItemsVentaI1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The size is cleared before the form is maximized, so it always opens filling the screen.
        Me.Width = 0

        Me.Height = 0

        Me.WindowState = FormWindowState.Maximized


    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) _
        Handles cmdSalir.Click
        Me.Close()

    End Sub

    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click

        Excel_sin_agrupar()

    End Sub
    Private Sub Excel_sin_agrupar()
        Dim VisibilidadCtaCte As Boolean = True

        Dim Filename As String = ""
        Dim leyendaTitulo As String = ""

        leyendaTitulo = "LISTADO DE ITEMS DE VENTA"

        Try

            SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
            SaveDlg.DefaultExt = "XLSX"
            SaveDlg.FileName = leyendaTitulo
            SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            ' Cancelling returns before Excel is started, so nothing needs cleaning up.
            If SaveDlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        Catch ex As Exception

            MostrarExepcion(ex.Message, "Exportar a Microsoft Excel en Listadod e items de venta.", ex, "")
            Exit Sub

        End Try


        Filename = SaveDlg.FileName

        ProcesandoToolStripStatusLabel.Text = "Procesando..."

        Cursor = Cursors.WaitCursor


        ' The Finally block below closes the workbook and quits Excel, so the Excel process does
        ' not stay open. An error while writing still propagates after that cleanup.
        Dim oExcel As New Excel.Application
        Dim oBooK As Excel.Workbook = Nothing
        Dim oSheet As Excel.Worksheet
        Try
        oBooK = oExcel.Workbooks.Add


        ' With alerts off, SaveAs overwrites an existing file of the chosen name without
        ' prompting.
        oExcel.DisplayAlerts = False

        oSheet = oBooK.Sheets(1)


        oSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        oSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))

        ' The leading apostrophe makes Excel store the line as text.
        oSheet.Cells(3, 1) = "'CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)


        oSheet.Cells(5, 1) = "LISTADO DE ITEMS DE VENTA"
        oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

        ' Sheet layout: company data in rows 1 to 3, title in row 5, captions in row 7, data from
        ' row 8. For example, 10 concepts fill rows 8 to 17.
        Dim fila_comienzo As Integer = 7

        For j As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1
            oSheet.Cells(fila_comienzo, j + 1) = dtEncabezadoXLSX.Rows(j)("leyenda")
        Next


        With oSheet.Range(oSheet.Cells(fila_comienzo, 1), oSheet.Cells(fila_comienzo, dtEncabezadoXLSX.Rows.Count))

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


        Dim dataTable As New DataTable

        Using connection As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)



            Dim strsql As String


            ' The WHERE clause is appended to the base query, so that query must accept one. Rows
            ' are limited to the current register and sorted by description.
            strsql = oLI_TABLA_CONCEPTOS.SQL &
     " WHERE LI_TABLA_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" &
     " ORDER BY LI_TABLA_CONCEPTOS.DESCRIPCION"

            Using dataAdapter As SqlDataAdapter = New SqlDataAdapter(strsql, connection)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                dataAdapter.Fill(dataTable)

            End Using     ' using System.Data.SqlClient.SqlDataAdapter (dataAdapter)

        End Using ' using System.Data.SqlClient.SqlConnection (connection)

        ' Row i goes to sheet row fila_comienzo + 1 + i. Each value is read by the CAMPO name, so
        ' caption and value stay in the same column.
        For i As Integer = 0 To dataTable.Rows.Count - 1

            For j As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1

                oSheet.Cells(fila_comienzo + 1 + i, j + 1) = dataTable.Rows(i)(dtEncabezadoXLSX.Rows(j)("campo").ToString)

            Next


        Next

        For j As Integer = 0 To dtEncabezadoXLSX.Rows.Count - 1

            ' Rows with no FORMATO set hold DBNull, whose ToString is empty, so those columns keep
            ' Excel's default format.
            If dtEncabezadoXLSX.Rows(j)("formato").ToString <> "" Then
                oSheet.Range(oSheet.Cells(fila_comienzo + 1, j + 1), oSheet.Cells(fila_comienzo + dataTable.Rows.Count, j + 1)).NumberFormat = dtEncabezadoXLSX.Rows(j)("formato").ToString
            End If
        Next
        ' The bottom edge is drawn under the last data row. With no rows this range is the caption
        ' row, which already has that border.
        With oSheet.Range(oSheet.Cells(fila_comienzo + dataTable.Rows.Count, 1), oSheet.Cells(fila_comienzo + dataTable.Rows.Count, dtEncabezadoXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
        End With


        ' AutoFit covers the caption row through one row past the data, across every column of the
        ' sheet, so widths fit both captions and values.
        oSheet.Range(oSheet.Cells(fila_comienzo, 1), oSheet.Cells(fila_comienzo + dataTable.Rows.Count + 1, oSheet.Columns.Count)).Columns.AutoFit()

        Cursor = Cursors.Default

        Try

            ' A failed save clears the flag, so a missing or stale file is not opened below.
            oBooK.SaveAs(Filename)

            VisibilidadCtaCte = True

        Catch ex As Exception

            VisibilidadCtaCte = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Finally

            Cursor = Cursors.Default
            If oBooK IsNot Nothing Then oBooK.Close()
            oExcel.Quit()

        End Try
        oExcel = Nothing

        If VisibilidadCtaCte Then
            ' Opens the saved workbook with the program associated with .xlsx files.
            System.Diagnostics.Process.Start(Filename)
        End If

        ProcesandoToolStripStatusLabel.Text = ""


    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub PantallaToolStripButton_Click(sender As Object, e As EventArgs) Handles PantallaToolStripButton.Click

        ' The form's default instance is shown modally and then disposed, so the next click gets a
        ' fresh instance.
        With frmListados_archivos_conceptos_pantalla

            .ShowDialog()
            .Dispose()

        End With

    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click

        Dim Formulario = New crLI_Listados_archivos_conceptos()

        ' The report's stored connection is replaced with the configured server, database and
        ' login before VerifyDatabase checks it. Parameters are set only after that.
        Formulario.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS,
INTEGRATED_SECURITY)
        Formulario.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        Formulario.VerifyDatabase()
        ' REGISTRO_CUIT limits the report to the same register as the Excel export. The other
        ' parameters fill its company header.
        Formulario.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        Formulario.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        Formulario.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        Formulario.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        Formulario.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)


        With frmReportesViewer
            .crv.ReportSource = Formulario
            .Text = Me.Text

            .ShowDialog()
            .Dispose()

        End With
        ' The report is closed only after the modal viewer returns, since the viewer uses it as
        ' its source until then.
        Formulario.Close()
        Formulario.Dispose()


        Cursor = Cursors.Default

    End Sub
End Class
