' Builds an Excel worksheet report from a list of column definitions and a data table. Callers
' first register columns with AgregarCampo. Each call adds a row to the EXCEL table of the shared
' dataset, naming a source field, a caption, an alignment, a totals flag and a number format.
' Imprimir then reads those rows in insertion order, so the order of registration sets the column
' order on the sheet. It writes header lines taken from oTABLA_CUIT for REGISTRO_CUIT and three
' titles, then captions, data and optional SUM totals, and finally applies formats, alignment,
' borders and autofit.
Imports GalteMex

Public Class ClassListadosExcel

    ''' <summary>
    ''' Holds the column definitions. They build up over successive AgregarCampo calls and nothing
    ''' here clears them, so a reused instance keeps every earlier column.
    ''' </summary>
    Public ds As New DataSetListadosExportarExcel

    Sub New()


    End Sub

    ''' <summary>
    ''' The column's position equals the call order. Alineado is matched against "IZQUIERDA" and
    ''' "DERECHA", and any other value centers the column. An empty formato leaves the detail cells
    ''' unformatted.
    ''' </summary>
    Sub AgregarCampo(ByVal campo As String, ByVal leyenda As String, ByVal alineado As String, ByVal totaliza As Boolean, ByVal formato As String)

        Dim r As DataSetListadosExportarExcel.EXCELRow = ds.EXCEL.NewEXCELRow()
        r.CAMPO = campo
        r.LEYENDA = leyenda
        r.ALINEADO = alineado
        r.TOTALIZA = totaliza
        r.FORMATO = formato
        ds.EXCEL.AddEXCELRow(r)

    End Sub

    ReadOnly Property dtColumnas() As DataSetListadosExportarExcel.EXCELDataTable
        Get
            dtColumnas = ds.EXCEL
        End Get
    End Property

    Sub Imprimir(ByVal oSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal titulo1 As String, ByVal titulo2 As String, ByVal titulo3 As String, ByVal dtDetalles As System.Data.DataTable)

        ' Captions go in this row, details in the following rows, and totals in the row after the
        ' last detail. With 5 detail rows: captions in row 10, data in rows 11–15, totals in row
        ' 16.
        Dim FilaInicio As Integer = 10

        oSheet.Cells(1, 1) = oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
        oSheet.Cells(2, 1) = oTABLA_CUIT.SELECT_DIRECCION(REGISTRO_CUIT) + " - " + oTABLA_CUIT.SELECT_LOCALIDAD(REGISTRO_CUIT) + " - " + oLI_TIPOS_PROVINCIAS.SELECT_NOMBRE(oTABLA_CUIT.SELECT_CODIGO_PROVINCIA(REGISTRO_CUIT))
        ' The leading apostrophe makes Excel store the line as literal text, so the CUIT is not
        ' reinterpreted as a number.
        oSheet.Cells(3, 1) = "'CUIT: " + oTABLA_CUIT.SELECT_CUIT(REGISTRO_CUIT)
        oSheet.Cells(5, 1) = titulo1
        oSheet.Range(oSheet.Cells(5, 1), oSheet.Cells(5, 1)).Font.Underline = Microsoft.Office.Interop.Excel.XlUnderlineStyle.xlUnderlineStyleSingle
        oSheet.Cells(7, 1) = titulo2
        oSheet.Cells(9, 1) = titulo3

        For i As Integer = 0 To ds.EXCEL.Count - 1
            oSheet.Cells(FilaInicio, i + 1) = ds.EXCEL(i).LEYENDA
        Next

        Dim CeldasLeyenada As Microsoft.Office.Interop.Excel.Range = oSheet.Range(oSheet.Cells(FilaInicio, 1), oSheet.Cells(FilaInicio, ds.EXCEL.Count))
        CeldasLeyenada.VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlTop
        Dim LeyenadaBorde1 As Microsoft.Office.Interop.Excel.Border = CeldasLeyenada.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
        LeyenadaBorde1.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        LeyenadaBorde1.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        Dim LeyenadaBorde2 As Microsoft.Office.Interop.Excel.Border = CeldasLeyenada.Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
        LeyenadaBorde2.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
        LeyenadaBorde2.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic

        For i As Integer = 0 To dtDetalles.Rows.Count - 1
            For j As Integer = 0 To ds.EXCEL.Rows.Count - 1

                ' Each value is looked up by the CAMPO name, so every registered field must exist
                ' as a column of dtDetalles.
                oSheet.Cells(FilaInicio + 1 + i, j + 1) = dtDetalles.Rows(i).Item(ds.EXCEL(j).CAMPO)
            Next
        Next

        'Calulos
        For i As Integer = 0 To ds.EXCEL.Count - 1
            If ds.EXCEL(i).TOTALIZA Then
                ' R1C1 offsets are relative to the totals cell. With 5 rows the formula in row 16
                ' reads SUM(R[-5]C:R[-1]C), which covers rows 11–15 of the same column. The format
                ' applied next is read through the column name "formato".
                oSheet.Range(oSheet.Cells(FilaInicio + dtDetalles.Rows.Count + 1, i + 1), oSheet.Cells(FilaInicio + dtDetalles.Rows.Count + 1, i + 1)).FormulaR1C1 = "=SUM(R[-" & dtDetalles.Rows.Count & "]C:R[-1]C)"
                'totales
                oSheet.Range(oSheet.Cells(FilaInicio + dtDetalles.Rows.Count + 1, i + 1), oSheet.Cells(FilaInicio + dtDetalles.Rows.Count + 1, i + 1)).NumberFormat = ds.EXCEL.Rows(i).Item("formato").ToString
            End If
        Next

        'Formatear Celdas
        For i As Integer = 0 To ds.EXCEL.Rows.Count - 1
            ' Only the detail rows get this format; the totals row gets its own format above.
            If ds.EXCEL(i).FORMATO <> "" Then
                oSheet.Range(oSheet.Cells(FilaInicio + 1, i + 1), oSheet.Cells(FilaInicio + dtDetalles.Rows.Count, i + 1)).NumberFormat = ds.EXCEL(i).FORMATO
            End If
        Next

        'Alineación Numerica EXCEL. Las Formulas las hace por columnas nunca filas
        For i As Integer = 0 To ds.EXCEL.Rows.Count - 1
            ' The range runs from the caption row to the last detail row, so the caption follows
            ' its column's alignment while the totals row keeps Excel's default.
            With oSheet.Range(oSheet.Cells(FilaInicio, i + 1), oSheet.Cells(FilaInicio + dtDetalles.Rows.Count, i + 1))
                Select Case ds.EXCEL(i).ALINEADO
                    Case "IZQUIERDA"
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignLeft
                    Case "DERECHA"
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                    Case Else
                        .HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                End Select
            End With
        Next

        '***************************CONTROL*******************************************
        For i As Integer = 0 To ds.EXCEL.Rows.Count - 1
            ' Draws a line under the last detail row across every registered column, which
            ' separates the data from the totals.
            Dim NumericaBorde2 As Microsoft.Office.Interop.Excel.Border = oSheet.Range(oSheet.Cells(FilaInicio + dtDetalles.Rows.Count, 1), oSheet.Cells(FilaInicio + dtDetalles.Rows.Count, ds.EXCEL.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            NumericaBorde2.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            NumericaBorde2.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        Next
        'CUADREITA PARA DESPUES DE LOS TOTALS
        For i As Integer = 0 To ds.EXCEL.Rows.Count - 1
            ' The range spans the last detail row and the totals row, so its bottom edge falls
            ' under the totals row.
            Dim NumericaBorde2 As Microsoft.Office.Interop.Excel.Border = oSheet.Range(oSheet.Cells(FilaInicio + dtDetalles.Rows.Count, 1), oSheet.Cells(FilaInicio + dtDetalles.Rows.Count + 1, ds.EXCEL.Rows.Count)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
            NumericaBorde2.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            NumericaBorde2.ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
        Next

        ' The width fit considers the rows from the captions to the totals, so the header lines
        ' and titles in rows 1–9 do not widen column A.
        With oSheet.Range(oSheet.Cells(FilaInicio, 1), oSheet.Cells(FilaInicio + dtDetalles.Rows.Count + 1, oSheet.Columns.Count))
            .Columns.AutoFit()
        End With
    End Sub


End Class
