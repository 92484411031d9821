' Builds a month-by-month gross result listing for the company in REGISTRO_CUIT. For each stored
' period in the chosen range, it totals the non-voided sales and purchase invoices by amount type
' and subtracts purchases from sales. The screen, printer and Excel buttons each re-run the same
' parameterized query through GenerardsListadosMovimientosResultadosBrutos, so each output
' reflects the period boxes and the database at the moment of the click. The Excel column layout
' is registered once in the constructor and reused on every export. On load, both period boxes
' default to the active period when there is one.
Imports GalteMex
Imports Microsoft.Office.Interop

Public Class frmListados_movimientos_resultados_brutos
    ''' <summary>
    ''' Column definitions are added once in New and kept for the life of the form, so repeated
    ''' exports reuse the same layout.
    ''' </summary>
    Private oExportarExcel As New ClassListadosExcel
    ''' <summary>
    ''' Each period row gets a key and label built from ANIO and MES, and one correlated subquery
    ''' per total that matches invoices by company, year and month with ANULADO = 0. ISNULL turns a
    ''' month with no invoices into 0 instead of NULL, which keeps RESULTADO numeric. RESULTADO is
    ''' sales total minus purchase total, for example 1000 - 400 = 600. The range filter compares
    ''' year plus two-digit month as strings: 3/2023 becomes '202303', which sorts after '202212',
    ''' so the text order matches the calendar order for four-digit years.
    ''' </summary>
    Private SQL As String = "
   SELECT 
   LI_PERIODOS.*,
   LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(STR(MES)), 2) AS CLAVE,
   RIGHT('00' + LTRIM(STR(MES)), 2) + '/' + LTRIM(STR(ANIO)) AS DESCRIPCION_MES,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_GRAVADO), 0)
      FROM LI_VENTAS_FACTURAS 
      WHERE 
      LI_VENTAS_FACTURAS.ANULADO = 0 AND 
      LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_VENTAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_VENTAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS VENTAS_GRAVADO,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_EXENTO), 0)
      FROM LI_VENTAS_FACTURAS 
      WHERE 
      LI_VENTAS_FACTURAS.ANULADO = 0 AND 
      LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_VENTAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_VENTAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS VENTAS_EXENTO,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_NO_GRAVADO), 0)
      FROM LI_VENTAS_FACTURAS 
      WHERE 
      LI_VENTAS_FACTURAS.ANULADO = 0 AND 
      LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_VENTAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_VENTAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS VENTAS_NO_GRAVADO,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO), 0)
      FROM LI_VENTAS_FACTURAS 
      WHERE 
      LI_VENTAS_FACTURAS.ANULADO = 0 AND 
      LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_VENTAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_VENTAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS VENTAS_TOTAL,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_GRAVADO), 0)
      FROM LI_COMPRAS_FACTURAS 
      WHERE 
      LI_COMPRAS_FACTURAS.ANULADO = 0 AND 
      LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_COMPRAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_COMPRAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS COMPRAS_GRAVADO,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_EXENTO), 0)
      FROM LI_COMPRAS_FACTURAS 
      WHERE 
      LI_COMPRAS_FACTURAS.ANULADO = 0 AND 
      LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_COMPRAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_COMPRAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS COMPRAS_EXENTO,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_NO_GRAVADO), 0)
      FROM LI_COMPRAS_FACTURAS 
      WHERE 
      LI_COMPRAS_FACTURAS.ANULADO = 0 AND 
      LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_COMPRAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_COMPRAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS COMPRAS_NO_GRAVADO,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO), 0)
      FROM LI_COMPRAS_FACTURAS 
      WHERE 
      LI_COMPRAS_FACTURAS.ANULADO = 0 AND 
      LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_COMPRAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_COMPRAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS COMPRAS_TOTAL,
   (
      SELECT 
      ISNULL(SUM(IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO), 0)
      FROM LI_VENTAS_FACTURAS 
      WHERE 
      LI_VENTAS_FACTURAS.ANULADO = 0 AND 
      LI_VENTAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_VENTAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_VENTAS_FACTURAS.MES = LI_PERIODOS.MES
   ) 
   -
   (
      SELECT 
      ISNULL(SUM(IMPORTE_GRAVADO + IMPORTE_EXENTO + IMPORTE_NO_GRAVADO), 0)
      FROM LI_COMPRAS_FACTURAS 
      WHERE 
      LI_COMPRAS_FACTURAS.ANULADO = 0 AND 
      LI_COMPRAS_FACTURAS.REGISTRO_CUIT = LI_PERIODOS.REGISTRO_CUIT AND 
      LI_COMPRAS_FACTURAS.ANIO = LI_PERIODOS.ANIO AND 
      LI_COMPRAS_FACTURAS.MES = LI_PERIODOS.MES
   ) AS RESULTADO
   FROM LI_PERIODOS 
   WHERE 
   LI_PERIODOS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
   LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(STR(MES)), 2) >= LTRIM(STR(@ANIO_DESDE)) + RIGHT('00' + LTRIM(STR(@MES_DESDE)), 2) AND
   LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(STR(MES)), 2) <= LTRIM(STR(@ANIO_HASTA)) + RIGHT('00' + LTRIM(STR(@MES_HASTA)), 2)
   "

    ''' <summary>
    ''' Maximizes the form and registers the Excel columns in the order they are meant to appear.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.WindowState = FormWindowState.Maximized

        ' Arguments are the query column alias, the header text, the alignment, a flag and a
        ' number format. The text column passes False and no format, while every amount column
        ' passes True with a thousands mask.
        oExportarExcel.AgregarCampo("DESCRIPCION_MES", "MES", "IZQUIERDA", False, "")
        oExportarExcel.AgregarCampo("VENTAS_GRAVADO", "VENTAS GRAVADAS", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("VENTAS_EXENTO", "VENTAS EXENTAS", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("VENTAS_NO_GRAVADO", "VENTAS NO GRAVADAS", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("VENTAS_TOTAL", "INGRESOS TOTAL", "DERECHA", True, "###,###,##0.00")

        oExportarExcel.AgregarCampo("COMPRAS_GRAVADO", "COMPRAS GRAVADAS", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("COMPRAS_EXENTO", "COMPRAS EXENTAS", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("COMPRAS_NO_GRAVADO", "COMPRAS NO GRAVADAS", "DERECHA", True, "###,###,##0.00")
        oExportarExcel.AgregarCampo("COMPRAS_TOTAL", "EGRESOS TOTAL", "DERECHA", True, "###,###,##0.00")

        ' RESULTADO can be negative when purchases exceed sales in a month.
        oExportarExcel.AgregarCampo("RESULTADO", "RESULTADO", "DERECHA", True, "###,###,##0.00")
    End Sub

    ''' <summary>
    ''' Loads the data into the viewer form before ShowDialog blocks. Disposing the default instance
    ''' afterwards makes the next click create a fresh form.
    ''' </summary>
    Private Sub PantallaToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles PantallaToolStripButton.Click
        With frmListados_movimientos_resultados_brutos_pantalla
            .dsListadosMovimientosResultadosBrutos = GenerardsListadosMovimientosResultadosBrutos()
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' The year and month for both range ends come from the period text boxes through the GalteMex
    ''' helpers. If the range matches no stored period, the table is returned empty, not Nothing.
    ''' </summary>
    Private Function GenerardsListadosMovimientosResultadosBrutos() As DataSetLI_Listados_movimientos_resultados_brutos
        Dim dsListadosMovimientosResultadosBrutos As New DataSetLI_Listados_movimientos_resultados_brutos
        ' The adapter opens and closes its own connection during Fill, and Using releases it even
        ' if Fill throws.
        Using oDataAdapter As New SqlClient.SqlDataAdapter(SQL, CADENA_CONEXION_SQLSERVER)
            oDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            oDataAdapter.SelectCommand.Parameters.AddWithValue("@ANIO_DESDE", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_desde.Text))
            oDataAdapter.SelectCommand.Parameters.AddWithValue("@MES_DESDE", GalteMex.Module1.GetMesPeriodo(txtPeriodo_desde.Text))

            oDataAdapter.SelectCommand.Parameters.AddWithValue("@ANIO_HASTA", GalteMex.Module1.GetAnioPeriodo(txtPeriodo_hasta.Text))
            oDataAdapter.SelectCommand.Parameters.AddWithValue("@MES_HASTA", GalteMex.Module1.GetMesPeriodo(txtPeriodo_hasta.Text))
            ' Only the RESULTADOS_BRUTOS table is filled. Its columns are matched to the query
            ' aliases by name, so renaming an alias in SQL means changing the typed dataset too.
            oDataAdapter.Fill(dsListadosMovimientosResultadosBrutos.RESULTADOS_BRUTOS)
        End Using
        Return dsListadosMovimientosResultadosBrutos
    End Function

    ''' <summary>
    ''' Runs the query again and binds it to the report's RESULTADOS_BRUTOS table, then shows it in
    ''' the shared viewer.
    ''' </summary>
    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        Dim oReporte As New crListados_movimientos_resultados_brutos
        With oReporte
            .Database.Tables("RESULTADOS_BRUTOS").SetDataSource(GenerardsListadosMovimientosResultadosBrutos.RESULTADOS_BRUTOS)
            .VerifyDatabase()

            ' The company name and tax id are looked up from REGISTRO_CUIT, and the period boxes
            ' are passed as typed for the header.
            .SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
            .SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
            .SetParameterValue("PERIODO_DESDE", txtPeriodo_desde.Text)
            .SetParameterValue("PERIODO_HASTA", txtPeriodo_hasta.Text)
            .SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)


            frmReportesViewer.crv.ReportSource = oReporte
            frmReportesViewer.Text = Me.Text
            frmReportesViewer.ShowDialog()
        End With
        ' This point is reached only after the modal viewer closes, so the report can be closed
        ' and released here.
        oReporte.Close()
        oReporte.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the same listing to a new Excel workbook, saves it where the user chooses, and opens
    ''' it when the save succeeds.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click
        Dim oSaveFileDialog As New SaveFileDialog
        Dim NombreArchivo As String
        Dim Archivo_OK As Boolean = True
        Dim ArchivoDefault As String = ""

        ArchivoDefault = "INFORNME DE RESULTADOS"

        oSaveFileDialog.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        oSaveFileDialog.DefaultExt = "XLSX"

        oSaveFileDialog.FileName = ArchivoDefault
        oSaveFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        ' Any result other than Cancel is taken as a chosen file name.
        If oSaveFileDialog.ShowDialog() <> DialogResult.Cancel Then
            NombreArchivo = oSaveFileDialog.FileName
            Me.ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Starts a separate Excel instance for this export, which is quit below whether or not
            ' the save works.
            Dim app As New Microsoft.Office.Interop.Excel.Application
            Dim libro As Microsoft.Office.Interop.Excel.Workbook
            Dim planilla As Microsoft.Office.Interop.Excel.Worksheet


            libro = app.Workbooks.Add ' Creamos el libro

            ' With alerts off, saving over an existing file does not stop on a confirmation
            ' prompt.
            app.DisplayAlerts = False 'Ocultamos las alertas de Excel

            'La variable planilla que creamos será la primera hoja que tenga el libro
            planilla = libro.Sheets(1)

            ' The query runs only after Excel is started, so a query failure here leaves that
            ' instance running.
            Dim dsListadosMovimientosResultadosBrutos = GenerardsListadosMovimientosResultadosBrutos()
            oExportarExcel.Imprimir(planilla, "INFORME DE RESULTADOS", "",
                                    "DESDE: " & txtPeriodo_desde.Text & " - HASTA: " & txtPeriodo_hasta.Text,
                                    dsListadosMovimientosResultadosBrutos.RESULTADOS_BRUTOS)


            ' The cursor is restored before SaveAs, so any error box appears with the normal
            ' cursor.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Try
                ' Only the file name and access mode are set. The other arguments take Excel's
                ' defaults.
                libro.SaveAs(NombreArchivo,
                             Type.Missing,
                             Type.Missing,
                             Type.Missing,
                             Type.Missing,
                             Type.Missing,
                             Excel.XlSaveAsAccessMode.xlNoChange,
                             Type.Missing,
                             Type.Missing,
                             Type.Missing,
                             Type.Missing,
                             Type.Missing)
                Archivo_OK = True
            Catch ex As Exception
                ' A failed save is reported, but the workbook is still closed and Excel still quit
                ' below.
                Archivo_OK = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try
            libro.Close(Type.Missing,
                        Type.Missing,
                        Type.Missing)
            app.Quit()
            ' Dropping the reference after Quit lets the COM object be released.
            app = Nothing
            If Archivo_OK Then
                ' Opens the saved file with whatever program the system associates with it.
                Process.Start(NombreArchivo)
            End If

            ' The status label is cleared only on this branch, since it is set only here.
            ProcesandoToolStripStatusLabel.Text = ""
        End If
    End Sub

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When an active period exists, both ends of the range start at it as MM/YYYY; for example,
    ''' month 3 of 2024 gives "03/2024" in both boxes.
    ''' </summary>
    Private Sub frmListados_movimientos_resultados_brutos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If LI_PERIODO_ACTIVO() <> "" Then
            txtPeriodo_desde.Text = Format(GetMesPeriodo(LI_PERIODO_ACTIVO()), "00") & "/" & Format(GetAnioPeriodo(LI_PERIODO_ACTIVO()), "0000")
            txtPeriodo_hasta.Text = Format(GetMesPeriodo(LI_PERIODO_ACTIVO()), "00") & "/" & Format(GetAnioPeriodo(LI_PERIODO_ACTIVO()), "0000")
        End If
    End Sub

    ''' <summary>
    ''' Escape uses the exit handler. The form receives this key while a child control has focus
    ''' only if KeyPreview is enabled.
    ''' </summary>
    Private Sub frmListados_movimientos_resultados_brutos_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            SalirToolStripButton_Click(sender, e)
        End If
    End Sub
End Class
