' Lists the purchase invoices of the current registry whose accounting date falls in the month
' given by periodo and whose IVA perception amount is nonzero, shows them in a grid with their
' total, and offers CSV, printed and Excel outputs. Load fills dtPercepciones, which dg2 shows
' through bsDATAGRID, and the CSV and Excel exports read that same table. The printed report does
' not use the table; it queries the database with the same registry, year and month parameters.
' periodo must be set before the form loads, because Load and all three outputs split it into year
' and month with GetAnioPeriodo and GetMesPeriodo. dtEncabezadoXLSX, built in the constructor,
' describes the Excel columns in order.
Imports GalteMex

Public Class frmListados_movimientos_percepciones_sufridas_IVA
    ''' <summary>
    ''' Set by the caller before showing the form; Load reads it at once, so setting it later has no
    ''' effect on the grid.
    ''' </summary>
    Public periodo As String
    ''' <summary>
    ''' One row per Excel column, in sheet order: CAMPO names the dtPercepciones column to copy,
    ''' LEYENDA is the header text, ALINEADO set to DERECHA right-aligns the column, TOTALIZA adds a
    ''' SUM row, and FORMATO is an Excel number format.
    ''' </summary>
    Dim dtEncabezadoXLSX As DataTable
    Private SaveDlg As New SaveFileDialog
    ''' <summary>
    ''' Holds the query result; the grid, the total, the CSV export and the Excel export all read
    ''' it.
    ''' </summary>
    Private dtPercepciones As New DataTable
    Dim bsDATAGRID As New BindingSource

    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        dtEncabezadoXLSX = New DataTable
        With dtEncabezadoXLSX
            .Columns.Add("CAMPO", GetType(String))
            .Columns.Add("LEYENDA", GetType(String))
            .Columns.Add("ALINEADO", GetType(String))
            .Columns.Add("TOTALIZA", GetType(Boolean))
            .Columns.Add("FORMATO", GetType(String))
            Dim NROW As DataRow

            ' The same NROW variable is reused; each NewRow call creates a fresh row, which is
            ' filled before Rows.Add.
            NROW = .NewRow
            ' Rows that set no "formato" keep DBNull there, which ToString turns into "", so the
            ' Excel export skips number formatting for them.
            NROW("campo") = "RENGLON"
            NROW("leyenda") = "RENGLON"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "FECHA"
            NROW("leyenda") = "FECHA"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            NROW("formato") = "dd/MM/yyyy"
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "NUMERO_DOCUMENTO"
            NROW("leyenda") = "CUIT"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "NOMBRE"
            NROW("leyenda") = "NOMBRE"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "TIPO_COMPROBANTE"
            NROW("leyenda") = "TIPO COMPROBANTE"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "LETRA"
            NROW("leyenda") = "LETRA"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "NUMERO1"
            NROW("leyenda") = "PUNTO VENTA"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            ' Pads the point-of-sale number with zeros, so 3 is shown as 00003.
            NROW("formato") = "00000"
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "NUMERO2"
            NROW("leyenda") = "NUMERO"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            NROW("formato") = "00000000"
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "CODIGO_REGIMEN_PERCEPCION_IVA"
            NROW("leyenda") = "NUMERO"
            NROW("alineado") = "IZQUIERDA"
            NROW("totaliza") = False
            NROW("formato") = "000"
            .Rows.Add(NROW)

            NROW = .NewRow
            NROW("campo") = "IMPORTE_PERCEPCION_IVA"
            NROW("leyenda") = "IMPORTE"
            NROW("alineado") = "DERECHA"
            ' Only this column has TOTALIZA set to True, so the Excel sheet gets a single SUM
            ' cell, under the amounts.
            NROW("totaliza") = True
            NROW("formato") = "#,###,##0.00"
            .Rows.Add(NROW)

        End With

        ' Agrega columnas a las tablas de datos.
        dtPercepciones.Columns.Add("RENGLON", GetType(Integer))

        ' No generar columnas automáticamente.
        dg2.AutoGenerateColumns = False

        ' Conecta las fuentes de datos con las tablas de datos.
        bsDATAGRID.DataSource = dtPercepciones

        ' Conecta las fuentes de datos con las tablas de datos.
        dg2.DataSource = bsDATAGRID
    End Sub
    Private Sub frmListados_movimientos_IVA_F731_percepciones_pagadas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears any earlier rows and resets the total and counter before querying, so a failed
        ' query leaves an empty list rather than stale data.
        dtPercepciones.Rows.Clear()
        txtTotal.Text = Format(0, "###,###,##0.00")
        RegistrosToolStripStatusLabel.Text = "REGISTROS:"

        ' The LEFT JOIN keeps invoices whose TIPO_COMPROBANTE has no match in
        ' LI_TIPOS_COMPROBANTE; their joined columns come back null. Rows with a NULL perception
        ' amount fail the "<> 0" test in SQL and are left out.
        Dim SQL As String = "SELECT *, LI_TIPOS_COMPROBANTE.TIPO_AFIP, LI_TIPOS_COMPROBANTE.DESCRIPCION AS DESCRIPCION_TIPO_COMPROBANTE " & _
                            "FROM LI_COMPRAS_FACTURAS " & _
                            "LEFT JOIN LI_TIPOS_COMPROBANTE ON LI_TIPOS_COMPROBANTE.TIPO = LI_COMPRAS_FACTURAS.TIPO_COMPROBANTE " & _
                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT And YEAR(FECHA_CONTABLE) = @ANIO And MONTH(FECHA_CONTABLE) = @MES And IMPORTE_PERCEPCION_IVA <> 0 " & _
                            "ORDER BY FECHA_CONTABLE, TIPO_COMPROBANTE, NUMERO1, NUMERO2"
        Using cn As SqlClient.SqlConnection = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using da As New SqlClient.SqlDataAdapter(SQL, cn)
                da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' CInt throws if the year or month taken from periodo is not numeric, and then the
                ' grid stays empty.
                da.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(periodo)))
                da.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(periodo)))
                da.Fill(dtPercepciones)
                ' Because the query drops zero and NULL amounts, each value summed here is a
                ' non-null number. Amounts 100.50 and 20 give M = 120.50, shown as "120.50".
                Dim M As Decimal = 0
                For Each ROW As DataRow In dtPercepciones.Rows
                    M += CDec(ROW("importe_percepcion_iva"))
                Next
                txtTotal.Text = Format(M, "###,###,##0.00")
                RegistrosToolStripStatusLabel.Text = "REGISTROS: " & dg2.Rows.Count.ToString
            End Using
        End Using
    End Sub
    Private Sub ExportarToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExportarToolStripButton1.Click
        ' A folder is chosen rather than a file, because the file name is always built by
        ' oDDJJF2002 from the period's year and month.
        Dim saveDlg As FolderBrowserDialog = New FolderBrowserDialog
        Try
            ' A failure to preset the Documents folder is ignored, and the dialog opens on its
            ' default path.
            saveDlg.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Catch ex As Exception

        End Try
        Dim nombre_archivo_TXT As String
        ' Any result other than Cancel is taken as confirmation.
        If saveDlg.ShowDialog() <> DialogResult.Cancel Then
            nombre_archivo_TXT = saveDlg.SelectedPath & "\" & oDDJJF2002.NOMBRE_ARCHIVO_PERCEPCIONES_SUFRIDAS_TXT(GetAnioPeriodo(periodo), GetMesPeriodo(periodo))
            oDDJJF2002.EXPORTAR_PERCEPCIONES_SUFRIDAS_CSV(dtPercepciones, nombre_archivo_TXT)
            MessageBox.Show("Proceso concluído." & vbCrLf & vbCrLf & "Se ha generado el archivo " & nombre_archivo_TXT & ".", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub ImpresoraToolStripButton_Click(sender As Object, e As EventArgs) Handles ImpresoraToolStripButton.Click
        Dim Reporte As New cListados_movimientos_percepciones_sufridas_IVA
        ' Points the report's first data source at the configured server and database before
        ' VerifyDatabase checks it; the report then runs its own query using the parameters set
        ' below.
        Reporte.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, INTEGRATED_SECURITY)
        Reporte.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        Reporte.VerifyDatabase()

        Reporte.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        Reporte.SetParameterValue("ANIO", GetAnioPeriodo(periodo))
        Reporte.SetParameterValue("MES", GetMesPeriodo(periodo))
        Reporte.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)

        frmReportesViewer.crv.ReportSource = Reporte
        frmReportesViewer.Text = Me.Text
        ' ShowDialog blocks until the viewer closes, so the report is closed and disposed only
        ' after the user has finished with it.
        frmReportesViewer.ShowDialog()
        Reporte.Close()
        Reporte.Dispose()
    End Sub
    Private Sub ExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExcelToolStripButton.Click
        Dim launch_file As Boolean = True
        Dim nombre_archivo_XLSX As String = ""

        ' Default name is PERCEPCIONES_IVA_PAGADAS_ followed by the year, a hyphen and the month
        ' taken from periodo; the user may change it in the dialog.
        nombre_archivo_XLSX = "PERCEPCIONES_IVA_PAGADAS_" & GetAnioPeriodo(periodo) & "-" & GetMesPeriodo(periodo)

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombre_archivo_XLSX
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        If SaveDlg.ShowDialog() <> DialogResult.Cancel Then
            nombre_archivo_XLSX = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            ' --> Crear Libro de Excel
            Dim objLibro As Microsoft.Office.Interop.Excel.Application
            Dim objHoja As Microsoft.Office.Interop.Excel.Worksheet
            Dim objRango As Microsoft.Office.Interop.Excel.Range
            Dim objWB As Microsoft.Office.Interop.Excel.Workbook

            ' Starts a new Excel instance through COM, so Excel must be installed on the machine.
            objLibro = New Microsoft.Office.Interop.Excel.Application

            ' Turns off Excel prompts so that SaveAs overwrites an existing file without asking.
            objLibro.DisplayAlerts = False
            objWB = objLibro.Workbooks.Add
            objHoja = CType(objWB.Sheets(1), Microsoft.Office.Interop.Excel.Worksheet)

            objHoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            objHoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) & " - " & oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) & " - " & oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))
            ' The leading apostrophe makes Excel store the CUIT as text instead of converting it
            ' to a number.
            objHoja.Cells(3, 1) = "'CUIT: " & oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
            objHoja.Cells(5, 1) = "LISTADO DE PERCEPCIONES IVA PAGADAS"
            objHoja.Range(objHoja.Cells(5, 1), objHoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            objHoja.Cells(7, 1) = "PERIODO: " & periodo
            objHoja.Range(objHoja.Cells(7, 1), objHoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Headers go in row 9 and records start in row 10; with 3 records the data fills rows
            ' 10 to 12 and the total goes in row 13.
            Dim FILA_CABECERA As Integer = 9
            For II = 0 To dtEncabezadoXLSX.Rows.Count - 1
                objHoja.Cells(FILA_CABECERA, II + 1) = dtEncabezadoXLSX.Rows(II)("leyenda")
            Next


            objRango = objHoja.Range(objHoja.Cells(FILA_CABECERA, 1), objHoja.Cells(FILA_CABECERA, dtEncabezadoXLSX.Rows.Count))

            Dim border As Microsoft.Office.Interop.Excel.Border

            With objRango
                .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                border = objRango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                border = objRango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            End With


            For FX = 0 To dtPercepciones.Rows.Count - 1
                For CX = 0 To dtEncabezadoXLSX.Rows.Count - 1
                    ' Copies values by column name, so every CAMPO in dtEncabezadoXLSX must exist
                    ' in dtPercepciones or this line throws.
                    objHoja.Cells(FILA_CABECERA + 1 + FX, CX + 1) = dtPercepciones.Rows(FX)(dtEncabezadoXLSX.Rows(CX)("campo").ToString)
                Next
            Next
            For CX = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If CBool(dtEncabezadoXLSX.Rows(CX)("totaliza")) Then
                    ' The R1C1 formula is relative to the total cell: with 3 records, in row 13,
                    ' R[-3]C:R[-1]C sums rows 10 to 12 of the same column.
                    objHoja.Range(objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count + 1, CX + 1), objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count + 1, CX + 1)).FormulaR1C1 = "=SUM(R[-" & CStr(dtPercepciones.Rows.Count) & "]C:R[-1]C)"
                    objHoja.Range(objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count + 1, CX + 1), objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count + 1, CX + 1)).NumberFormat = dtEncabezadoXLSX.Rows(CX)("formato").ToString
                End If
            Next

            For CX = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(CX)("formato").ToString <> "" Then
                    ' Formats only the data rows; the total cell got its own format above.
                    objHoja.Range(objHoja.Cells(FILA_CABECERA + 1, CX + 1), objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count, CX + 1)).NumberFormat = dtEncabezadoXLSX.Rows(CX)("formato").ToString
                End If
            Next

            For CX = 0 To dtEncabezadoXLSX.Rows.Count - 1
                If dtEncabezadoXLSX.Rows(CX)("alineado").ToString = "DERECHA" Then
                    ' Right-aligns from the header through the last data row; the total row is not
                    ' included in this range.
                    objHoja.Range(objHoja.Cells(FILA_CABECERA, CX + 1), objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count, CX + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' Draws a line under the last data row, which separates the records from the total
            ' row.
            border = objHoja.Range(objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count, 1), objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count, dtEncabezadoXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            border.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            border.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            ' AutoFit covers every column of the sheet from the header row down to the total row,
            ' so the wide title lines in rows 1 to 7 do not set the widths.
            objHoja.Range(objHoja.Cells(FILA_CABECERA, 1), objHoja.Cells(FILA_CABECERA + dtPercepciones.Rows.Count + 1, objHoja.Columns.Count)).Columns.AutoFit()

            Me.Cursor = Cursors.Default

            Try
                ' If saving fails, the error is shown and launch_file stays False, so the file is
                ' not opened.
                objWB.SaveAs(nombre_archivo_XLSX)
                launch_file = True
            Catch ex As Exception
                launch_file = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End Try

            ' The workbook is closed and Excel quit whether or not the save succeeded, so a failed
            ' save does not leave the Excel instance open.
            objWB.Close()

            objLibro.Quit()
            objLibro = Nothing

            If launch_file = True Then
                ' Opens the saved workbook with the program Windows associates with .XLSX files.
                Process.Start(nombre_archivo_XLSX)
            End If
            ProcesandoToolStripStatusLabel.Text = ""

        End If


    End Sub
    Private Sub SalirToolStripButton_Click(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        ' Shares the close logic with the cmdSalir button.
        cmdSalir_Click(sender, e)
    End Sub
    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
End Class
