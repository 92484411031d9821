' Exports the active employees of each situation checked in lvSituacion to an Excel workbook, one
' worksheet per situation, after the user picks a target file. For each sheet it writes a fixed
' title block, then a header row and data columns described by dtColumnasXLSX, and fills them from
' a SQL Server query filtered by REGISTRO_CUIT and the situation code. Excel is driven through COM
' automation and is quit on both the error and the normal path. The saved file is opened only when
' SaveAs succeeds.
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.Office.Interop
Imports System.Management
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports GalteMex
Imports GalteMex.ContanciasEstadisticas

Partial Public Class frmListados_archivos_personal
    Inherits System.Windows.Forms.Form


#Region "SERVICIOS AFIP"

#End Region

#Region "CONVENIOS"

#End Region

#Region "EMBARGOS"

#End Region

#Region "CAJAS DE PISOS"

#End Region

#Region "INSTRUMENTOS DE PAGOS - OBRAS SOCIALES"

#End Region

#Region "OTRA OBRA SOCIAL"

#End Region

#Region "INSTRUMENTOS DE PAGOS - SINDICATOS"

#End Region

#Region "ADHERENTES"

#End Region

#Region "NOVEDADES REGISTRADAS"

#End Region

#Region "CECE"

#End Region

#Region "FAECyS"

#End Region

#Region "AYUDAS ESCOLARES"

#End Region

#Region "LIQUIDACION"

#End Region

#Region "ESTRUCTURA ORGANIZACIONAL - AREAS"

#End Region

#Region "ESTRUCTURA ORGANIZACIONAL - LISTADOS DE ACREDITACION"

#End Region

#Region "PADRON - DETALLADO"

#End Region

