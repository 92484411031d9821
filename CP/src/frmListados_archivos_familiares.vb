' Lets the user pull the family-member listing of the current company in three ways: a separate
' on-screen form, a report shown in the shared report viewer, or an Excel workbook built cell by
' cell from a SQL query. Each of the three toolbar actions first passes the same permission check
' and stops silently if it returns False. The report and the workbook both take the company's
' name, address and CUIT from oTABLA_CUIT for REGISTRO_CUIT.
Imports Microsoft.Office.Interop
Public Class frmListados_archivos_familiares

    Private Sub frmListadosPersonal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub PantallaToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PantallaToolStripButton.Click

        If Not ((oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - FAMILIARES"))) Then
            Exit Sub
        End If

        ' Modal display followed by Dispose, so the next click gets a fresh default instance of
        ' that form instead of reusing a disposed one.
        With frmListados_archivos_familiares_pantalla
            .ShowDialog()
            .Dispose()
        End With

    End Sub

    Private Sub ImpresoraToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraToolStripButton.Click

        If Not ((oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - FAMILIARES"))) Then
            Exit Sub
        End If

        ImprimirNoAgrupado()

    End Sub

    Private Sub ImprimirNoAgrupado()
        Me.Cursor = Cursors.WaitCursor


        'lista de NO AGRUPADOS
        Dim rpt As New crListados_archivos_familiares
        ' The report's first data source is pointed at the configured server and database before
        ' Refresh and VerifyDatabase run against it.
        rpt.DataSourceConnections.Item(0).SetConnection(SERVIDOR_INSTANCIA_SQLSERVER, NOMBRE_BASE_DATOS, False)
        rpt.DataSourceConnections.Item(0).SetLogon(LOGIN_NAME_SQLSERVER, PASSWORD_SQLSERVER)
        rpt.Refresh()
        rpt.VerifyDatabase()


        ' Header parameters are filled after the data refresh, with the company fields looked up
        ' for the current REGISTRO_CUIT.
        rpt.SetParameterValue("NOMBRE_EMPRESA", oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT))
        rpt.SetParameterValue("DIRECCION_EMPRESA", oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT))
        rpt.SetParameterValue("CUIT_EMPRESA", oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT))
        rpt.SetParameterValue("REGISTRO_CUIT", REGISTRO_CUIT)
        rpt.SetParameterValue("NOMBRE_SOFTWARE", Application.ProductName)


        frmReportesViewer.crv.ReportSource = rpt
        frmReportesViewer.Text = Me.Text
        ' Show is non-modal, so the cursor is restored as soon as the viewer opens, not when it is
        ' closed.
        frmReportesViewer.Show()


        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ExcelToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click

        If Not ((oSeguridad.IMPRIMIR(USUARIO, "SUELDOS Y JORNALES", "LISTADOS", "PERSONAL - FAMILIARES"))) Then
            Exit Sub
        End If

        ExportarExcelNoAgrupado()

    End Sub

    Private Sub ExportarExcelNoAgrupado()
        Dim bLogico As Boolean
        Dim sArchivo As String = ""

        sArchivo = "FAMILIARES"


        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sArchivo
        SaveDlg.InitialDirectory = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

        ' Any result other than Cancel goes on with the export.
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            sArchivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim XL As New Excel.Application
            Dim WB As Excel.Workbook = XL.Workbooks.Add
            Dim aHoja As Excel.Worksheet = WB.Worksheets.Item(1)

            aHoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            aHoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            aHoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            aHoja.Cells(5, 1) = "FAMILIARES"
            aHoja.Range(aHoja.Cells(5, 1), aHoja.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle


            ' Row 6 holds the column headings and data starts on row 7, below the company block in
            ' rows 1 to 3 and the title in row 5.
            Dim filaInicial As Integer = 6

            ' Recorremos los Registros obtenidos con el DataAdapter
            Dim dt As New DataTable


            Using ConexionSQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                ConexionSQL.Open()
                ' The filter and ordering are appended as text, so the base SQL must end where a
                ' WHERE clause can follow and must include SJ_TABLA_LEGAJOS; only family members
                ' of active records are listed, sorted by name.
                Dim consulta As String = oSJ_TABLA_LEGAJOS_FAMILIARES.SQL & " WHERE SJ_TABLA_LEGAJOS.ACTIVO = 1 ORDER BY SJ_TABLA_LEGAJOS_FAMILIARES.NOMBRE"
                Using Adaptador As New SqlClient.SqlDataAdapter(consulta, ConexionSQL)
                    Adaptador.Fill(dt)
                End Using
            End Using

            ' coloco los titulos
            For col As Integer = 0 To dt.Columns.Count - 1
                ' Headings are the query's column names in query order, so the sheet layout
                ' follows the SELECT list.
                aHoja.Cells(filaInicial, col + 1) = dt.Columns(col).ColumnName

            Next

            ' las lineas horizontales
            With aHoja.Range(aHoja.Cells(filaInicial, 1), aHoja.Cells(filaInicial, dt.Columns.Count))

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


            ' Pasamos el resto de las columnas de la grilla
            For r As Integer = 0 To dt.Rows.Count - 1

                For c As Integer = 0 To dt.Columns.Count - 1
                    ' Data row r lands on sheet row filaInicial + 1 + r, so with three rows they
                    ' fill rows 7, 8 and 9.
                    aHoja.Cells(filaInicial + 1 + r, c + 1) = dt.Rows(r)(dt.Columns(c).ColumnName)
                Next
            Next

            ' The last data row is filaInicial + Rows.Count, for example 6 + 3 = 9; with no rows
            ' this draws the line under the heading row instead.
            With aHoja.Range(aHoja.Cells(filaInicial + dt.Rows.Count, 1), _
                             aHoja.Cells(filaInicial + dt.Rows.Count, dt.Columns.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            aHoja.Range(aHoja.Cells(filaInicial, 1), aHoja.Cells(filaInicial + dt.Rows.Count, aHoja.Columns.Count)).Columns.AutoFit()

            Me.Cursor = Cursors.Default


            ' A failed save only shows the error; the workbook is still closed unsaved and Excel
            ' is quit below.
            Try
                WB.SaveAs(sArchivo)
                bLogico = True
            Catch ex As Exception
                bLogico = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            WB.Close(False)
            XL.Quit()

            XL = Nothing


            ' This message appears whether or not the save succeeded.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If bLogico Then
                ' Only a successfully saved file is opened, using the application associated with
                ' its extension.
                System.Diagnostics.Process.Start(sArchivo)
            End If

        End If

    End Sub

    ''' <summary>
    ''' The exit button and the toolbar exit button both simply close the form.
    ''' </summary>
    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

End Class
