' Shows the DDJJ CM perceptions suffered in one year and month and lets the user print or export
' them. On load, the caller-set PARAMETRO_ANIO and PARAMETRO_MES drive
' oDDJJ_CM.DATATABLE_PERCEPCIONES, whose rows feed the grid, the total and the export. Printing
' builds a Crystal report that reads the database itself with the same year and month, not
' dtRegistros. Export writes dtRegistros to a text file named by oDDJJIIBB from month and year.
Imports GalteMex

Public Class frmListados_movimientos_ddjj_iibb_cm_percepciones_sufridas

    ''' <summary>
    ''' Spreadsheet column layout, one row per output field, giving source column, caption,
    ''' alignment, whether it is totalled and an optional .NET format string.
    ''' </summary>
    Private dtEncabezadoXLSX As DataTable
    Dim SaveDlg As SaveFileDialog = New SaveFileDialog
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it immediately.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    Private dtRegistros As DataTable = New DataTable
    Private bsRegistros As BindingSource = New BindingSource

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dtEncabezadoXLSX = New DataTable
        ' Columns are added in upper case while rows below use lower case; DataTable column lookup
        ' by name is case-insensitive, so both match.
        dtEncabezadoXLSX.Columns.Add("CAMPO", GetType(System.String))
        dtEncabezadoXLSX.Columns.Add("LEYENDA", GetType(System.String))
        dtEncabezadoXLSX.Columns.Add("ALINEADO", GetType(System.String))
        dtEncabezadoXLSX.Columns.Add("TOTALIZA", GetType(System.Boolean))
        dtEncabezadoXLSX.Columns.Add("FORMATO", GetType(System.String))

        Dim row As DataRow = dtEncabezadoXLSX.NewRow()
        row("campo") = "FECHA"
        row("leyenda") = "FECHA"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        row("formato") = "dd/MM/yyyy"
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow()
        row("campo") = "DESCRIPCION_TIPO_COMPROBANTE"
        row("leyenda") = "TIPO COMPROBANTE"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        ' Rows with no format leave FORMATO as DBNull.
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow()
        row("campo") = "LETRA"
        row("leyenda") = "LETRA"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow()
        row("campo") = "NUMERO1"
        row("leyenda") = "PUNTO VENTA"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        row("formato") = "00000"
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow()
        row("campo") = "NUMERO2"
        row("leyenda") = "NUMERO"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        row("formato") = "00000000"
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow()
        row("campo") = "DESCRIPCION_TIPO_DOCUMENTO"
        row("leyenda") = "TIPO DOCUMENTO"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow()
        row("campo") = "NUMERO_DOCUMENTO"
        row("leyenda") = "Nº DOCUMENTO"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow()
        row("campo") = "NOMBRE"
        row("leyenda") = "NOMBRE"
        row("alineado") = "IZQUIERDA"
        row("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(row)

        row = dtEncabezadoXLSX.NewRow()
        ' Only this field has TOTALIZA True, so it is the single totalled column.
        row("campo") = "IMPORTE_PERCEPCION_IIBB"
        row("leyenda") = "IMPORTE"
        row("alineado") = "DERECHA"
        row("totaliza") = True
        row("formato") = "#,###,##0.00"
        dtEncabezadoXLSX.Rows.Add(row)

    End Sub

    Private Sub frmListados_movimientos_ddjj_iibb_percepciones_sufridas_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Replaces the empty table created at field initialisation, so export and totals always
        ' work on the loaded period.
        dtRegistros = oDDJJ_CM.DATATABLE_PERCEPCIONES(PARAMETRO_ANIO, PARAMETRO_MES)
        ' Grid columns must come from the designer and be bound by DataPropertyName, since none
        ' are generated from the table.
        dg.AutoGenerateColumns = False

        bsRegistros.DataSource = dtRegistros
        dg.DataSource = bsRegistros


        ' Si hay registros busco el total en columna IMPORTE de DTREGISTROS y lo muestro en el control txtTotal.
        Dim total As Decimal
        Dim importe_renglon As Decimal

        total = 0
        For Each row As DataRow In dtRegistros.Rows
            ' A DBNull IMPORTE would make CType throw here and stop the load.
            importe_renglon = CType(row("IMPORTE"), Decimal)
            total = Decimal.Add(total, importe_renglon)
        Next
        ' E.g. rows of 100.5 and 20 give "120.50"; with no rows the total stays 0 and shows
        ' "0.00".
        txtTotal.Text = Format(total, "###,###,##0.00")


        RegistrosToolStripStatusLabel.Text = "REGISTROS: " + dg.Rows.Count.ToString()
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As System.EventArgs) Handles ImpresoraToolStripButton.Click
        frmReportesViewer.crv.ReportSource = CrearReporte()
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.ShowDialog()
    End Sub

    Private Function CrearReporte() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim rep As New cListados_movimientos_ddjj_cm_percepciones_sufridas

        ' Only the report's first data source connection gets server, database and login, so the
        ' report is expected to have one.
        rep.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rep.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        ' Checks the report's database connection before any parameter is set or the report is
        ' shown.
        rep.VerifyDatabase()
        rep.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rep.SetParameterValue("ANIO", PARAMETRO_ANIO)
        rep.SetParameterValue("MES", PARAMETRO_MES)
        rep.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return rep
    End Function

    Private Sub SalirToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripButton.Click
        ' Shares the close logic with the cmdSalir button.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps a numeric voucher code to a short label, e.g. 6 gives "FA_B"; any code not listed, such
    ''' as 4, gives "OTRO".
    ''' </summary>
    Private Function TipoComprobanteCompra(ByVal tipo_comprobante As Short) As String

        Dim c_combrobante As String

        Select Case tipo_comprobante
            Case 5 'Factura A
                c_combrobante = "FA_A"
            Case 6 'Factura B
                c_combrobante = "FA_B"
            Case 1 'Factura C
                c_combrobante = "FA_C"
            Case 9 'Nota de credito A
                c_combrobante = "NC_A"
            Case 10 'Nota de credito B
                c_combrobante = "NC_B"
            Case 3 'Nota de credito c
                c_combrobante = "NC_C"
            Case 7 'Nota de debito A
                c_combrobante = "ND_A"
            Case 8 'Nota de debito B
                c_combrobante = "ND_B"
            Case 2 'Nota de debito C
                c_combrobante = "ND_C"

            Case Else
                c_combrobante = "OTRO"

        End Select

        Return c_combrobante

    End Function


    Private Sub ExportarToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ExportarToolStripButton1.Click
        Dim directorio As FolderBrowserDialog = New FolderBrowserDialog
        Dim archivo As String


        ' Stops early so no empty file is written.
        If dtRegistros.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If


        Try
            ' If the Documents folder cannot be resolved the exception is ignored and the dialog
            ' keeps its default start path.
            directorio.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception
        End Try

        If directorio.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' The period passed is the two-digit month, a slash and the four-digit year, e.g.
            ' month 3 gives "03" before the slash; the returned name is appended to the chosen
            ' folder with a backslash.
            archivo = directorio.SelectedPath & "\" & oDDJJIIBB.NOMBRE_ARCHIVO_PERCEPCIONES_SUFRIDAS_TXT(PARAMETRO_MES.ToString("00") & "/" & PARAMETRO_ANIO.ToString("0000"))
            oDDJJ_CM.EXPORTAR_PERCEPCIONES_SUFRIDAS_CM_TXT(dtRegistros, archivo)
            MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & _
"Se ha generado el archivo " & archivo & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub


End Class
