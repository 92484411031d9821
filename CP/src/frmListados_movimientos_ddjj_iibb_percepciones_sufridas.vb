''' <summary>
''' Loads the current registry's purchase invoices for one year and month that carry a non-zero IIBB
''' perception, shows them in a grid with their total and count, and offers a Crystal report and a
''' text-file export built from them. PARAMETRO_ANIO and PARAMETRO_MES must be set before the form
''' loads, because Load queries with them and the report and export reuse them later. dtRegistros is
''' the shared state: the constructor prepares it, Load fills it and binds it through bsRegistros,
''' and the export receives it as loaded.
''' </summary>
Public Class frmListados_movimientos_ddjj_iibb_percepciones_sufridas
    ''' <summary>
    ''' Column layout table, one row per output field, holding the source column, header legend,
    ''' alignment, whether it is totalled and a display format.
    ''' </summary>
    Private dtEncabezadoXLSX As DataTable
    Dim SaveDlg As New SaveFileDialog
    ''' <summary>
    ''' Stored as Int16, passed to SQL as Int32 and to the report as Int16.
    ''' </summary>
    Public PARAMETRO_ANIO As Int16
    Public PARAMETRO_MES As Int16

    ''' <summary>
    ''' Starts with only a RENGLON column; Fill appends the query's columns beside it, so RENGLON
    ''' stays DBNull unless set elsewhere.
    ''' </summary>
    Private dtRegistros As New DataTable
    Private bsRegistros As New BindingSource


    Public Sub New()
        InitializeComponent()

        ' Rows that never assign "formato" keep DBNull there, so only FECHA, NUMERO1, NUMERO2 and
        ' the amount carry a format.
        dtEncabezadoXLSX = New DataTable
        dtEncabezadoXLSX.Columns.Add("CAMPO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("LEYENDA", GetType(String))
        dtEncabezadoXLSX.Columns.Add("ALINEADO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("TOTALIZA", GetType(Boolean))
        dtEncabezadoXLSX.Columns.Add("FORMATO", GetType(String))
        Dim dr As DataRow = dtEncabezadoXLSX.NewRow
        dr("campo") = "FECHA"
        dr("leyenda") = "FECHA"
        dr("alineado") = "IZQUIERDA"
        dr("totaliza") = False
        dr("formato") = "dd/MM/yyyy"
        dtEncabezadoXLSX.Rows.Add(dr)
        dr = dtEncabezadoXLSX.NewRow
        dr("campo") = "DESCRIPCION_TIPO_COMPROBANTE"
        dr("leyenda") = "TIPO COMPROBANTE"
        dr("alineado") = "IZQUIERDA"
        dr("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(dr)
        dr = dtEncabezadoXLSX.NewRow
        dr("campo") = "LETRA"
        dr("leyenda") = "LETRA"
        dr("alineado") = "IZQUIERDA"
        dr("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(dr)
        dr = dtEncabezadoXLSX.NewRow
        dr("campo") = "NUMERO1"
        dr("leyenda") = "PUNTO VENTA"
        dr("alineado") = "IZQUIERDA"
        dr("totaliza") = False
        dr("formato") = "00000"
        dtEncabezadoXLSX.Rows.Add(dr)
        dr = dtEncabezadoXLSX.NewRow
        dr("campo") = "NUMERO2"
        dr("leyenda") = "NUMERO"
        dr("alineado") = "IZQUIERDA"
        dr("totaliza") = False
        dr("formato") = "00000000"
        dtEncabezadoXLSX.Rows.Add(dr)
        dr = dtEncabezadoXLSX.NewRow
        dr("campo") = "DESCRIPCION_TIPO_DOCUMENTO"
        dr("leyenda") = "TIPO DOCUMENTO"
        dr("alineado") = "IZQUIERDA"
        dr("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(dr)
        dr = dtEncabezadoXLSX.NewRow
        dr("campo") = "NUMERO_DOCUMENTO"
        dr("leyenda") = "Nº DOCUMENTO"
        dr("alineado") = "IZQUIERDA"
        dr("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(dr)
        dr = dtEncabezadoXLSX.NewRow
        dr("campo") = "NOMBRE"
        dr("leyenda") = "NOMBRE"
        dr("alineado") = "IZQUIERDA"
        dr("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(dr)
        dr = dtEncabezadoXLSX.NewRow
        ' The amount row is the only one right-aligned and the only one marked to total.
        dr("campo") = "IMPORTE_PERCEPCION_IIBB"
        dr("leyenda") = "IMPORTE"
        dr("alineado") = "DERECHA"
        dr("totaliza") = True
        dr("formato") = "#,###,##0.00"
        dtEncabezadoXLSX.Rows.Add(dr)

        ' With AutoGenerateColumns off, the grid shows only its designer columns, matched by
        ' DataPropertyName, so the extra joined columns stay hidden.
        dtRegistros.Columns.Add("RENGLON", GetType(Int32))
        dg.AutoGenerateColumns = False
        bsRegistros.DataSource = dtRegistros
    End Sub

    Private Sub frmListados_movimientos_ddjj_iibb_percepciones_sufridas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Enables ExportarLocalesToolStripButton1 only when the province code equals 914;
        ' otherwise the button keeps its designer state.
        Dim REGISTRO_CODIGO_PROVINCIA As Int16 = oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT)

        If REGISTRO_CODIGO_PROVINCIA = 914 Then
            ExportarLocalesToolStripButton1.Enabled = True
        End If

        ' Shows zero until the query finishes, so a failed load leaves "0.00" and the bare
        ' "REGISTROS:" label.
        txtTotal.Text = Format(0, "###,###,##0.00")

        RegistrosToolStripStatusLabel.Text = "REGISTROS:"

        Dim sSql As String
        ' The LEFT JOIN keeps invoices whose comprobante type has no description row (the
        ' description comes back NULL), while the INNER JOIN drops invoices whose jurisdiction
        ' code has no province row. "<> 0" also excludes NULL amounts.
        sSql = "SELECT *, LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE, LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION FROM LI_COMPRAS_FACTURAS LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE INNER JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND IMPORTE_PERCEPCION_IIBB <> 0 ORDER BY FECHA_CONTABLE, TIPO_COMPROBANTE, NUMERO1, NUMERO2"

        Using oConn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()

            Using oAdapter As New SqlClient.SqlDataAdapter(sSql, oConn)
                oAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' CInt widens the Int16 values so the parameters are sent as int.
                oAdapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(PARAMETRO_ANIO))
                oAdapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(PARAMETRO_MES))
                oAdapter.Fill(dtRegistros)
                dg.DataSource = bsRegistros

                ' Because the WHERE clause excludes NULL amounts, CDec never meets DBNull. For
                ' example, amounts 150.00 and -20.50 sum to 129.50 and display as "129.50"; 1234.5
                ' displays as "1,234.50" with the current culture's separators.
                Dim NETO As Decimal = 0
                For Each oRow As DataRow In dtRegistros.Rows
                    NETO += CDec(oRow.Item("importe_percepcion_iibb"))
                Next
                txtTotal.Text = Format(NETO, "###,###,##0.00")
                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString
            End Using
        End Using
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        ' Builds a new report on each click and shows it modally in the shared default instance of
        ' frmReportesViewer, titled like this form.
        frmReportesViewer.crv.ReportSource = CrearReporte()
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.ShowDialog()
    End Sub

    Private Function CrearReporte() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas As New cListados_movimientos_ddjj_iibb_percepciones_sufridas

        ' Points the report's first connection at the configured server and database and logs on
        ' before VerifyDatabase, so the report's own query runs against the same database as the
        ' grid.
        Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas.VerifyDatabase()

        ' The report fetches its rows itself using these parameters, so it reflects the database
        ' at print time, not the rows held in dtRegistros.
        Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas.SetParameterValue("ANIO", PARAMETRO_ANIO)
        Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas.SetParameterValue("MES", PARAMETRO_MES)
        Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return Reporte_cListados_movimientos_ddjj_iibb_percepciones_sufridas
    End Function

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Delegates so both exit controls close the form the same way.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps numeric comprobante types to short codes, for example 6 gives "FA_B" and 3 gives
    ''' "NC_C"; any unlisted value gives "OTRO".
    ''' </summary>
    Private Function TipoComprobanteCompra(ByVal tipo_comprobante As Int16) As String
        Select Case tipo_comprobante
            Case 5
                Return "FA_A"
            Case 6
                Return "FA_B"
            Case 1
                Return "FA_C"

            Case 9
                Return "NC_A"
            Case 10
                Return "NC_B"
            Case 3
                Return "NC_C"
            Case 7
                Return "ND_A"
            Case 8
                Return "ND_B"
            Case 2
                Return "ND_C"

            Case Else
                Return "OTRO"
        End Select
    End Function

    Private Sub MisionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MisionesToolStripMenuItem.Click
        Dim objteclado As System.Windows.Forms.FolderBrowserDialog
        objteclado = New System.Windows.Forms.FolderBrowserDialog
        Dim NombreArchivoMisiones As String

        ' Stops before any dialog opens when Load returned no rows.
        If dtRegistros.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            ' Starts the folder browser in the user's Documents folder; if that lookup fails, the
            ' error is swallowed and the dialog's default start folder is kept.
            objteclado.SelectedPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        Catch ex As Exception
        End Try

        If objteclado.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            ' The file name comes from oDDJJIIBB given "MM/yyyy", built with zero padding so that
            ' month 3 becomes "03" and the year always has four digits.
            NombreArchivoMisiones = objteclado.SelectedPath & "\" & oDDJJIIBB.NOMBRE_ARCHIVO_PERCEPCIONES_SUFRIDAS_TXT(PARAMETRO_MES.ToString("00") & "/" & PARAMETRO_ANIO.ToString("0000"))

            ' Exports the rows exactly as Load filled them, including the joined description
            ' columns.
            oDDJJIIBB.EXPORTAR_PERCEPCIONES_SUFRIDAS_MISIONES_TXT(dtRegistros, NombreArchivoMisiones)

            MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & "Se ha generado el archivo " & NombreArchivoMisiones & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class
