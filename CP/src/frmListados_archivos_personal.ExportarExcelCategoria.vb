' Exports the active staff roster of the current REGISTRO_CUIT to an Excel workbook, with one
' sheet for each category checked in lvCategorias. Each sheet gets three company header lines from
' oTABLA_CUIT and three underlined titles. It then gets a column header row built from the
' "leyenda" values in dtColumnasXLSX, and one row per employee whose cells are chosen by the
' "campo" values. If building fails, Excel is closed and the error is rethrown. Otherwise the
' workbook is saved to the path picked in SaveDlg, Excel is quit, and the file is opened if the
' save worked.
Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Imports System.Environment
Imports Microsoft.Office.Interop.Excel
Imports GalteMex

Partial Public Class frmListados_archivos_personal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Excel is only started after the user confirms a file name, so cancelling the dialog leaves
    ''' nothing open.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoCategoria()
        Dim NombreArchivo As String = ""
        Dim ArchivoGuardado As Boolean

        NombreArchivo = "PADRON - AGRUPADO POR CATEGORIA"

        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = NombreArchivo
        SaveDlg.InitialDirectory = GetFolderPath(SpecialFolder.Personal)

        ' Any result other than Cancel is taken as acceptance, and the chosen path replaces the
        ' suggested name.
        If SaveDlg.ShowDialog <> DialogResult.Cancel Then
            'Nombre del Archivo a grabar y la ruta
            NombreArchivo = SaveDlg.FileName

            Me.Cursor = Cursors.WaitCursor

            Dim oExcel As New Microsoft.Office.Interop.Excel.Application
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
            Try

            'Creando el libro y la hoja
            oBooks = oExcel.Workbooks.Add
            ' Sheets follow the order of the checked items, and indice_hoja is zero-based while
            ' the Worksheets collection is one-based.
            For indice_hoja As Integer = 0 To lvCategorias.CheckedItems.Count - 1
                Dim xHoja As ListViewItem = lvCategorias.CheckedItems(indice_hoja)
                ' Sheets the new workbook already has are reused before new ones are added. For
                ' example, with one default sheet and three checked categories, pass 0 uses sheet
                ' 1, pass 1 adds after sheet 1, and pass 2 adds after sheet 2, so each new sheet
                ' lands at the end.
                If oBooks.Worksheets.Count >= indice_hoja + 1 Then
                    oSheet = oBooks.Worksheets(indice_hoja + 1)
                Else
                    oSheet = oBooks.Worksheets.Add(After:=oBooks.Worksheets(indice_hoja))
                End If
                ' Names follow the loop index, so the first sheet is "Hoja 0" and the category
                ' appears only in row 7.
                oSheet.Name = "Hoja " & indice_hoja.ToString.Trim

                ' Rows 1 to 3 hold the company name, address and CUIT, and row 4 stays blank.
                oSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                oSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                oSheet.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                oSheet.Cells(5, 1) = "PADRON"
                oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle

                oSheet.Cells(6, 1) = "AGRUPADO: CATEGORIA"
                oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle

                ' SubItems(1) is also the value bound to @CODIGO_CATEGORIA below, so the title and
                ' the data filter always refer to the same category.
                oSheet.Cells(7, 1) = "CATEGORIA: " & xHoja.SubItems(1).Text & " - " & xHoja.SubItems(2).Text     'para que sea mas claro el nombre de la categoria
                oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle

                'PONE LAS COLUMNAS A EXPOTAR EN LA FILA 8 
                Dim fila As Integer = 8

                'LEYENDAS DE COLUMNAS
                For indice As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' Row indice of dtColumnasXLSX becomes column indice + 1, so the order of that
                    ' table sets the column order of the sheet.
                    oSheet.Cells(fila, indice + 1) = dtColumnasXLSX.Rows(indice).Item("leyenda")
                Next

                'PONER FORMATO A LA CELDAS 
                With oSheet.Range(oSheet.Cells(fila, 1), oSheet.Cells(fila, dtColumnasXLSX.Rows.Count))
                    ' The range covers the header row from column 1 to the last exported column,
                    ' which gets top and bottom borders.
                    .VerticalAlignment = XlVAlign.xlVAlignTop
                    With .Borders(XlBordersIndex.xlEdgeTop)
                        .LineStyle = XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With
                    With .Borders(XlBordersIndex.xlEdgeBottom)
                        .LineStyle = XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With
                End With

                'cargamos la consulta del padron      
                Dim dtPADRON As New System.Data.DataTable
                ' A connection is opened and disposed for each sheet, so one query runs per
                ' checked category.
                Using oCONEXION As New SqlConnection(CADENA_CONEXION_SQLSERVER)
                    oCONEXION.Open()
                    ' The LEFT JOINs keep employees whose lookup codes have no match, and those
                    ' descriptions come back as NULL. CECE and FAECYS are 1 when a matching row
                    ' exists in their tables and 0 otherwise. Only active employees are read,
                    ' sorted by name.
                    Dim CADENA_SQL As String = "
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
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND SJ_TABLA_LEGAJOS.CODIGO_CATEGORIA = @CODIGO_CATEGORIA ORDER BY NOMBRE"
                    'creamos el adaptador con la consulta sql y la conexion a la base de datos
                    Using oAdaptador_SQL_DATOS As New SqlClient.SqlDataAdapter(CADENA_SQL, oCONEXION)
                        'agregamos los parametros mediante la coleccion .SelectCommand.Parameters.AddWithValue(clave, valor) 
                        With oAdaptador_SQL_DATOS
                            'agregamos los filtros por cuit y categoria
                            .SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                            ' The code is passed as text from the list item, and SQL Server
                            ' converts it to the column type when comparing.
                            .SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", xHoja.SubItems(1).Text)
                            'ejecutamos el llenado del datatable
                            .Fill(dtPADRON)
                        End With
                    End Using
                End Using

                ' Data starts right below the header, so employee i goes to row 9 + i; three
                ' employees fill rows 9 to 11. Every "campo" must name a column of the query
                ' result, otherwise Item throws and the Catch below closes Excel.
                For indice_fila As Integer = 0 To dtPADRON.Rows.Count - 1
                    For indice_columna As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Cells are written one by one through interop, so the time taken grows
                        ' with rows times columns.
                        oSheet.Cells(fila + 1 + indice_fila, indice_columna + 1) = dtPADRON.Rows(indice_fila).Item(dtColumnasXLSX.Rows(indice_columna).Item("campo").ToString)
                    Next
                Next

                'PONER FORMATO A LA CELDAS 
                With oSheet.Range(oSheet.Cells(fila + dtPADRON.Rows.Count, 1), oSheet.Cells(fila + dtPADRON.Rows.Count, dtColumnasXLSX.Rows.Count))
                    ' The bottom border goes on the last data row, fila + count. With no
                    ' employees, that is the header row itself.
                    With .Borders(XlBordersIndex.xlEdgeBottom)
                        .LineStyle = XlLineStyle.xlContinuous
                        .ColorIndex = XlColorIndex.xlColorIndexAutomatic
                    End With
                End With
                ' Only the header and data rows are in the range, so the long title texts in rows
                ' 1 to 7 do not widen column A.
                oSheet.Range(oSheet.Cells(fila, 1), oSheet.Cells(fila + dtPADRON.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
            Next

            Catch objErrorHoja As Exception
                ' oBooks stays Nothing if Workbooks.Add itself failed, hence the check before
                ' Close. Throw keeps the original exception for the caller.
                Me.Cursor = Cursors.Default
                If oBooks IsNot Nothing Then oBooks.Close(SaveChanges:=False)
                oExcel.Quit()
                Throw
            End Try

            ' The cursor is restored before the save so that any error message box appears with a
            ' normal cursor.
            Me.Cursor = Cursors.Default

            'Guardando el libro 
            Try
                ' A failed save is reported to the user instead of thrown, and the workbook is
                ' still closed and Excel quit below.
                oBooks.SaveAs(NombreArchivo)
                ArchivoGuardado = True
            Catch objExcepcion As Exception
                ArchivoGuardado = False
                MessageBox.Show(objExcepcion.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            'Cerrando el libro
            oBooks.Close(SaveChanges:=False)
            'Liberando el objeto de Excel del procesador
            oExcel.Quit()
            ' Clearing the variable drops this method's reference to the Excel object after Quit.
            oExcel = Nothing

            ' This message appears even when the save failed, right after the error box.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The saved file is opened with whatever program the system associates with .xlsx, and
            ' only when SaveAs succeeded.
            If ArchivoGuardado Then System.Diagnostics.Process.Start(NombreArchivo)
        End If
    End Sub

End Class
