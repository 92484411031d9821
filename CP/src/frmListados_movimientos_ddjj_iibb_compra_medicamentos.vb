' Loads the purchase invoices for the current REGISTRO_CUIT and the chosen year and month, shows
' them in a grid with their totals, and lets the user print them or export them to a text file.
' PARAMETRO_ANIO and PARAMETRO_MES must be set before the form loads, because the query, the
' report and the export file name all read them. dtRegistros is filled once on Load and reused for
' the totals and the export. Printing does not use that table: the report runs its own query with
' the same parameters.
Imports GalteMex

Public Class frmListados_movimientos_ddjj_iibb_compra_medicamentos
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short

    Dim dtRegistros As New DataTable
    Dim bsRegistros As New BindingSource
    Dim SaveDlg As New SaveFileDialog

    Public Sub New()
        InitializeComponent()
        ' RENGLON is not returned by the query, so Fill adds the other columns but leaves this one
        ' empty.
        dtRegistros.Columns.Add("RENGLON", GetType(Integer))

        ' The grid shows only the columns defined in the designer, not every column of the query.
        dg.AutoGenerateColumns = False
        bsRegistros.DataSource = dtRegistros
    End Sub

    Private Sub frmListados_movimientos_ddjj_iibb_percepciones_sufridas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtTotal.Text = Format(0, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS:"

        ' The INNER JOIN drops invoices whose jurisdiction code has no matching province. The LEFT
        ' JOIN keeps invoices with an unknown voucher type, whose description then comes back
        ' null.
        Dim consulta_sql As String = "SELECT LI_COMPRAS_FACTURAS.*, IMPORTE_GRAVADO + IMPORTE_NO_GRAVADO + IMPORTE_EXENTO AS IMPORTE_NETO, LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE, LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION FROM LI_COMPRAS_FACTURAS " &
                "LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE " &
                "INNER JOIN LI_TIPOS_PROVINCIA ON LI_TIPOS_PROVINCIA.CODIGO = LI_COMPRAS_FACTURAS.CODIGO_JURISDICCION " &
                "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES ORDER BY FECHA_CONTABLE, TIPO_COMPROBANTE, NUMERO1, NUMERO2"

        Using cn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da = New SqlClient.SqlDataAdapter(consulta_sql, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
                da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
                da.Fill(dtRegistros)
                dg.DataSource = bsRegistros

                'CALCULO TOTALES
                Dim importe_total As Decimal = 0
                Dim neto_total As Decimal = 0
                For Each dr As DataRow In dtRegistros.Rows

                    ' CDec throws on a DBNull amount, so all three net parts and the total must be
                    ' non-null. For example, gravado 100, exento 10 and no gravado 5 add 115 to
                    ' the net total.
                    importe_total += CDec(dr("IMPORTE_TOTAL"))
                    neto_total += CDec(dr("IMPORTE_GRAVADO")) + CDec(dr("IMPORTE_EXENTO")) + CDec(dr("IMPORTE_NO_GRAVADO"))
                Next
                txtTotal.Text = Format(importe_total, "###,###,##0.00")
                txtNeto.Text = Format(neto_total, "###,###,##0.00")

                ' Counts the grid rows after binding, not the table rows.
                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg.Rows.Count.ToString

            End Using
        End Using


    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        ' ShowDialog keeps this form blocked until the report viewer closes.
        frmReportesViewer.crv.ReportSource = CrearReporte()
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.ShowDialog()
    End Sub
    Private Function CrearReporte() As CrystalDecisions.CrystalReports.Engine.ReportDocument

        Dim reporte As New cListados_movimientos_ddjj_iibb_compra_medicamentos
        ' Points the report's first connection at the configured server before VerifyDatabase
        ' checks it against the database.
        reporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        reporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        reporte.VerifyDatabase()

        reporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        reporte.SetParameterValue("ANIO", PARAMETRO_ANIO)
        reporte.SetParameterValue("MES", PARAMETRO_MES)
        reporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        Return reporte


    End Function

    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Reuses the close button's handler so both buttons behave the same way.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps numeric voucher codes to letter labels. For example, 6 gives "FA_B", and any code not
    ''' listed gives "OTRO".
    ''' </summary>
    Private Function TipoComprobanteCompra(tipo_comprobante As Short) As String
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

    Private Sub ExportarComprasToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExportarComprasToolStripButton1.Click
        Dim fileD As FolderBrowserDialog = New FolderBrowserDialog

        ' Stops the export when no rows were loaded, so no empty file is written.
        If dtRegistros.Rows.Count = 0 Then
            MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            ' Errors are ignored, so the dialog still opens with its default path.
            fileD.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception

        End Try


        If fileD.ShowDialog <> DialogResult.Cancel Then

            ' The period is passed as a two-digit month and a four-digit year joined by "/". For
            ' example, month 3 becomes "03".
            Dim nombreArchivo As String = fileD.SelectedPath & "\" & oDDJJIIBB.NOMBRE_ARCHIVO_REGIMEN_INFORMACION_COMPRA_MEDICAMENTOS_TXT(PARAMETRO_MES.ToString("00") & "/" & PARAMETRO_ANIO.ToString("0000"))

            ' Exports every loaded row as it was returned by the query.
            oDDJJIIBB.EXPORTAR_REGIMEN_INFORMACION_COMPRA_MEDICAMENTOS_MISIONES_TXT(dtRegistros, nombreArchivo)


            MessageBox.Show("Proceso concluído." & vbNewLine & vbNewLine &
                                "Se ha generado el archivo " & nombreArchivo & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

End Class
