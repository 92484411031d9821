' Exports the active employees of the current REGISTRO_CUIT in two forms: an Excel workbook with
' one sheet per checked liquidation group, and a fixed-width text file of all active employees.
' Both run the same joined query over SJ_TABLA_LEGAJOS with lookup descriptions and CECE/FAECYS
' flags. The Excel path adds a group filter and reads which columns to write, and their headings,
' from dtColumnasXLSX. The select-all and select-none buttons set the check marks in the list view
' of the current tab, which is how lvGruposLiquidacion chooses the groups for the Excel export.
' Two small holder classes at the end carry a field name, titles and flags, plus a value their
' constructors leave as Nothing.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient
Imports DorbeVik.cls_reporte_generico
Imports DorbeVik.Module1
Imports GalteMex.Module1
Imports GalteMex.oTABLA_CUIT
Imports Microsoft.Office.Interop
Imports System.IO

Partial Public Class frmListados_archivos_personal
    Inherits System.Windows.Forms.Form

    ''DECLARACION DE VARIABLES PARA ALMACENAR A LAS TABLAS DE DATOS

    Private Sub ExportarExcelAgrupadoGrupoLiquidacion()
        ' Ok records whether SaveAs succeeded; only then is the file opened at the end.
        Dim Ok As Boolean
        Dim vArchivo_origen As String = ""
        ' Default file name offered in the dialog; it is replaced by the full path the user picks.
        vArchivo_origen = "PADRON - AGRUPADO POR GRUPO DE LIQUIDACION"
        '----------------------------------------------------------------
        SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        SaveDlg.DefaultExt = "XLSX"
        SaveDlg.FileName = vArchivo_origen
        SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ' Cancelling leaves before Excel is started, so no Excel process is created.
        If SaveDlg.ShowDialog() = DialogResult.Cancel Then Exit Sub

        vArchivo_origen = SaveDlg.FileName
        Me.Cursor = Cursors.WaitCursor
        ' Starts an Excel instance through COM with a new workbook; every exit after this point
        ' closes the workbook and calls Quit.
        Dim oAppExCl As New Microsoft.Office.Interop.Excel.Application
        Dim oDocument As Microsoft.Office.Interop.Excel.Workbook = oAppExCl.Workbooks.Add
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        ' On any failure while filling sheets, the Catch discards the unsaved workbook, quits
        ' Excel and rethrows to the caller, so nothing is written to disk.
        Try
        ' One worksheet per checked group, in the order of CheckedItems; with no checked items the
        ' loop is skipped and the workbook is saved with whatever blank sheets Excel creates by
        ' default.
        For pItem As Integer = 0 To lvGruposLiquidacion.CheckedItems.Count - 1
            Dim Item = lvGruposLiquidacion.CheckedItems.Item(pItem)

            ' Excel collections are 1-based and a new workbook may start with any number of
            ' sheets, so existing sheets are reused first and new ones are added after sheet pItem
            ' to keep sheet order equal to item order. E.g. with one default sheet and three
            ' groups: item 0 uses sheet 1, item 1 adds a sheet after sheet 1, item 2 adds one
            ' after sheet 2.
            If oDocument.Worksheets.Count >= pItem + 1 Then
                oSheet = oDocument.Worksheets(pItem + 1)
            Else
                oSheet = oDocument.Worksheets.Add(, oDocument.Worksheets(pItem))
            End If
            ' Sheet names use the 0-based item index, so the first group's sheet is "Hoja 0".
            oSheet.Name = "Hoja " & pItem.ToString.Trim

            ' Rows 1-3 hold the values returned for REGISTRO_CUIT; row 4 stays blank and rows 5-7
            ' hold the underlined titles, the last naming the group from the item's second column.
            oSheet.Cells(1, 1) = SELECT_NOMBRE(REGISTRO_CUIT)
            oSheet.Cells(2, 1) = SELECT_DIRECCION(REGISTRO_CUIT)
            oSheet.Cells(3, 1) = SELECT_CUIT(REGISTRO_CUIT)
            oSheet.Cells(5, 1) = "PADRON"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
            oSheet.Cells(6, 1) = "AGRUPADO: GRUPO DE LIQUIDACION"
            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oSheet.Cells(7, 1) = "GRUPO: " & Item.SubItems(1).Text
            oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            'PONGO NOMBRES DE COLUMNAS
            Dim cFila As Integer = 8

            ' Row 8 gets one heading per row of dtColumnasXLSX, in that table's order; sheet
            ' column X+1 corresponds to table row X.
            For X As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                oSheet.Cells(cFila, X + 1) = dtColumnasXLSX.Rows(X)("leyenda")
            Next
            ' The heading row gets a top and bottom border across exactly as many columns as there
            ' are headings.
            With oSheet.Range(oSheet.Cells(cFila, 1), oSheet.Cells(cFila, dtColumnasXLSX.Rows.Count))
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
            'PONGO CONTENIDO DE CAMPOS
            Dim ds As New DataTable
            ' A new connection is opened for each group, and the Using blocks close it before the
            ' rows are written to the sheet.
            Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                cn.Open()
                ' Same query as the text export but restricted by EXISTS to employees linked to
                ' this group in SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION; an employee in several
                ' checked groups appears on each of those sheets. Rows are sorted by NOMBRE.
                Dim cm As String = "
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
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND EXISTS (SELECT * FROM SJ_TABLA_LEGAJOS_GRUPOS_LIQUIDACION WHERE REGISTRO_CUIT = SJ_TABLA_LEGAJOS.REGISTRO_CUIT AND LEGAJO = SJ_TABLA_LEGAJOS.LEGAJO AND GRUPO_LEGAJOS = @GRUPO_LEGAJO) ORDER BY NOMBRE"

                Using Da As New SqlClient.SqlDataAdapter(cm, cn)
                    Da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    ' The group code is the text of the item's second column, bound as a string
                    ' parameter; it is the same text shown in the "GRUPO:" title.
                    Da.SelectCommand.Parameters.AddWithValue("@GRUPO_LEGAJO", Item.SubItems(1).Text)
                    Da.Fill(ds)
                End Using
            End Using
            ' Data starts at row 9, right under the headings: query row X goes to sheet row
            ' cFila+1+X. Each cell is read by the column name in "campo", so every "campo" must
            ' match a column of the query result, or the DataRow lookup throws and the Catch above
            ' closes Excel.
            For X As Integer = 0 To ds.Rows.Count - 1
                For Y As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    oSheet.Cells(cFila + 1 + X, Y + 1) = ds.Rows(X).Item(dtColumnasXLSX.Rows(Y)("campo").ToString)
                Next
            Next
            ' The bottom border goes on the last data row, cFila plus the row count; e.g. 5
            ' employees put it on row 13. With no employees it lands on the heading row.
            With oSheet.Range(oSheet.Cells(cFila + ds.Rows.Count, 1), oSheet.Cells(cFila + ds.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' AutoFit spans from the heading row to the last data row over every column of the
            ' sheet, so the title rows 1-7 do not drive the widths.
            oSheet.Range(oSheet.Cells(cFila, 1), oSheet.Cells(cFila + ds.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()
        Next
        Catch
            ' Restores the cursor here because the normal reset below is skipped when rethrowing.
            Me.Cursor = Cursors.Default
            oDocument.Close(False)
            oAppExCl.Quit()
            Throw
        End Try

        Me.Cursor = Cursors.Default

        ' A failed save, such as a file open elsewhere or a path that cannot be written, is
        ' reported but not rethrown; the workbook is still closed and Excel quit below.
        Try
            oDocument.SaveAs(vArchivo_origen)
            Ok = True
        Catch ex As Exception
            Ok = False
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Closing with False discards changes, so Excel does not prompt to save after SaveAs has
        ' written the file.
        oDocument.Close(False)

        oAppExCl.Quit()
        oAppExCl = Nothing

        ' The completion message is shown even when saving failed.
        MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)
        If Ok = True Then
            ' Opens the saved file with the application associated with .xlsx.
            Process.Start(vArchivo_origen)
        End If
    End Sub

    ''' <summary>
    ''' Checks every item of the list view tied to the selected tab, chosen by the tab's caption
    ''' text. A caption not listed here, or spelled differently (accents included), leaves all items
    ''' unchanged.
    ''' </summary>
    Private Sub SeleccionarTodoToolStripButton_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripButton.Click
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Area"
                For Each Itm As ListViewItem In lvAreas.Items
                    Itm.Checked = True
                Next

            Case "Categoria"
                For Each Itm As ListViewItem In lvCategorias.Items
                    Itm.Checked = True
                Next
            Case "Situación de Revista"
                For Each Itm As ListViewItem In lvSituacion.Items
                    Itm.Checked = True
                Next
            Case "Convenio"
                For Each Itm As ListViewItem In lvConvenios.Items
                    Itm.Checked = True
                Next
            Case "Grupo de liquidación"
                For Each Itm As ListViewItem In lvGruposLiquidacion.Items
                    Itm.Checked = True
                Next
        End Select
    End Sub

    Private Sub cmdSalir_Click(sender As Object, e As EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub SalirToolStripButton_Click_1(sender As Object, e As EventArgs) Handles SalirToolStripButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mirror of the select-all handler: clears every check mark in the list view of the selected
    ''' tab, matched by the same captions.
    ''' </summary>
    Private Sub SeleccionarNingunoToolStripButton1_Click(sender As Object, e As EventArgs) Handles SeleccionarNingunoToolStripButton1.Click
        Select Case tc.TabPages(tc.SelectedIndex).Text
            Case "Area"
                For Each Itm As ListViewItem In lvAreas.Items
                    Itm.Checked = False
                Next

            Case "Categoria"
                For Each Itm As ListViewItem In lvCategorias.Items
                    Itm.Checked = False
                Next
            Case "Situación de Revista"
                For Each Itm As ListViewItem In lvSituacion.Items
                    Itm.Checked = False
                Next
            Case "Convenio"
                For Each Itm As ListViewItem In lvConvenios.Items
                    Itm.Checked = False
                Next
            Case "Grupo de liquidación"
                For Each Itm As ListViewItem In lvGruposLiquidacion.Items
                    Itm.Checked = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Writes all active employees of REGISTRO_CUIT to a fixed-width text file at a path the user
    ''' picks. There is no file-type filter, and the dialog result is not checked, only the file
    ''' name.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ExportarMelriliaTPToolStripButton1.Click
        Dim obj As New SaveFileDialog
        Try
            obj.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' A new dialog starts with an empty FileName, so cancelling leaves it empty and ends here
        ' before any database work.
        If obj.FileName = "" Then Exit Sub
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            ' This query has no group condition, unlike the Excel export. The active employees
            ' (ACTIVO = 1) of the current REGISTRO_CUIT are written.
            Dim cm As String = "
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

            Using Da As New SqlClient.SqlDataAdapter(cm, cn)
                Da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Dim dt As New DataTable
                Da.Fill(dt)
                ' With no rows, no file is created or overwritten.
                If dt.Rows.Count > 0 Then
                    ' StreamWriter creates or overwrites the file and uses UTF-8 by default.
                    Using fs As New StreamWriter(obj.FileName)
                    For Each Fila As DataRow In dt.Rows
                        ' Each line is 84 characters: every field is padded with spaces, then cut
                        ' to its width (12 legajo, 50 name, 11 document, 1 sex code, 10 area).
                        ' E.g. LEGAJO 123 becomes "123" plus 9 spaces, and a 60-character name
                        ' keeps only its first 50. The sex code is "1" only when the description
                        ' is exactly "MASCULINO"; any other value, including an empty or missing
                        ' one, gives "2". DBNull values become empty text and so become all
                        ' spaces.
                        fs.WriteLine(Strings.Left(Fila("LEGAJO").ToString & Space(12), 12) & Strings.Left(Fila("NOMBRE").ToString + Space(50), 50) & Strings.Left(Fila("NUMERO_DOCUMENTO").ToString + Space(11), 11) & IIf(Fila("DESCRIPCION_TIPO_SEXO").ToString = "MASCULINO", "1", "2").ToString & Strings.Left(Fila("CODIGO_AREA").ToString + Space(10), 10))
                    Next
                    fs.Close()
                    End Using
                    MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK)
                    Exit Sub
                Else
                    MessageBox.Show("No hay registros.", "ATENCION", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End Using
        End Using
    End Sub
End Class

''' <summary>
''' Plain field holder: the constructor copies its arguments in order, storing pNombre in campo and
''' pNueva_pagina in salto_pagina. Valor is not set and stays Nothing until a caller assigns it.
''' </summary>
Public Class cCampoCorteXML
    Public campo As String
    Public titulo As String
    Public leyenda As String
    Public Imprimir_titulo As Boolean
    Public repetir_titulo_cada_pagina As Boolean
    Public Imprimir_total As Boolean
    Public salto_pagina As Boolean
    Public Valor As Object

    Public Sub New(ByVal pNombre As String, ByVal pTitulo As String, ByVal pLeyenda As String, _
                   ByVal pImprimir_titulo As Boolean, _
                   ByVal pRepetir_titulo_cada_pagina As Boolean, _
                   ByVal pImprimir_total As Boolean, ByVal pNueva_pagina As Boolean)
        campo = pNombre
        titulo = pTitulo
        leyenda = pLeyenda
        Imprimir_titulo = pImprimir_titulo
        repetir_titulo_cada_pagina = pRepetir_titulo_cada_pagina
        Imprimir_total = pImprimir_total
        salto_pagina = pNueva_pagina
    End Sub
End Class
''' <summary>
''' Plain holder pairing a field name and title with a type name; valor is not set by the
''' constructor and starts as Nothing.
''' </summary>
Public Class cCampoRecibo
    Public Nombre_campo As String
    Public Titulo_campo As String
    Public valor As Object
    Public Tipo As String 'NOMBRE DEL TIPO XSD AL QUE PERTENECE
    Public Sub New(ByVal pCampo As String, ByVal pTitulo As String, ByVal pTipo As String)
        Nombre_campo = pCampo
        Titulo_campo = pTitulo
        Tipo = pTipo
    End Sub
End Class