#Region "PADRON - AGRUPADO POR SITUACION"

    ''' <summary>
    ''' The whole export runs only if the save dialog is not cancelled; cancelling leaves Excel
    ''' untouched.
    ''' </summary>
    Private Sub ExportarExcelAgrupadoSituacion()
        Dim nombre_archivo As String = ""
        Dim resultado_excel As Boolean

        nombre_archivo = "PADRON - AGRUPADO POR SITUACION"
        Me.SaveDlg.Filter = "Archivo de Microsoft Excel (*.XLSX)|*.XLSX"
        Me.SaveDlg.DefaultExt = "XLSX"
        Me.SaveDlg.FileName = nombre_archivo
        Me.SaveDlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Me.SaveDlg.ShowDialog() <> DialogResult.Cancel Then
            nombre_archivo = Me.SaveDlg.FileName
            Me.Cursor = Cursors.WaitCursor
            Dim oExcel As Excel.Application
            Dim oBooks As Excel.Workbook
            Dim oSheet As Excel.Worksheet
            Dim oSheets As Excel.Sheets

            ' Excel is started late-bound; the new workbook's existing sheets are reused before
            ' any are added.
            oExcel = CreateObject("Excel.Application")
            oBooks = oExcel.Workbooks.Add
            oSheets = oBooks.Worksheets

            Try
            ' With no checked situations the loop does nothing, and the empty workbook is still
            ' saved.
            For item As Integer = 0 To Me.lvSituacion.CheckedItems.Count - 1
                Dim itemSituacion As ListViewItem = Me.lvSituacion.CheckedItems(item)

                ' Sheets are filled in order, so when the index passes the current sheet count it
                ' equals that count. oSheets.Item(item) is then the last sheet, and the new one is
                ' appended after it.
                If oSheets.Count >= item + 1 Then
                    oSheet = oSheets(item + 1)
                Else
                    oSheet = oSheets.Add(, oSheets.Item(item), , )
                End If
                ' The names are zero-based, matching the loop index: the first checked situation
                ' goes on "Hoja 0".
                oSheet.Name = "Hoja " & item.ToString.Trim

                ' Rows 1 to 3 hold the name, address and CUIT that oTABLA_CUIT returns for the
                ' current REGISTRO_CUIT.
                oSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
                oSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
                oSheet.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

                oSheet.Cells(5, 1) = "PADRON"
                oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                oSheet.Cells(6, 1) = "AGRUPADO: SITUACION DE REVISTA"
                oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' SubItem 1 holds the situation code and SubItem 2 its description. The same code
                ' filters the query below.
                oSheet.Cells(7, 1) = "SITUACION: " & itemSituacion.SubItems.Item(1).Text & " - " & itemSituacion.SubItems.Item(2).Text
                oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleSingle

                ' Row 8 is the column header and data starts at row 9. dtColumnasXLSX gives each
                ' column's caption ("leyenda") and result-set field ("campo") in order.
                Dim fila As Integer = 8
                For i As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                    oSheet.Cells(fila, i + 1) = dtColumnasXLSX.Rows(i)("leyenda")
                Next
                With oSheet.Range(oSheet.Cells(fila, 1), oSheet.Cells(fila, dtColumnasXLSX.Rows.Count))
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

                ' A fresh connection is opened per situation and closed by Using before any cells
                ' are written.
                Dim dt As New DataTable
                Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                    cn.Open()
                    ' LEFT JOINs keep employees whose lookup rows are missing; their description
                    ' columns come back null. CECE and FAECYS are 1 when a matching row exists in
                    ' the related table, else 0. Only ACTIVO = 1 rows are returned, ordered by
                    ' NOMBRE.
                    Dim sentencia_sql As String = "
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
      LEFT JOIN SJ_TABLA_CONVENIOS ON SJ_TABLA_CONVENIOS.CODIGO = SJ_TABLA_CATEGORIAS.CODIGO_CONVENIO WHERE SJ_TABLA_LEGAJOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.ACTIVO = 1 AND SJ_TABLA_LEGAJOS.CODIGO_SITUACION = @CODIGO_SITUACION ORDER BY SJ_TABLA_LEGAJOS.NOMBRE"
                    Using adapter As New SqlClient.SqlDataAdapter(sentencia_sql, cn)
                        adapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                        ' The code is passed as the list item's text; the server converts it to
                        ' the column's type, so a non-numeric code against a numeric column makes
                        ' Fill throw.
                        adapter.SelectCommand.Parameters.AddWithValue("@CODIGO_SITUACION", itemSituacion.SubItems.Item(1).Text)
                        adapter.Fill(dt)
                    End Using
                End Using
                For i As Integer = 0 To dt.Rows.Count - 1
                    For k As Integer = 0 To dtColumnasXLSX.Rows.Count - 1
                        ' Data row i goes to sheet row fila + 1 + i. Each "campo" must name a
                        ' column of the query result, otherwise the DataRow indexer throws and the
                        ' outer Catch aborts the export.
                        oSheet.Cells(fila + 1 + i, k + 1) = dt.Rows(i)(dtColumnasXLSX.Rows(k)("campo").ToString)
                    Next
                Next
                ' The border goes under the last data row. Example: 3 rows gives 8 + 3 = 11, the
                ' row written when i = 2. With no rows it lands on the header row, which already
                ' has that border.
                With oSheet.Range(oSheet.Cells(fila + dt.Rows.Count, 1), oSheet.Cells(fila + dt.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                End With

                ' The AutoFit range starts at the header row, so the long title lines in rows 1 to
                ' 7 do not widen the first column.
                oSheet.Range(oSheet.Cells(fila, 1), oSheet.Cells(fila + dt.Rows.Count, oSheet.Columns.Count)).Columns.AutoFit()

            Next
            Catch
                ' On any error the workbook is discarded unsaved and Excel is quit. The exception
                ' is rethrown to the caller, so no completion message is shown.
                Me.Cursor = Cursors.Default
                oBooks.Close(False)
                oExcel.Quit()
                oExcel = Nothing
                Throw
            End Try

            Me.Cursor = Cursors.Default
            ' Save errors are reported here instead of propagating, so Excel is still closed
            ' below.
            Try
                oBooks.SaveAs(nombre_archivo)
                resultado_excel = True
            Catch ex As Exception
                resultado_excel = False
                MessageBox.Show(ex.Message, "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Close(False) skips Excel's own save prompt; the workbook was either saved above or
            ' is meant to be dropped.
            oBooks.Close(False)
            oExcel.Quit()
            oExcel = Nothing

            ' This message is shown even after a failed save, following the error box.
            MessageBox.Show("Proceso concluído.", "ATENCION", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' Only a successful save opens the file, through the shell's association for the .XLSX
            ' extension.
            If resultado_excel Then
                Dim p As Process = Process.Start(nombre_archivo)
            End If
        End If
    End Sub

#End Region


End Class
