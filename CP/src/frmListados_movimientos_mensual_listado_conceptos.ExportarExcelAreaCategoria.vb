' Exports one concept's monthly receipt amounts to an Excel workbook, with one worksheet for each
' checked area or each checked category. Each export method walks the checked items of its list
' view and reuses or appends a sheet for each one. On each sheet it writes a company header from
' oTABLA_CUIT, a caption row and the data rows queried from SQL Server. dtColumnasXLSX is read
' here but not built: its rows set the column order, caption ("leyenda"), source field ("campo"),
' number format ("formato") and alignment ("alineado"). NombreHojaValido names every sheet, and a
' Finally block closes the workbook and quits Excel whether the sheet loop or the save succeeds or
' throws.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Math
Imports GalteMex.Module1
Imports GalteMex
Partial Public Class frmListados_movimientos_mensual_listado_conceptos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one sheet per checked item of lvAreas, in checked order, then saves the workbook to
    ''' PathArchivoXLSX. On each item, SubItems(1) is the area code used to filter the query and
    ''' SubItems(2) is the description used for the sheet name. Exportar_excel_categoria repeats
    ''' this logic for categories, so a change to the layout or query here usually belongs there
    ''' too.
    ''' </summary>
    Private Sub Exportar_excel_area(ByVal PathArchivoXLSX As String)

        Dim oAPP As New Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook = oAPP.Workbooks.Add
        Dim oWS As Microsoft.Office.Interop.Excel.Worksheet

        Dim IndiceHoja As Integer = 0
        Try
        ' IndiceHoja is zero-based while the Worksheets collection is one-based, hence the
        ' IndiceHoja + 1 below.
        For IndiceHoja = 0 To lvAreas.CheckedItems.Count - 1

            Dim ITEM As ListViewItem = lvAreas.CheckedItems.Item(IndiceHoja)

            ' Sheets the new workbook already has are reused first, and later ones are added after
            ' the previous sheet so they keep the checked order. Example: with one default sheet
            ' and three checked areas, area 0 uses sheet 1, area 1 is added after sheet 1, and
            ' area 2 after sheet 2. If more default sheets exist than areas are checked, the extra
            ' ones keep their default names.
            If oWB.Worksheets.Count >= IndiceHoja + 1 Then
                oWS = oWB.Worksheets(IndiceHoja + 1)
            Else
                oWS = oWB.Worksheets.Add(System.Reflection.Missing.Value, oWB.Worksheets(IndiceHoja))
            End If
            ' Excel rejects a sheet name longer than 31 characters, a name another sheet already
            ' uses, or one containing : \ / ? * [ ], so the description is adapted first.
            oWS.Name = NombreHojaValido(oWB, oWS, ITEM.SubItems(2).Text)

            ' Rows 1 to 3 hold the company name, address and CUIT for REGISTRO_CUIT, and row 4 is
            ' left empty.
            oWS.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            oWS.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            oWS.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            oWS.Cells(5, 1) = "LISTADO POR CONCEPTO"
            oWS.Range(oWS.Cells(5, 1), oWS.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oWS.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
            oWS.Range(oWS.Cells(6, 1), oWS.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oWS.Cells(7, 1) = "AGRUPADO POR AREA"
            oWS.Range(oWS.Cells(7, 1), oWS.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            ' Row 8 identifies the sheet's area by code and description, taken from the same list
            ' view item that filters the query.
            oWS.Cells(8, 1) = "AREA: " & ITEM.SubItems(1).Text & " - " & ITEM.SubItems(2).Text

            ' Row 9 holds the column captions and data starts at row 10, so data row Fila goes to
            ' Excel row 10 + Fila.
            Dim FilaTitulo As Integer = 9

            Dim IndiceColumna As Integer
            ' Each row of dtColumnasXLSX becomes one Excel column, at its index + 1.
            For IndiceColumna = 0 To dtColumnasXLSX.Rows.Count - 1
                oWS.Cells(FilaTitulo, IndiceColumna + 1) = dtColumnasXLSX.Rows(IndiceColumna)("leyenda")
            Next
            ' The caption row gets top and bottom borders across exactly as many columns as
            ' dtColumnasXLSX has rows.
            With oWS.Range(oWS.Cells(FilaTitulo, 1), oWS.Cells(FilaTitulo, dtColumnasXLSX.Rows.Count))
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

            ' A new table is filled for each sheet, so no rows carry over from one area to the
            ' next.
            Dim dtCALCULADOS As New DataTable
            Using cn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                Dim sql As String
                ' Receipt concepts are joined to their receipts on company, year, month,
                ' settlement and employee number. The rows are then filtered to the company, to
                ' the year and month parsed from txtPeriodo, to the concept in txtCodigo and to
                ' this sheet's area, and sorted by employee name. Every "campo" value in
                ' dtColumnasXLSX must be one of the selected column names, because the data loop
                ' indexes rows by that name and a missing column throws.
                sql = "SELECT " & _
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CUIL, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " & _
                    "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND " & _
                    "CODIGO_AREA = @CODIGO_AREA ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
                ' SqlDataAdapter.Fill opens the connection if it is closed and closes it again
                ' afterwards, so cn is never opened explicitly. The code and area are passed as
                ' text parameters.
                Using da As New SqlClient.SqlDataAdapter(sql, cn)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_AREA", ITEM.SubItems(1).Text)
                    da.Fill(dtCALCULADOS)
                End Using
            End Using

            Dim Fila As Integer
            ' Each value is written with a separate cell assignment, one per data row and
            ' configured column, in the same column positions as the captions.
            For Fila = 0 To dtCALCULADOS.Rows.Count - 1

                Dim IndiceColumna1 As Integer
                For IndiceColumna1 = 0 To dtColumnasXLSX.Rows.Count - 1

                    oWS.Cells(FilaTitulo + 1 + Fila, IndiceColumna1 + 1) = dtCALCULADOS.Rows(Fila)(dtColumnasXLSX.Rows(IndiceColumna1)("campo").ToString)

                Next

            Next

            ' The number format covers only the data rows, from row 10 to row 9 + row count, and
            ' only for columns whose "formato" is not blank. With no data rows the corners are
            ' rows 10 and 9, and Excel uses the range between them.
            Dim Column As Integer
            For Column = 0 To dtColumnasXLSX.Rows.Count - 1

                If dtColumnasXLSX.Rows(Column)("formato").ToString <> "" Then
                    oWS.Range(oWS.Cells(FilaTitulo + 1, Column + 1), oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, Column + 1)).NumberFormat = dtColumnasXLSX.Rows(Column)("formato").ToString
                End If

            Next

            For Column = 0 To dtColumnasXLSX.Rows.Count - 1

                ' Unlike the number format, the right alignment starts at the caption row, so a
                ' right-aligned column's caption lines up with its figures.
                If dtColumnasXLSX.Rows(Column)("alineado").ToString = "DERECHA" Then
                    oWS.Range(oWS.Cells(FilaTitulo, Column + 1), oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, Column + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If

            Next

            ' Draws a closing line under the last data row. With no data rows this is row 9, which
            ' already has a bottom border.
            With oWS.Range(oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, 1), oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            'TERMINADO...
            oWS.Range(oWS.Cells(FilaTitulo, 1), oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, oWS.Columns.Count)).Columns.AutoFit()

        Next

        ' Restores the normal cursor once all sheets are written, before the save.
        Me.Cursor = Cursors.Default

        Try
            oWB.SaveAs(PathArchivoXLSX)
        Catch e As Exception
            ' A failed save leaves the method here, after Close and Quit below have run.
            Throw e
        End Try

        Finally
        ' Unsaved changes are discarded; a successful save has already written them.
        oWB.Close(False)
        ' Quitting ends the Excel instance started at the top of the method, including when the
        ' loop or the save throws.
        oAPP.Quit()
        End Try

        oAPP = Nothing

    End Sub

    ''' <summary>
    ''' Same layout and flow as Exportar_excel_area, except that the items come from lvCategorias,
    ''' row 7 and row 8 name the category, and the query filters on CODIGO_CATEGORIA using
    ''' SubItems(1).
    ''' </summary>
    Private Sub Exportar_excel_categoria(ByVal PathArchivoXLSX As String)

        Dim oAPP As New Microsoft.Office.Interop.Excel.Application
        Dim oWB As Microsoft.Office.Interop.Excel.Workbook = oAPP.Workbooks.Add
        Dim oWS As Microsoft.Office.Interop.Excel.Worksheet

        Dim IndiceHoja As Integer = 0
        Try
        For IndiceHoja = 0 To lvCategorias.CheckedItems.Count - 1

            Dim ITEM As ListViewItem = lvCategorias.CheckedItems.Item(IndiceHoja)

            ' Sheets the workbook already has are reused first, and new sheets are added after the
            ' previous one so they follow the checked order.
            If oWB.Worksheets.Count >= IndiceHoja + 1 Then
                oWS = oWB.Worksheets(IndiceHoja + 1)
            Else
                oWS = oWB.Worksheets.Add(System.Reflection.Missing.Value, oWB.Worksheets(IndiceHoja))
            End If
            ' Category descriptions go through the same renaming as area descriptions, so repeated
            ' or overlong descriptions still give distinct sheet names.
            oWS.Name = NombreHojaValido(oWB, oWS, ITEM.SubItems(2).Text)

            oWS.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
            oWS.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT)
            oWS.Cells(3, 1) = oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)

            oWS.Cells(5, 1) = "LISTADO POR CONCEPTO"
            oWS.Range(oWS.Cells(5, 1), oWS.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oWS.Cells(6, 1) = "CODIGO: " & txtCodigo.Text & " - " & txtDescripcion.Text
            oWS.Range(oWS.Cells(6, 1), oWS.Cells(6, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oWS.Cells(7, 1) = "AGRUPADO POR CATEGORIA"
            oWS.Range(oWS.Cells(7, 1), oWS.Cells(7, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle

            oWS.Cells(8, 1) = "CATEGORIA: " & ITEM.SubItems(1).Text & " - " & ITEM.SubItems(2).Text

            Dim FilaTitulo As Integer = 9

            Dim IndiceColumna As Integer
            For IndiceColumna = 0 To dtColumnasXLSX.Rows.Count - 1
                oWS.Cells(FilaTitulo, IndiceColumna + 1) = dtColumnasXLSX.Rows(IndiceColumna)("leyenda")
            Next
            With oWS.Range(oWS.Cells(FilaTitulo, 1), oWS.Cells(FilaTitulo, dtColumnasXLSX.Rows.Count))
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

            Dim dtCALCULADOS As New DataTable
            Using cn As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
                Dim sql As String
                ' The select list and the join match the area export. Only the last condition
                ' differs, filtering on the category code instead of the area code.
                sql = "SELECT " & _
                    "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.NOMBRE, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CUIL, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_CATEGORIA, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIA, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_SITUACION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_AREA, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.DESCRIPCION_AREA, " & _
                    "SJ_LIQUIDACIONES_RECIBOS.CODIGO_PARTICION, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJE, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDAD, " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO " & _
                    "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " & _
                    "INNER JOIN SJ_LIQUIDACIONES_RECIBOS " & _
                    "ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION " & _
                    "AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " & _
                    "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & GetAnioPeriodo(txtPeriodo.Text) & " AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & GetMesPeriodo(txtPeriodo.Text) & " AND " & _
                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND " & _
                    "CODIGO_CATEGORIA = @CODIGO_CATEGORIA ORDER BY SJ_LIQUIDACIONES_RECIBOS.NOMBRE"
                ' The category code from SubItems(1) is bound as text to @CODIGO_CATEGORIA, like
                ' the concept code.
                Using da As New SqlClient.SqlDataAdapter(sql, cn)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO", txtCodigo.Text)
                    da.SelectCommand.Parameters.AddWithValue("@CODIGO_CATEGORIA", ITEM.SubItems(1).Text)
                    da.Fill(dtCALCULADOS)
                End Using
            End Using

            Dim Fila As Integer
            For Fila = 0 To dtCALCULADOS.Rows.Count - 1

                Dim IndiceColumna1 As Integer
                For IndiceColumna1 = 0 To dtColumnasXLSX.Rows.Count - 1

                    oWS.Cells(FilaTitulo + 1 + Fila, IndiceColumna1 + 1) = dtCALCULADOS.Rows(Fila)(dtColumnasXLSX.Rows(IndiceColumna1)("campo").ToString)

                Next

            Next

            Dim Column As Integer
            For Column = 0 To dtColumnasXLSX.Rows.Count - 1

                If dtColumnasXLSX.Rows(Column)("formato").ToString <> "" Then
                    oWS.Range(oWS.Cells(FilaTitulo + 1, Column + 1), oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, Column + 1)).NumberFormat = dtColumnasXLSX.Rows(Column)("formato").ToString
                End If

            Next

            For Column = 0 To dtColumnasXLSX.Rows.Count - 1

                If dtColumnasXLSX.Rows(Column)("alineado").ToString = "DERECHA" Then
                    oWS.Range(oWS.Cells(FilaTitulo, Column + 1), oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, Column + 1)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                End If

            Next

            With oWS.Range(oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, 1), oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, dtColumnasXLSX.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            'TERMINADO...
            oWS.Range(oWS.Cells(FilaTitulo, 1), oWS.Cells(FilaTitulo + dtCALCULADOS.Rows.Count, oWS.Columns.Count)).Columns.AutoFit()

        Next

        Me.Cursor = Cursors.Default

        Try
            oWB.SaveAs(PathArchivoXLSX)
        Catch e As Exception
            ' The exception reaches the caller only after the Finally block has closed the
            ' workbook and quit Excel.
            Throw e
        End Try

        Finally
        oWB.Close(False)
        oAPP.Quit()
        End Try

        ' Only the managed reference is cleared here; Excel itself was already told to quit in the
        ' Finally block.
        oAPP = Nothing

    End Sub

    ''' <summary>
    ''' Returns Texto as a sheet name Excel accepts: : \ / ? * [ ] become _, the name is cut to
    ''' 31 characters, and a name used by another sheet of oWB gets a numbered ending.
    ''' </summary>
    Private Function NombreHojaValido(ByVal oWB As Microsoft.Office.Interop.Excel.Workbook, ByVal oWS As Microsoft.Office.Interop.Excel.Worksheet, ByVal Texto As String) As String
        ' Each of the seven characters is replaced by an underscore, so "A/B" becomes "A_B".
        For Each c As Char In ":\/?*[]"
            Texto = Texto.Replace(c, "_"c)
        Next
        ' The name is cut before the uniqueness check so the base name already fits, and any
        ' suffix then takes room from the base.
        If Texto.Length > 31 Then Texto = Texto.Substring(0, 31)
        Dim Nombre As String = Texto
        ' Numero starts at 1 and is incremented before use, so the first suffix tried is " (2)".
        Dim Numero As Integer = 1
        Dim Usado As Boolean = True
        ' Each pass checks the current candidate against the whole workbook, and the loop ends on
        ' the first pass that finds no other sheet with that name.
        Do While Usado
            Usado = False
            For Each Hoja As Microsoft.Office.Interop.Excel.Worksheet In oWB.Worksheets
                ' The comparison ignores case, matching how Excel compares sheet names. Skipping
                ' oWS lets a reused sheet keep a name it already has without getting a suffix.
                If Hoja.Index <> oWS.Index AndAlso String.Compare(Hoja.Name, Nombre, True) = 0 Then Usado = True
            Next
            If Usado Then
                Numero += 1
                Dim Sufijo As String = " (" & Numero.ToString & ")"
                ' The suffix is always added to Texto, not to the previous candidate, so suffixes
                ' never pile up. Example: a 31-character Texto with " (2)" (four characters) keeps
                ' its first 27 characters plus " (2)", which is 31 in total; if that name is also
                ' taken, the next pass tries " (3)".
                Nombre = Texto.Substring(0, Math.Min(Texto.Length, 31 - Sufijo.Length)) & Sufijo
            End If
        Loop
        Return Nombre
    End Function

End Class
