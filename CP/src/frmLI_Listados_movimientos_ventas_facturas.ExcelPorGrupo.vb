' Exports invoice-sales listings to an Excel workbook with one worksheet per checked item of a
' ListView, grouped by VAT condition, province, client or sale condition. The four methods follow
' the same steps. Each checks that at least one item is checked and asks for a destination through
' SaveDlg. It then starts Excel through COM interop and, for each checked item, runs the base
' query of oLI_VENTAS_FACTURAS filtered by the registered CUIT, the item's key and the date range,
' passing the DataTable to oExportarExcel.Imprimir. Finally it saves, closes and quits Excel, and
' opens the saved file. All of them share the form's date text boxes, SaveDlg, the status label
' and the cursor.
Imports System.Data.SqlClient
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

Partial Public Class frmLI_Listados_movimientos_ventas_facturas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the workbook grouped by VAT condition: each checked row of lvCondicionIVA gives one
    ''' sheet, with SubItems(1) as the filter value and SubItems(2) as the sheet caption.
    ''' </summary>
    Private Sub Excel_por_condicion_iva()

        ' Stops before any dialog or Excel process is created, so an empty selection costs nothing
        ' and leaves no file.
        If lvCondicionIVA.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione la condición de IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Tells the final step whether to open the file; it only turns False when SaveAs fails.
        Dim abrir As Boolean = True

        Dim DESTINO As String = ""
        DESTINO = "FACTURACION POR CONDICION IVA"

        ' With DefaultExt set, a name typed without an extension gets .XLSX appended by the
        ' dialog.
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = DESTINO
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        'valida que escriba o carge un archivo existente y no cancele el dialogo
        If SaveDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

            ' From here on DESTINO is the full path chosen by the user, not the suggested default
            ' name.
            DESTINO = SaveDlg.FileName

            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            ' Each call starts its own Excel instance, which the code later closes and quits on
            ' both the success path and the error path.
            Dim oEXCEL As Microsoft.Office.Interop.Excel.Application
            oEXCEL = New Microsoft.Office.Interop.Excel.Application
            Dim oLIBRO As Microsoft.Office.Interop.Excel.Workbook
            oLIBRO = oEXCEL.Workbooks.Add

            ' Suppresses Excel prompts, so SaveAs over an existing file overwrites it without
            ' asking and Close does not stop for confirmation.
            oEXCEL.DisplayAlerts = False

            Dim oHOJA As Microsoft.Office.Interop.Excel.Worksheet

            ' Everything that can fail while filling sheets (date parsing, SQL, export) sits
            ' inside this Try, so the Catch can release Excel before the error propagates.
            Try
            For x = 0 To lvCondicionIVA.CheckedItems.Count - 1

                Dim oitem As ListViewItem = lvCondicionIVA.CheckedItems(x)

                ' Worksheets is 1-based, so item x goes on sheet x + 1. Sheets the new workbook
                ' already has are reused, and further ones are added after the previous sheet (the
                ' second positional argument of Add is After). For example, with three checked
                ' items and one default sheet, x = 0 reuses sheet 1, x = 1 adds after sheet 1, and
                ' x = 2 adds after sheet 2. Default sheets beyond the checked count stay in the
                ' workbook.
                If oLIBRO.Worksheets.Count >= x + 1 Then
                    oHOJA = oLIBRO.Worksheets(x + 1)
                Else
                    oHOJA = oLIBRO.Worksheets.Add(, oLIBRO.Worksheets(x))
                End If

                ' Sheets are named by position ("1", "2", …), so the item's text appears only in
                ' the caption passed to Imprimir.
                oHOJA.Name = (x + 1).ToString

                Dim oDT As New DataTable

                ' A fresh connection is made for each checked item and disposed at the end of the
                ' iteration. Fill opens and closes it on its own.
                Using cn_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    ' The filter clauses are appended to the shared base SELECT, so that statement
                    ' must not already end in a WHERE or ORDER BY. Rows come ordered by date, then
                    ' by record.
                    Using da As New SqlClient.SqlDataAdapter(GalteMex.oLI_VENTAS_FACTURAS.SQL + " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_VENTAS_FACTURAS.TIPO_CONDICION_IVA = @TIPO_CONDICION_IVA AND LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO", cn_sqlserver)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@TIPO_CONDICION_IVA", oitem.SubItems(1).Text)
                        ' Date.Parse reads the text box with the current culture. A text that does
                        ' not parse throws inside the Try and takes the cleanup-and-rethrow path.
                        ' Both bounds are sent as yyyyMMdd strings and both are inclusive.
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(Date.Parse(txtFecha_desde.Text), "yyyyMMdd"))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(Date.Parse(txtFecha_hasta.Text), "yyyyMMdd"))
                        da.Fill(oDT)
                    End Using
                End Using

                ' Writes the fetched rows into this sheet along with a fixed title, the item's
                ' caption and a "DESDE … - HASTA …" line built from the raw text box contents.
                oExportarExcel.Imprimir(oHOJA, "LISTADOS DE FACTURACION POR CONDICION DE IVA", oitem.SubItems(2).Text, "DESDE: " + txtFecha_desde.Text + " - HASTA: " + txtFecha_hasta.Text, oDT)

            Next
            Catch
                ' Restores the UI, discards the unsaved workbook and quits Excel before rethrowing
                ' the original exception to the caller unchanged.
                Me.Cursor = Cursors.Default
                ProcesandoToolStripStatusLabel.Text = ""
                oLIBRO.Close(False)
                oEXCEL.Quit()
                Throw
            End Try

            ' Runs only when every sheet was filled without error.
            Me.Cursor = Cursors.Default
            Try
                ' A failure here, such as a locked file or a bad path, is reported to the user
                ' rather than thrown, and Excel is still closed below.
                oLIBRO.SaveAs(DESTINO)
                abrir = True
            Catch ex As Exception
                ' Keeps Process.Start from trying to open a file that was not written.
                abrir = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Excel is closed and quit whether or not the save succeeded. Setting oEXCEL to
            ' Nothing drops this method's reference to the COM object.
            oLIBRO.Close()
            oEXCEL.Quit()
            oEXCEL = Nothing

            'abre en el excel el archivo generado
            If abrir Then Process.Start(DESTINO)

            ' Cleared only after the file has been handed to its associated program.
            ProcesandoToolStripStatusLabel.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Same flow as the VAT-condition export, but grouped by province from lvPorProvincia:
    ''' SubItems(1) is the province code sent as the filter and SubItems(2) is the sheet caption.
    ''' The empty-selection message text is the same as in the VAT method.
    ''' </summary>
    Private Sub Excel_por_provincia()

        If lvPorProvincia.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione la condición de IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim abrir As Boolean = True

        Dim DESTINO As String = ""
        DESTINO = "FACTURACION POR PROVINCIA"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = DESTINO
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        'valida que escriba o carge un archivo existente y no cancele el dialogo
        If SaveDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

            DESTINO = SaveDlg.FileName

            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim oEXCEL As Microsoft.Office.Interop.Excel.Application
            oEXCEL = New Microsoft.Office.Interop.Excel.Application
            Dim oLIBRO As Microsoft.Office.Interop.Excel.Workbook
            oLIBRO = oEXCEL.Workbooks.Add

            oEXCEL.DisplayAlerts = False

            Dim oHOJA As Microsoft.Office.Interop.Excel.Worksheet

            Try
            For x = 0 To lvPorProvincia.CheckedItems.Count - 1

                Dim oitem As ListViewItem = lvPorProvincia.CheckedItems(x)

                ' Same sheet reuse rule: sheet x + 1 if it exists, otherwise a new sheet after
                ' sheet x.
                If oLIBRO.Worksheets.Count >= x + 1 Then
                    oHOJA = oLIBRO.Worksheets(x + 1)
                Else
                    oHOJA = oLIBRO.Worksheets.Add(, oLIBRO.Worksheets(x))
                End If

                oHOJA.Name = (x + 1).ToString

                Dim oDT As New DataTable

                Using cn_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    ' The multi-line string literal keeps its line breaks, which SQL Server treats
                    ' as plain whitespace, so the clauses behave as in the single-line queries.
                    Using da As New SqlClient.SqlDataAdapter(GalteMex.oLI_VENTAS_FACTURAS.SQL + " 
               WHERE 
               LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND 
               LI_VENTAS_FACTURAS.CODIGO_PROVINCIA = @CODIGO_PROVINCIA AND 
               LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND 
               LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA 
               ORDER 
               BY LI_VENTAS_FACTURAS.FECHA, 
               LI_VENTAS_FACTURAS.REGISTRO", cn_sqlserver)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                        ' The province code is passed as text taken from the ListView, whatever
                        ' the column's type.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO_PROVINCIA", oitem.SubItems(1).Text)
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(Date.Parse(txtFecha_desde.Text), "yyyyMMdd"))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(Date.Parse(txtFecha_hasta.Text), "yyyyMMdd"))
                        da.Fill(oDT)
                    End Using
                End Using

                ' Only the title text and the source of the caption differ from the VAT-condition
                ' export.
                oExportarExcel.Imprimir(oHOJA, "LISTADOS DE FACTURACION POR PROVINCIA", oitem.SubItems(2).Text, "DESDE: " + txtFecha_desde.Text + " - HASTA: " + txtFecha_hasta.Text, oDT)

            Next
            Catch
                Me.Cursor = Cursors.Default
                ProcesandoToolStripStatusLabel.Text = ""
                oLIBRO.Close(False)
                oEXCEL.Quit()
                Throw
            End Try

            Me.Cursor = Cursors.Default
            Try
                oLIBRO.SaveAs(DESTINO)
                abrir = True
            Catch ex As Exception
                abrir = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            oLIBRO.Close()
            oEXCEL.Quit()
            oEXCEL = Nothing

            'abre en el excel el archivo generado
            If abrir Then Process.Start(DESTINO)

            ProcesandoToolStripStatusLabel.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Grouped by client from lvPersonas: SubItems(2) and SubItems(4) identify the client by
    ''' document type and number, and the caption joins SubItems(1), SubItems(3) and SubItems(4).
    ''' </summary>
    Private Sub Excel_por_cliente()

        ' The same empty-selection guard, with its own message.
        If lvPersonas.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione los clientes.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim abrir As Boolean = True

        Dim DESTINO As String = ""
        DESTINO = "FACTURACION POR CLIENTE"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = DESTINO
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        'valida que escriba o carge un archivo existente y no cancele el dialogo
        If SaveDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

            DESTINO = SaveDlg.FileName

            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim oEXCEL As Microsoft.Office.Interop.Excel.Application
            oEXCEL = New Microsoft.Office.Interop.Excel.Application
            Dim oLIBRO As Microsoft.Office.Interop.Excel.Workbook
            oLIBRO = oEXCEL.Workbooks.Add

            oEXCEL.DisplayAlerts = False

            Dim oHOJA As Microsoft.Office.Interop.Excel.Worksheet

            Try
            For x = 0 To lvPersonas.CheckedItems.Count - 1

                Dim oitem As ListViewItem = lvPersonas.CheckedItems(x)

                ' Same 1-based sheet placement as in the other exports.
                If oLIBRO.Worksheets.Count >= x + 1 Then
                    oHOJA = oLIBRO.Worksheets(x + 1)
                Else
                    oHOJA = oLIBRO.Worksheets.Add(, oLIBRO.Worksheets(x))
                End If

                oHOJA.Name = (x + 1).ToString

                Dim oDT As New DataTable


                Using cn_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    ' Unlike the other exports, the form-level SQL_WHERE text is inserted verbatim
                    ' after AND. It must therefore hold a complete boolean condition over the same
                    ' query, and its content applies to every client sheet alike.
                    Dim SQL As String = GalteMex.oLI_VENTAS_FACTURAS.SQL + " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_VENTAS_FACTURAS.TIPO_DOCUMENTO = @TIPO_DOCUMENTO AND LI_VENTAS_FACTURAS.NUMERO_DOCUMENTO = @NUMERO_DOCUMENTO AND LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA AND " + SQL_WHERE + " ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO"
                    ' The statement is built once into SQL before the adapter is created, so the
                    ' appended SQL_WHERE is part of the command text sent to the server.
                    Using da As New SqlClient.SqlDataAdapter(SQL, cn_sqlserver)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                        ' A client is matched by the pair of document type and document number,
                        ' not by a single key.
                        da.SelectCommand.Parameters.AddWithValue("@TIPO_DOCUMENTO", oitem.SubItems(2).Text)
                        da.SelectCommand.Parameters.AddWithValue("@NUMERO_DOCUMENTO", oitem.SubItems(4).Text)
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(Date.Parse(txtFecha_desde.Text), "yyyyMMdd"))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(Date.Parse(txtFecha_hasta.Text), "yyyyMMdd"))
                        da.Fill(oDT)
                    End Using
                End Using

                ' The caption becomes SubItems(1) - SubItems(3) SubItems(4). For example, items
                ' "A", "B" and "C" in those positions give "A - B C".
                oExportarExcel.Imprimir(oHOJA, "LISTADOS DE FACTURACION POR CLIENTE", oitem.SubItems(1).Text + " - " + oitem.SubItems(3).Text + " " + oitem.SubItems(4).Text, "DESDE: " + txtFecha_desde.Text + " - HASTA: " + txtFecha_hasta.Text, oDT)

            Next
            Catch
                ' Same cleanup and rethrow as in the other exports, so a failing query for any
                ' client leaves no Excel instance open from this call.
                Me.Cursor = Cursors.Default
                ProcesandoToolStripStatusLabel.Text = ""
                oLIBRO.Close(False)
                oEXCEL.Quit()
                Throw
            End Try

            ' Save, close, quit and open follow the same order and error handling as in the
            ' VAT-condition export.
            Me.Cursor = Cursors.Default
            Try
                oLIBRO.SaveAs(DESTINO)
                abrir = True
            Catch ex As Exception
                abrir = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            oLIBRO.Close()
            oEXCEL.Quit()
            oEXCEL = Nothing

            'abre en el excel el archivo generado
            If abrir Then Process.Start(DESTINO)

            ProcesandoToolStripStatusLabel.Text = ""

        End If

    End Sub
    ''' <summary>
    ''' Grouped by sale condition from lvCondicionVenta: SubItems(1) is the CONDICION_VENTA filter
    ''' value and SubItems(2) the caption. The rest matches the VAT-condition export, including the
    ''' wording of the empty-selection message.
    ''' </summary>
    Private Sub Excel_por_condicion_venta()

        If lvCondicionVenta.CheckedItems.Count = 0 Then
            MessageBox.Show("Seleccione la condición de IVA.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim abrir As Boolean = True

        Dim DESTINO As String = ""
        DESTINO = "FACTURACION POR CONDICION DE VENTA"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = DESTINO
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        'valida que escriba o carge un archivo existente y no cancele el dialogo
        If SaveDlg.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then

            DESTINO = SaveDlg.FileName

            ProcesandoToolStripStatusLabel.Text = "Procesando..."
            Me.Cursor = Cursors.WaitCursor

            Dim oEXCEL As Microsoft.Office.Interop.Excel.Application
            oEXCEL = New Microsoft.Office.Interop.Excel.Application
            Dim oLIBRO As Microsoft.Office.Interop.Excel.Workbook
            oLIBRO = oEXCEL.Workbooks.Add

            oEXCEL.DisplayAlerts = False

            Dim oHOJA As Microsoft.Office.Interop.Excel.Worksheet

            Try
            For x = 0 To lvCondicionVenta.CheckedItems.Count - 1

                Dim oitem As ListViewItem = lvCondicionVenta.CheckedItems(x)

                ' One sheet per checked row, placed and named by position as in the other three
                ' methods.
                If oLIBRO.Worksheets.Count >= x + 1 Then
                    oHOJA = oLIBRO.Worksheets(x + 1)
                Else
                    oHOJA = oLIBRO.Worksheets.Add(, oLIBRO.Worksheets(x))
                End If

                oHOJA.Name = (x + 1).ToString

                Dim oDT As New DataTable

                Using cn_sqlserver As New SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                    ' Differs from the VAT query only in filtering on CONDICION_VENTA.
                    Using da As New SqlClient.SqlDataAdapter(GalteMex.oLI_VENTAS_FACTURAS.SQL + " WHERE LI_VENTAS_FACTURAS.REGISTRO_CUIT = @REGISTRO_CUIT AND LI_VENTAS_FACTURAS.CONDICION_VENTA = @CONDICION_VENTA AND LI_VENTAS_FACTURAS.FECHA >= @FECHA_DESDE AND LI_VENTAS_FACTURAS.FECHA <= @FECHA_HASTA ORDER BY LI_VENTAS_FACTURAS.FECHA, LI_VENTAS_FACTURAS.REGISTRO", cn_sqlserver)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.Module1.REGISTRO_CUIT)
                        da.SelectCommand.Parameters.AddWithValue("@CONDICION_VENTA", oitem.SubItems(1).Text)
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_DESDE", Format(Date.Parse(txtFecha_desde.Text), "yyyyMMdd"))
                        da.SelectCommand.Parameters.AddWithValue("@FECHA_HASTA", Format(Date.Parse(txtFecha_hasta.Text), "yyyyMMdd"))
                        da.Fill(oDT)
                    End Using
                End Using

                ' Each checked sale condition gets its own sheet, even if the query returns no
                ' rows for it.
                oExportarExcel.Imprimir(oHOJA, "LISTADOS DE FACTURACION POR CONDICION DE VENTA", oitem.SubItems(2).Text, "DESDE: " + txtFecha_desde.Text + " - HASTA: " + txtFecha_hasta.Text, oDT)

            Next
            Catch
                ' The exception is rethrown after cleanup, so the caller sees it and no file is
                ' saved.
                Me.Cursor = Cursors.Default
                ProcesandoToolStripStatusLabel.Text = ""
                oLIBRO.Close(False)
                oEXCEL.Quit()
                Throw
            End Try

            Me.Cursor = Cursors.Default
            Try
                ' If saving fails, the error message is shown and the file is not opened, but
                ' Excel is still shut down.
                oLIBRO.SaveAs(DESTINO)
                abrir = True
            Catch ex As Exception
                abrir = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            oLIBRO.Close()
            oEXCEL.Quit()
            oEXCEL = Nothing

            'abre en el excel el archivo generado
            If abrir Then Process.Start(DESTINO)

            ProcesandoToolStripStatusLabel.Text = ""

        End If

    End Sub

End Class
