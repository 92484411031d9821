' Creates an Excel workbook through COM interop with one worksheet per checked row of lvPlanillas,
' fills each sheet with the receipts that carry the concept code in txtCodigo for the period in
' txtPeriodo, and saves it to the given path. A first query loads every planilla (liquidación,
' area, partition, number) that has that concept. Each checked list item is matched against that
' table to name its sheet and build its title block. A second query per sheet fetches the detail
' rows, laid out column by column from dtColumnasXLSX (campo, leyenda, formato, alineado). The
' Finally block closes the workbook, quits Excel and releases the COM references in the reverse
' order they were obtained.
Imports GalteMex
Imports System.Runtime.InteropServices

Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any failure, whether in a query, a lookup, a conversion or the save, reaches the caller only
    ''' after the Finally cleanup has run.
    ''' </summary>
    Private Sub Exportar_excel_planilla(ByVal PathArchivoXLSX As String)

        'Create instance
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        ' These are left unassigned so the Finally block can tell, through the IsNot Nothing
        ' checks, how far setup got before an error.
        Dim oBooks As Microsoft.Office.Interop.Excel.Workbooks
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim dtDatos As DataTable
        ' Filled once before the sheet loop and then used only as an in-memory lookup for each
        ' checked item.
        Dim dtPlanillas As New DataTable

        ' Everything after the Excel instance is created sits inside this Try so the Finally block
        ' always quits Excel and releases its objects.
        Try
        ' The Workbooks collection is kept in its own variable so that it, too, can be released
        ' explicitly in the Finally block.
        oBooks = oExcel.Workbooks
        oBook = oBooks.Add

        '***************************************************************************
        '* Agrega las planillas 
        '***************************************************************************
        'Obtiene las planillas
        Using oSqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            oSqlConnection.Open()

            ' EXISTS keeps only planillas where at least one receipt has the @CODIGO concept, and
            ' GROUP BY reduces the receipts to one row per liquidación, area, partition and
            ' planilla number.
            Dim query As String = "SELECT LIQUIDACION, CODIGO_AREA, CODIGO_PARTICION, NUMERO_PLANILLA " & _
                        "FROM SJ_LIQUIDACIONES_RECIBOS " & _
                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                        " AND ANIO = @ANIO" & _
                        " AND MES = @MES" & _
                          " AND EXISTS (SELECT * FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & _
                                       " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT" & _
                                         " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO" & _
                                         " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = SJ_LIQUIDACIONES_RECIBOS.MES" & _
                                         " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION" & _
                                         " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS.LEGAJO" & _
                                         " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO) " & _
                        "GROUP BY LIQUIDACION, CODIGO_AREA, CODIGO_PARTICION, NUMERO_PLANILLA " & _
                        "ORDER BY LIQUIDACION, CODIGO_AREA, CODIGO_PARTICION"

            Using sqlDataAdapter As New SqlClient.SqlDataAdapter(query, oSqlConnection)
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' CInt raises an error if the value taken from txtPeriodo is not numeric.
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                sqlDataAdapter.Fill(dtPlanillas)
            End Using
        End Using

        ' L is zero-based, while Excel's Worksheets collection is one-based, hence the L + 1
        ' indexes below.
        For L = 0 To lvPlanillas.CheckedItems.Count - 1

            ' A new workbook already holds some default sheets, so those are reused first; once
            ' they run out, each new sheet goes after sheet L, which is then the last one. For
            ' example, with 3 default sheets and L = 3, Count is 3, so a fourth sheet is added
            ' after sheet 3. Default sheets left over when fewer items are checked remain in the
            ' file.
            If oBook.Worksheets.Count >= L + 1 Then
                oSheet = oBook.Worksheets(L + 1)
            Else
                oSheet = oBook.Worksheets.Add(, oBook.Worksheets(L), , )
            End If
            ' Sub-items 1, 2 and 4 hold liquidación, area and partition, and single quotes are
            ' doubled so they stay inside the filter literals. The (0) index fails when no row of
            ' dtPlanillas matches the checked item.
            Dim rowPlanilla As DataRow = dtPlanillas.Select("LIQUIDACION = '" & lvPlanillas.CheckedItems(L).SubItems(1).Text.Replace("'", "''") & _
                 "' AND CODIGO_AREA = '" & lvPlanillas.CheckedItems(L).SubItems(2).Text.Replace("'", "''") & _
                 "' AND CODIGO_PARTICION = '" & lvPlanillas.CheckedItems(L).SubItems(4).Text.Replace("'", "''") & "'")(0)
            ' Excel requires sheet names to be unique in a workbook, so two checked items with the
            ' same planilla number make this assignment fail.
            oSheet.Name = rowPlanilla.Item("numero_planilla").ToString

            ' Rows 1 to 3 hold the company name, address and CUIT for REGISTRO_CUIT; row 4 is left
            ' blank.
            oSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            oSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)

            oSheet.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            oSheet.Cells(5, 1) = "LISTADO POR CONCEPTO"
            oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oSheet.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oSheet.Cells(7, 1) = "AGRUPADO POR PLANILLA"
            oSheet.Range(oSheet.Cells(7, 1), oSheet.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' The "000000" format left-pads the planilla number to six digits, so 42 is written as
            ' 000042.
            oSheet.Cells(8, 1) = "LIQUIDACION: " & rowPlanilla.Item("liquidacion").ToString & _
                 " AREA: " & rowPlanilla.Item("codigo_area").ToString & " - " & _
                 oSJ_TABLA_AREAS.SELECT_DESCRIPCION(rowPlanilla.Item("codigo_area")) & _
                 " PLANILLA: " & Format(rowPlanilla.Item("numero_planilla"), "000000")

            ' Column headers go on row 9, and data starts on row 10.
            Dim FilaEncabezado As Integer = 9
            ' Each row of dtColumnasXLSX becomes one output column, in row order, and leyenda
            ' supplies the header text.
            For I = 0 To dtColumnasXLSX.Rows.Count - 1
                oSheet.Cells(FilaEncabezado, I + 1) = dtColumnasXLSX.Rows(I).Item("leyenda")
            Next

            With oSheet.Range(oSheet.Cells(FilaEncabezado, 1), oSheet.Cells(FilaEncabezado, dtColumnasXLSX.Rows.Count))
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

            '***************************************************************************************
            'Obtiene los datos
            '***************************************************************************************
            dtDatos = New DataTable
            ' This connection is not opened explicitly, so Fill opens it and closes it again for
            ' each sheet.
            Using oSqlConnection As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
                ' The join matches concept and receipt rows on all five key columns; the filters
                ' narrow the result to the one planilla of the current item, and rows are ordered
                ' by employee name.
                Using sqlDataAdapter As New SqlClient.SqlDataAdapter("SELECT SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, SJ_LIQUIDACIONES_RECIBOS.LEGAJO, SJ_LIQUIDACIONES_RECIBOS.NOMBRE," & _
                               " SJ_LIQUIDACIONES_RECIBOS.CUIL, SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA," & _
                               " SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION," & _
                               " SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA," & _
                               " SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE," & _
                               " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO," & _
                               " SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO" & _
                               " FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" & _
                               " INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT" & _
                               " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO" & _
                               " AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES" & _
                               " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION" & _
                               " AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO" & _
                               " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT" & _
                               " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO" & _
                               " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES" & _
                               " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO" & _
                               " AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = @LIQUIDACION" & _
                               " AND CODIGO_AREA = @CODIGO_AREA" & _
                               " AND CODIGO_PARTICION = @CODIGO_PARTICION" & _
                               " ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE", oSqlConnection)
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@ANIO", CInt(GetAnioPeriodo(txtPeriodo.Text)))
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@MES", CInt(GetMesPeriodo(txtPeriodo.Text)))
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    ' Raw sub-item text is passed here; as parameter values, they need no quote
                    ' escaping.
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", lvPlanillas.CheckedItems(L).SubItems(1).Text)
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", lvPlanillas.CheckedItems(L).SubItems(2).Text)
                    sqlDataAdapter.SelectCommand.Parameters.AddWithValue("@CODIGO_PARTICION", lvPlanillas.CheckedItems(L).SubItems(4).Text)
                    ' dtDatos is recreated for each sheet just above, so rows from earlier
                    ' planillas do not pile up.
                    sqlDataAdapter.Fill(dtDatos)
                End Using
            End Using

            ' Recorre la consulta
            For I = 0 To dtDatos.Rows.Count - 1
                For J = 0 To dtColumnasXLSX.Rows.Count - 1
                    ' campo names the dtDatos column to copy. For example, I = 0 and J = 2 write
                    ' row 10, column 3. A campo that is not among the query's columns raises an
                    ' error.
                    oSheet.Cells(FilaEncabezado + 1 + I, J + 1) = dtDatos.Rows(I).Item(dtColumnasXLSX.Rows(J).Item("campo").ToString)
                Next
            Next

            ' Establece el formato de la columna
            For I = 0 To dtColumnasXLSX.Rows.Count - 1
                ' An empty formato leaves Excel's default format. With no data rows the range runs
                ' from row 10 back to row 9, which Excel treats as rows 9 to 10.
                If dtColumnasXLSX.Rows(I).Item("formato").ToString <> "" Then
                    oSheet.Range(oSheet.Cells(FilaEncabezado + 1, I + 1), oSheet.Cells(FilaEncabezado + dtDatos.Rows.Count, I + 1)).NumberFormat = dtColumnasXLSX.Rows(I).Item("formato").ToString
                End If
            Next

            ' Establece la alineacion de la columna
            For I = 0 To dtColumnasXLSX.Rows.Count - 1
                ' Only the exact text DERECHA changes alignment, and it is applied from the header
                ' row down so header and values line up.
                If dtColumnasXLSX.Rows(I).Item("alineado").ToString = "DERECHA" Then
                    oSheet.Range(oSheet.Cells(FilaEncabezado, I + 1), oSheet.Cells(FilaEncabezado + dtDatos.Rows.Count, I + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If
            Next

            ' Draws a line under the last data row; with no data rows it falls on the header row,
            ' over the header's own bottom border.
            With oSheet.Range(oSheet.Cells(FilaEncabezado + dtDatos.Rows.Count, 1), oSheet.Cells(FilaEncabezado + dtDatos.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ' Setea el ancho de columnas automatico
            With oSheet.Range(oSheet.Cells(FilaEncabezado, 1), oSheet.Cells(FilaEncabezado + dtDatos.Rows.Count, oSheet.Columns.Count))
                ' The range starts at the header row, so the long title texts in rows 1 to 8 do
                ' not widen column A; Columns.Count spans every column of the sheet.
                .Columns.AutoFit()
            End With

        Next


        ' This inner handler only rethrows, so a save error propagates unchanged while the outer
        ' Finally still runs.
        Try

            oBook.SaveAs(PathArchivoXLSX)
        Catch ex As Exception
            Throw
        End Try

        Finally
        ' Closing without saving changes keeps a save prompt from coming up before Quit.
        If oBook IsNot Nothing Then oBook.Close(False)

        ' Quit comes after Close so Excel has no open workbook left to ask about.
        oExcel.Quit()

        ' oSheet points only to the last sheet assigned in the loop.
        If oSheet IsNot Nothing AndAlso Marshal.IsComObject(oSheet) Then Marshal.ReleaseComObject(oSheet)
        If oBook IsNot Nothing AndAlso Marshal.IsComObject(oBook) Then Marshal.ReleaseComObject(oBook)
        If oBooks IsNot Nothing AndAlso Marshal.IsComObject(oBooks) Then Marshal.ReleaseComObject(oBooks)
        If Marshal.IsComObject(oExcel) Then Marshal.ReleaseComObject(oExcel)

        ' Dropping the last managed reference lets the runtime callable wrapper be collected.
        oExcel = Nothing
        End Try

    End Sub

End Class
