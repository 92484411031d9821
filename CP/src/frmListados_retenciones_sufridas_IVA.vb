' Shows the IVA withholdings returned by oDDJJF2002 in a grid, with the sum of their amounts and
' the row count, and lets the user print a report or export the rows to a text file. On load, the
' table is fetched once and bound to the grid through a BindingSource. Printing works differently:
' the report queries the database itself, using the year and month fields and REGISTRO_CUIT.
' Exporting writes that same in-memory table to the file the user picks.
Imports GalteMex

Public Class frmListados_retenciones_sufridas_IVA

    ''' <summary>
    ''' Nothing in this class assigns PARAMETRO_ANIO or PARAMETRO_MES, so the caller must set them
    ''' before printing or exporting. Otherwise they stay at the Short default of zero.
    ''' </summary>
    Public PARAMETRO_ANIO As Short
    Public PARAMETRO_MES As Short
    ''' <summary>
    ''' Describes one output column per row: the source field, its caption, an alignment keyword,
    ''' whether it is totalled, and an optional .NET format string.
    ''' </summary>
    Private dtEncabezadoXLSX As DataTable
    Dim SaveDlg As New SaveFileDialog
    Dim dtDATAGRID As New DataTable
    Dim bsDATAGRID As New BindingSource
    Sub New()
        InitializeComponent()
        ' CREAMOS EL ESQUEMA DE LA TABLA
        dtEncabezadoXLSX = New DataTable
        ' FORMATO stays DBNull on rows that never assign it, such as RENGLON or FECHA's neighbours
        ' without a format.
        dtEncabezadoXLSX.Columns.Add("CAMPO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("LEYENDA", GetType(String))
        dtEncabezadoXLSX.Columns.Add("ALINEADO", GetType(String))
        dtEncabezadoXLSX.Columns.Add("TOTALIZA", GetType(Boolean))
        dtEncabezadoXLSX.Columns.Add("FORMATO", GetType(String))

        Dim D As DataRow
        D = dtEncabezadoXLSX.NewRow
        ' The lower-case names still resolve, because DataRow lookup by column name falls back to
        ' a case-insensitive match.
        D("campo") = "RENGLON"
        D("leyenda") = "RENGLON"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "FECHA"
        D("leyenda") = "FECHA"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        D("formato") = "dd/MM/yyyy"
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "NOMBRE_PROVINCIA"
        D("leyenda") = "PROVINCIA"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "NUMERO_DOCUMENTO"
        D("leyenda") = "CUIT"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "NOMBRE"
        D("leyenda") = "NOMBRE"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "DOMICILIO"
        D("leyenda") = "DOMICILIO"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "NUMERO_SUCURSAL"
        D("leyenda") = "SUCURSAL"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        ' The zero-padded format turns a value of 12 into "00012".
        D("formato") = "00000"
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "NUMERO_CONSTANCIA"
        D("leyenda") = "Nº DE CONSTANCIA"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "IMPORTE"
        D("leyenda") = "IMPORTE"
        D("alineado") = "DERECHA"
        D("totaliza") = True
        ' Only IMPORTE and IMPORTE_TOTAL are flagged for totals. With this format, 1234.5 renders
        ' as "1,234.50" under the current culture's separators.
        D("formato") = "#,###,##0.00"
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "COMPROBANTE_TIPO"
        D("leyenda") = "TIPO COMPROBANTE"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "COMPROBANTE_LETRA"
        D("leyenda") = "LETRA"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "COMPROBANTE_NUMERO1"
        D("leyenda") = "PUNTO VENTA"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        D("formato") = "00000"
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "COMPROBANTE_NUMERO2"
        D("leyenda") = "NUMERO"
        D("alineado") = "IZQUIERDA"
        D("totaliza") = False
        D("formato") = "00000000"
        dtEncabezadoXLSX.Rows.Add(D)

        D = dtEncabezadoXLSX.NewRow
        D("campo") = "IMPORTE_TOTAL"
        D("leyenda") = "TOTAL"
        D("alineado") = "DERECHA"
        D("totaliza") = True
        D("formato") = "#,###,##0.00"
        dtEncabezadoXLSX.Rows.Add(D)
    End Sub

    Private Sub frmListados_movimientos_IVA_F731_retenciones_pagadas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Replaces the empty table created with the field, so the grid and the export both work on
        ' this result.
        dtDATAGRID = oDDJJF2002.DATATABLE_RETENCIONES_SUFRIDAS()
        Dim TOTAL As Decimal = 0
        For Each R As DataRow In dtDATAGRID.Rows
            ' Every row needs a non-null importe, because CDec cannot convert DBNull. The
            ' on-screen total covers IMPORTE only, not IMPORTE_TOTAL.
            TOTAL += CDec(R("importe"))
        Next
        txtTotal.Text = Format(TOTAL, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dtDATAGRID.Rows.Count.ToString
        ' Turning off auto-generation keeps the grid to the columns defined in the designer, which
        ' are matched to table fields by their data property names.
        dg2.AutoGenerateColumns = False
        bsDATAGRID.DataSource = dtDATAGRID
        dg2.DataSource = bsDATAGRID
    End Sub

    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        Dim rpt As New cLI_Listados_movimientos_retenciones_sufridas_IVA
        ' Connection and logon come from global settings, because the report reads its own data
        ' rather than dtDATAGRID.
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.VerifyDatabase()
        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("ANIO", PARAMETRO_ANIO)
        rpt.SetParameterValue("MES", PARAMETRO_MES)
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)
        ' The default instance of the viewer is shown modally and disposed once closed, so the
        ' next print gets a fresh instance.
        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text
        frmReportesViewer.ShowDialog()
        frmReportesViewer.Dispose()
    End Sub


    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Shares the close path with the cmdSalir button.
        cmdSalir_Click(sender, e)
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Close()
    End Sub

    Private Sub ExportarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton1.Click
        ' Stops here when the table is empty, so no empty file is written.
        If dtDATAGRID.Rows.Count = 0 Then
            MessageBox.Show("No se encontraron registros.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim strArchivo As String
        Try
            ' Any failure is swallowed, and the dialog then opens in its default folder.
            SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        Catch EX As Exception

        End Try
        SaveDlg.DefaultExt = "TXT"
        ' PARAMETRO_MES is padded to two digits, so a month of 4 gives "-04" in the suggested
        ' name.
        SaveDlg.FileName = "RETENCIONES_IVA_PAGADAS_" & PARAMETRO_ANIO.ToString.Trim & "-" & PARAMETRO_MES.ToString("00") & ".txt"
        ' Any result other than Cancel proceeds. The export writes the rows already loaded rather
        ' than querying again.
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            strArchivo = SaveDlg.FileName
            oDDJJF2002.EXPORTAR_RETENCIONES_SUFRIDAS_TXT(dtDATAGRID, strArchivo)
            MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & "Se ha generado el archivo " & strArchivo & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
