' Exports the active employees of the current REGISTRO_CUIT to a new Excel workbook through Office
' interop, with one worksheet for each convenio checked in lvConvenios. Each sheet gets a company
' header from oTABLA_CUIT and a title block. Its column headings come from the "leyenda" values in
' dtColumnasXLSX, and the data cells are filled by reading each row's "campo" field from a SQL
' query filtered by that convenio's code. The user picks a path, the workbook is saved there,
' Excel is shut down, and the saved file is opened.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports GalteMex


Partial Public Class frmListados_archivos_personal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only if the user confirms the save dialog, and reads the form's SaveDlg, lvConvenios,
    ''' dtColumnasXLSX, oTABLA_CUIT, REGISTRO_CUIT and CADENA_CONEXION_SQLSERVER.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoConvenio()
        Dim bAbrirExcel As Boolean

        Dim sTitulo As String = ""

        sTitulo = "PADRON - AGRUPADO POR CONVENIO"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = sTitulo

        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        ' Any result other than Cancel goes ahead; sTitulo then holds the full chosen path and no
        ' longer the default file name.
        If SaveDlg.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            sTitulo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor
            Dim appExcel As New Microsoft.Office.Interop.Excel.Application()
            Dim libro As Microsoft.Office.Interop.Excel.Workbook = appExcel.Workbooks.Add
            Dim hoja As Microsoft.Office.Interop.Excel.Worksheet

            Try
            With libro

                ' Sheets follow the order of the checked items, so the first checked convenio goes
                ' on the first sheet, named "Hoja 0" because x starts at zero.
                For x As Integer = 0 To lvConvenios.CheckedItems.Count - 1
                    Dim subfila As ListViewItem = lvConvenios.CheckedItems(x)

                    ' Reuses the sheets a new workbook already has. Once those run out,
                    ' Worksheets(x), the 1-based sheet just before position x + 1, is passed as
                    ' the After argument, so each new sheet is appended at the end.
                    If libro.Worksheets.Count >= x + 1 Then
                        hoja = libro.Worksheets(x + 1)
                    Else
                        hoja = libro.Worksheets.Add(, libro.Worksheets(x), , )
                    End If

                    hoja.Name = "Hoja " & x.ToString.Trim

                    hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                    hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                    hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                    hoja.Cells(5, 1) = "PADRON"
                    hoja.Range(hoja.Cells(5, 1), hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    hoja.Cells(6, 1) = "AGRUPADO POR CONVENIO"
                    hoja.Range(hoja.Cells(6, 1), hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
                    hoja.Cells(7, 1) = "CONVENIO: " & subfila.SubItems(1).Text & " - " & subfila.SubItems(2).Text
                    hoja.Range(hoja.Cells(7, 1), hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                    ' Row 8 holds the column headings, and data starts on row 9.
                    Dim iFilaActual As Integer = 8

                    For y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        hoja.Cells(iFilaActual, y + 1) = dtColumnasXLSX.Rows(y).Item("leyenda")
                    Next

                    ' The heading row gets top and bottom borders across as many columns as
                    ' dtColumnasXLSX has rows, one column per configured field.
                    With hoja.Range(hoja.Cells(iFilaActual, 1), hoja.Cells(iFilaActual, dtColumnasXLSX.Rows.Count))
                        .VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop
                        With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                        End With
                        With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                            .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                            .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                        End With
                    End With

                    Dim dtDatos As New DataTable

                    Using cnSQLSERVER As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                        cnSQLSERVER.Open()
                        ' Each employee row carries lookup descriptions plus CECE and FAECYS
                        ' flags, set to 1 when a matching row exists in those tables and 0
                        ' otherwise. The filter on SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO sits in
                        ' WHERE, so employees whose category has no match are dropped despite the
                        ' LEFT JOIN. Rows are sorted by NOMBRE.
                        Dim sSQLSTRING As String = "" _
                        & "      SELECT SJ_TABLA_LEGAJOS.*, " _
                        & "      LTRIM(STR(SJ_TABLA_LEGAJOS.LEGAJO)) + ' ' + SJ_TABLA_LEGAJOS.CUIL + ' ' + SJ_TABLA_LEGAJOS.NOMBRE AS TEXTO_BUSCAR, " _
                        & "      SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, " _
                        & "      SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, " _
                        & "      SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, " _
                        & "      SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, " _
                        & "      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, " _
                        & "      SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, " _
                        & "      SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, " _
                        & "      SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, " _
                        & "      SJ_TABLA_LISTAS_ACREDITACION.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, " _
                        & "      SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO," _
                        & "      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS CECE," _
                        & "      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS FAECYS" _
                        & "      FROM SJ_TABLA_LEGAJOS " _
                        & "      LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO " _
                        & "      LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO " _
                        & "      LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL " _
                        & "      LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_PROVINCIA " _
                        & "      LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA " _
                        & "      LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_TABLA_LEGAJOS.CODIGO_PARTICION " _
                        & "      LEFT JOIN SJ_TABLA_LISTAS_ACREDITACION ON SJ_TABLA_LISTAS_ACREDITACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_LISTAS_ACREDITACION.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_LISTA_ACREDITACION " _
                        & "      LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION " _
                        & "      LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA " _
                        & "      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO " _
                        & "WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO = @CODIGO_CONVENIO " _
                        & "ORDER BY NOMBRE"
                        ' A new connection and query run for every checked convenio; Using closes
                        ' the connection before the cells are written.
                        Using adSQLSERVER As New SqlClient.SqlDataAdapter(sSQLSTRING, cnSQLSERVER)
                            adSQLSERVER.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            adSQLSERVER.SelectCommand.Parameters.AddWithValue("@CODIGO_CONVENIO", subfila.SubItems(1).Text)
                            adSQLSERVER.Fill(dtDatos)
                        End Using
                    End Using

                    For y As Integer = 0 To dtDatos.Rows.Count - 1
                        For z As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                            ' Data row y goes to sheet row iFilaActual + 1 + y. If a "campo" value
                            ' does not name a column of the query result, Item throws, and the
                            ' Catch block below handles it.
                            hoja.Cells(iFilaActual + 1 + y, z + 1) = dtDatos.Rows(y).Item(dtColumnasXLSX.Rows(z).Item("campo").ToString)
                        Next
                    Next

                    ' Draws a line under the last data row. For example, with 3 employees the data
                    ' fills rows 9 to 11, so the border goes under row 11. With no employees it
                    ' lands on the heading row, which already has one.
                    With hoja.Range(hoja.Cells(iFilaActual + dtDatos.Rows.Count, 1), hoja.Cells(iFilaActual + dtDatos.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                        .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
                    End With

                    ' Auto-fits every sheet column across the heading and data rows only, so the
                    ' header block in rows 1 to 7 does not widen the columns.
                    hoja.Range(hoja.Cells(iFilaActual, 1), hoja.Cells(iFilaActual + dtDatos.Rows.Count, hoja.Columns.Count)).Columns.AutoFit

                Next

            End With
            Catch
                ' If anything fails while the sheets are being built, the workbook is closed
                ' without saving and Excel is quit. The cursor is then restored and the exception
                ' is rethrown to the caller, so nothing is saved or opened.
                libro.Close(False)
                appExcel.Quit()
                appExcel = Nothing
                Me.Cursor = Cursors.Default
                Throw
            End Try

            Me.Cursor = Cursors.Default


            Try
                ' A failed save is reported to the user instead of propagating, and it stops the
                ' file from being opened afterwards.
                libro.SaveAs(sTitulo)
                bAbrirExcel = True

            Catch ex As Exception
                bAbrirExcel = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Excel is closed whether or not the save succeeded.
            libro.Close(False)
            appExcel.Quit()
            appExcel = Nothing

            ' This completion message appears even after a failed save.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If bAbrirExcel Then
                ' Opens the saved workbook with whatever program is associated with .XLSX files.
                Diagnostics.Process.Start(sTitulo)
            End If

        End If
    End Sub

End Class
