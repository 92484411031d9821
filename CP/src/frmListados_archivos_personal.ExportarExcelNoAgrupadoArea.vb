' Exports the active personnel records of the current REGISTRO_CUIT to an .xlsx workbook through
' Excel interop, either as a single sheet or as one sheet per checked area in lvAreas. Both
' methods follow the same path: ask for a file name with SaveDlg, start Excel, write a company
' header from oTABLA_CUIT, write column captions from dtColumnasXLSX ("leyenda"), query SQL Server
' into a DataTable, then fill each cell by looking up that column's "campo" name in the query
' result. dtColumnasXLSX supplies every column and its order, so each "campo" must match a column
' name returned by the query. Excel is closed and quit in a Finally block, and the saved file is
' opened only when SaveAs succeeded.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports GalteMex

Partial Public Class frmListados_archivos_personal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one sheet that lists all active records of REGISTRO_CUIT, ordered by name.
    ''' </summary>
    Private Sub ExportarExcelNoAgrupado()

        ' bExito stays False unless SaveAs returns normally, so a failed save still shows the
        ' completion message but does not try to open the file.
        Dim bExito As Boolean
        Dim nombreArchivo As String = ""

        nombreArchivo = "PADRON"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Any dialog result other than Cancel proceeds, and the chosen path replaces the suggested
        ' name.
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            nombreArchivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            ' A new Excel instance is started for each export; the Finally block below closes the
            ' workbook and quits Excel even when writing the sheet throws.
            Dim Excel_Aplicacion As New Microsoft.Office.Interop.Excel.Application
            Dim Excel_Libro As Microsoft.Office.Interop.Excel.Workbook = Excel_Aplicacion.Workbooks.Add()
            Try
            Dim Excel_Hoja As Microsoft.Office.Interop.Excel.Worksheet = Excel_Libro.Worksheets(1)

            Dim x As Integer

            ' Rows 1 to 3 hold the company name, address and CUIT for REGISTRO_CUIT; row 4 is left
            ' blank as a separator.
            Excel_Hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            Excel_Hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            Excel_Hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            Excel_Hoja.Cells(5, 1) = "PADRON"
            Excel_Hoja.Range(Excel_Hoja.Cells(5, 1), Excel_Hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' nFila is the caption row, and data starts on the row after it, so the first record
            ' lands on row 7.
            Dim nFila As Integer = 6
            ' Each row of dtColumnasXLSX becomes one sheet column; index x maps to column x + 1
            ' because Excel cells are 1-based.
            For x = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                Excel_Hoja.Cells(nFila, x + 1) = Me.dtColumnasXLSX.Rows(x).Item("leyenda")
            Next
            Dim Rango As Microsoft.Office.Interop.Excel.Range
            ' The range spans the caption row from column 1 to the last configured column, for
            ' example A6:E6 when dtColumnasXLSX has five rows.
            Rango = Excel_Hoja.Range(Excel_Hoja.Cells(nFila, 1), Excel_Hoja.Cells(nFila, Me.dtColumnasXLSX.Rows.Count))
            Rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

            Dim borde As Microsoft.Office.Interop.Excel.Border
            ' Top and bottom borders frame the caption row.
            borde = Rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
            borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            borde = Rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic


            ' The connection is opened and disposed inside Using, so the rows are fully loaded
            ' into dt before any cell is written.
            Dim dt As New DataTable
            Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' LEFT JOINs add lookup descriptions without dropping a record whose code has no
                ' match (the description is then NULL). CECE and FAECYS become 1 or 0 depending on
                ' whether a matching row exists for the same registry and file number. Only ACTIVO
                ' = 1 rows of this registry are returned.
                Dim SQL As String = "
      SELECT SJ_TABLA_LEGAJOS.*, 
      LTRIM(STR(SJ_TABLA_LEGAJOS.LEGAJO)) + ' ' + SJ_TABLA_LEGAJOS.CUIL + ' ' + SJ_TABLA_LEGAJOS.NOMBRE AS TEXTO_BUSCAR, 
      SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, 
      SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, 
      SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, 
      SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, 
      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, 
      SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, 
      SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, 
      SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, 
      SJ_TABLA_LISTAS_ACREDITACION.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, 
      SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS CECE,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS FAECYS
      FROM SJ_TABLA_LEGAJOS 
      LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO 
      LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO 
      LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL 
      LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_PROVINCIA 
      LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA 
      LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_TABLA_LEGAJOS.CODIGO_PARTICION 
      LEFT JOIN SJ_TABLA_LISTAS_ACREDITACION ON SJ_TABLA_LISTAS_ACREDITACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_LISTAS_ACREDITACION.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_LISTA_ACREDITACION 
      LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION 
      LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA 
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"
                Using da As New SqlDataAdapter(SQL, cn)
                    ' REGISTRO_CUIT is sent as a parameter rather than concatenated into the SQL
                    ' text.
                    da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    da.Fill(dt)
                End Using
            End Using
            ' Record i goes to sheet row nFila + 1 + i. If a "campo" names a column that dt lacks,
            ' Item throws; the Finally still shuts Excel, and the exception then leaves this
            ' method.
            For i = 0 To dt.Rows.Count - 1
                For j = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                    Excel_Hoja.Cells(nFila + 1 + i, j + 1) = dt.Rows(i).Item(Me.dtColumnasXLSX.Rows(j).Item("campo").ToString)
                Next
            Next

            ' The bottom border goes under the last data row, nFila + dt.Rows.Count. With three
            ' records that is row 9; with none it falls back on the caption row, which already has
            ' one.
            borde = Excel_Hoja.Range(Excel_Hoja.Cells(nFila + dt.Rows.Count, 1), Excel_Hoja.Cells(nFila + dt.Rows.Count, Me.dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

            ' AutoFit starts at the caption row, so the long header texts in rows 1 to 5 do not
            ' widen column A.
            Excel_Hoja.Range(Excel_Hoja.Cells(nFila, 1), Excel_Hoja.Cells(nFila + dt.Rows.Count, Excel_Hoja.Columns.Count)).Columns.AutoFit()

            ' The cursor is reset before SaveAs so any error box below appears with the normal
            ' pointer.
            Me.Cursor = Cursors.Default
            ' This inner Try catches only SaveAs failures and reports them. Errors raised while
            ' filling the sheet are not caught here.
            Try
                Excel_Libro.SaveAs(nombreArchivo)
                bExito = True
            Catch ex As Exception
                bExito = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Finally
            ' Close(False) discards unsaved changes; when SaveAs succeeded, the file on disk
            ' already holds the data.
            Excel_Libro.Close(False)
            Excel_Aplicacion.Quit()
            Excel_Aplicacion = Nothing
            End Try

            ' Shown whether or not the save succeeded.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If bExito Then
                ' Opens the saved workbook with the application associated to its extension.
                System.Diagnostics.Process.Start(nombreArchivo)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one sheet per checked item in lvAreas, each holding the active records whose
    ''' CODIGO_AREA equals the item's first subitem text.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoArea()

        Dim bExito As Boolean
        Dim nombreArchivo As String = ""

        ' Default file name suggested in the save dialog.
        nombreArchivo = "PADRON - AGRUPADO POR AREA"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = nombreArchivo
        SaveDlg.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If SaveDlg.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            nombreArchivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim Excel_Aplicacion As New Microsoft.Office.Interop.Excel.Application
            Dim Excel_Libro As Microsoft.Office.Interop.Excel.Workbook = Excel_Aplicacion.Workbooks.Add()
            Try
            Dim Excel_Hoja As Microsoft.Office.Interop.Excel.Worksheet

            Dim x As Integer
            ' Checked item i fills sheet i + 1. An existing sheet is reused; otherwise a new one
            ' is added after sheet i, so the sheets stay in the order of the checked items
            ' whatever number of sheets the new workbook starts with.
            For i = 0 To lvAreas.CheckedItems.Count - 1
                Dim lvi As ListViewItem = CType(lvAreas.CheckedItems(i), ListViewItem)
                If Excel_Libro.Worksheets.Count >= i + 1 Then
                    Excel_Hoja = Excel_Libro.Worksheets(i + 1)
                Else
                    Excel_Hoja = Excel_Libro.Worksheets.Add(After:=Excel_Libro.Worksheets(i))
                End If
                ' Sheet names are zero-based ("Hoja 0", "Hoja 1", ...), following the loop index.
                Excel_Hoja.Name = "Hoja " & i.ToString.Trim
                Excel_Hoja.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                Excel_Hoja.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                Excel_Hoja.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                Excel_Hoja.Cells(5, 1) = "PADRON"
                Excel_Hoja.Range(Excel_Hoja.Cells(5, 1), Excel_Hoja.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Rows 6 and 7 add the grouping label and the area caption, built from the first
                ' and second subitems of the checked item.
                Excel_Hoja.Cells(6, 1) = "AGRUPADO: AREA"
                Excel_Hoja.Range(Excel_Hoja.Cells(6, 1), Excel_Hoja.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                Excel_Hoja.Cells(7, 1) = "AREA: " & lvi.SubItems.Item(1).Text & " - " & lvi.SubItems.Item(2).Text
                Excel_Hoja.Range(Excel_Hoja.Cells(7, 1), Excel_Hoja.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle


                ' The caption row moves down to 8 to make room for the two extra heading rows, so
                ' data starts on row 9.
                Dim nFila As Integer = 8
                For x = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                    Excel_Hoja.Cells(nFila, x + 1) = Me.dtColumnasXLSX.Rows(x).Item("leyenda")
                Next

                Dim Rango As Microsoft.Office.Interop.Excel.Range
                Rango = Excel_Hoja.Range(Excel_Hoja.Cells(nFila, 1), Excel_Hoja.Cells(nFila, Me.dtColumnasXLSX.Rows.Count))
                Rango.VerticalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignTop

                Dim borde As Microsoft.Office.Interop.Excel.Border
                borde = Rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                borde = Rango.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                ' A fresh DataTable and connection are used for each area, so one query runs per
                ' checked item.
                Dim dt As New DataTable
                Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' The query matches the single-sheet export and adds a filter on CODIGO_AREA.
                    Dim SQL As String = "
      SELECT SJ_TABLA_LEGAJOS.*, 
      LTRIM(STR(SJ_TABLA_LEGAJOS.LEGAJO)) + ' ' + SJ_TABLA_LEGAJOS.CUIL + ' ' + SJ_TABLA_LEGAJOS.NOMBRE AS TEXTO_BUSCAR, 
      SJ_TIPOS_DOCUMENTO.DESCRIPCION AS DESCRIPCION_TIPO_DOCUMENTO, 
      SJ_TIPOS_SEXO.DESCRIPCION AS DESCRIPCION_TIPO_SEXO, 
      SJ_TIPOS_ESTADO_CIVIL.DESCRIPCION AS DESCRIPCION_TIPO_ESTADO_CIVIL, 
      SJ_TABLA_CATEGORIAS.DESCRIPCION AS DESCRIPCION_CATEGORIA, 
      TIPOS_PROVINCIA.NOMBRE AS NOMBRE_PROVINCIA, 
      SJ_TABLA_SITUACIONES_REVISTA.DESCRIPCION AS DESCRIPCION_SITUACION_REVISTA, 
      SJ_TABLA_AREAS.DESCRIPCION AS DESCRIPCION_AREA, 
      SJ_TABLA_AREAS_PARTICIONES.DESCRIPCION AS DESCRIPCION_PARTICION, 
      SJ_TABLA_LISTAS_ACREDITACION.DESCRIPCION AS DESCRIPCION_LISTA_ACREDITACION, 
      SJ_TABLA_CONVENIOS.DESCRIPCION AS DESCRIPCION_CONVENIO,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_CECE WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS CECE,
      CASE WHEN EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_FAECYS WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO) THEN 1 ELSE 0 END AS FAECYS
      FROM SJ_TABLA_LEGAJOS 
      LEFT JOIN SJ_TIPOS_DOCUMENTO ON SJ_TIPOS_DOCUMENTO.TIPO = SJ_TABLA_LEGAJOS.TIPO_DOCUMENTO 
      LEFT JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO 
      LEFT JOIN SJ_TIPOS_ESTADO_CIVIL ON SJ_TIPOS_ESTADO_CIVIL.TIPO = SJ_TABLA_LEGAJOS.TIPO_ESTADO_CIVIL 
      LEFT JOIN TIPOS_PROVINCIA ON TIPOS_PROVINCIA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_PROVINCIA 
      LEFT JOIN SJ_TABLA_AREAS ON SJ_TABLA_AREAS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA 
      LEFT JOIN SJ_TABLA_AREAS_PARTICIONES ON SJ_TABLA_AREAS_PARTICIONES.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_AREAS_PARTICIONES.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_AREA AND SJ_TABLA_AREAS_PARTICIONES.CODIGO_PARTICION = SJ_TABLA_LEGAJOS.CODIGO_PARTICION 
      LEFT JOIN SJ_TABLA_LISTAS_ACREDITACION ON SJ_TABLA_LISTAS_ACREDITACION.REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND SJ_TABLA_LISTAS_ACREDITACION.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_LISTA_ACREDITACION 
      LEFT JOIN SJ_TABLA_SITUACIONES_REVISTA ON SJ_TABLA_SITUACIONES_REVISTA.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_SITUACION 
      LEFT JOIN SJ_TABLA_CATEGORIAS ON SJ_TABLA_CATEGORIAS.CODIGO = SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA 
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND ACTIVO = 1 AND SJ_TABLA_LEGAJOS.CODIGO_AREA = @CODIGO_AREA ORDER BY NOMBRE"
                    Using da As New SqlDataAdapter(SQL, cn)
                        da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The area code is taken from the list view text and passed as a string
                        ' parameter.
                        da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvi.SubItems.Item(1).Text)
                        da.Fill(dt)
                    End Using
                End Using
                ' Record j2 goes to row nFila + 1 + j2, so the first record of each area lands on
                ' row 9.
                For j2 = 0 To dt.Rows.Count - 1
                    For j = 0 To Me.dtColumnasXLSX.Rows.Count - 1
                        Excel_Hoja.Cells(nFila + 1 + j2, j + 1) = dt.Rows(j2).Item(Me.dtColumnasXLSX.Rows(j).Item("campo").ToString)
                    Next
                Next

                ' The closing border goes under row nFila + dt.Rows.Count; an area with no records
                ' leaves it on the caption row.
                borde = Excel_Hoja.Range(Excel_Hoja.Cells(nFila + dt.Rows.Count, 1), Excel_Hoja.Cells(nFila + dt.Rows.Count, Me.dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                borde.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                borde.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

                ' Column widths are fitted per sheet, from the caption row down to the last data
                ' row.
                Excel_Hoja.Range(Excel_Hoja.Cells(nFila, 1), Excel_Hoja.Cells(nFila + dt.Rows.Count, Excel_Hoja.Columns.Count)).Columns.AutoFit()
            Next
            ' If no area is checked, the loop never runs and the new, untouched workbook is still
            ' saved.
            Me.Cursor = Cursors.Default
            ' Only SaveAs errors are caught here; the message box reports them and bExito stays
            ' False.
            Try
                Excel_Libro.SaveAs(nombreArchivo)
                bExito = True
            Catch ex As Exception
                bExito = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Finally
            ' The workbook and Excel are shut down on every path, including exceptions thrown
            ' inside the sheet loop.
            Excel_Libro.Close(False)
            Excel_Aplicacion.Quit()
            Excel_Aplicacion = Nothing
            End Try

            ' Shown after both successful and failed saves.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If bExito Then
                ' The file is launched only after a successful SaveAs.
                System.Diagnostics.Process.Start(nombreArchivo)
            End If
        End If

    End Sub
End Class
