' Stand-in for the Excel interop assembly (Microsoft.Office.Interop.Excel): the PDF that
' ExportAsFixedFormat writes, in its plainest form - each sheet's cells as lines of monospaced
' text, columns as wide as the sheet's - through the Crystal Reports stand-in's PDF writer.

Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Friend Module mPDF

        ''' <summary>
        ''' The sheets one after the other, a blank line between them; landscape when a line is
        ''' longer than a portrait A4 page holds.
        ''' </summary>
        Friend Sub Escribir(ByVal libro As XLWorkbook, ByVal archivo As String)
            Dim lineas As New List(Of String)
            For Each hoja As IXLWorksheet In libro.Worksheets.OrderBy(Function(x) x.Position)
                If lineas.Count > 0 Then lineas.Add("")
                lineas.AddRange(LineasDeHoja(hoja))
            Next
            Dim apaisado As Boolean = lineas.Any(Function(x) x.Length > 108)
            CrystalDecisions.CrystalReports.Engine.PdfSimple.Escribir(archivo, lineas, apaisado)
        End Sub

        ''' <summary>
        ''' The used rows of a sheet, each cell's shown text where its column starts, running on over
        ''' empty cells to its right as in Excel, cut where the next cell with text starts.
        ''' </summary>
        Private Function LineasDeHoja(ByVal hoja As IXLWorksheet) As List(Of String)
            Dim resultado As New List(Of String)
            Dim usado As IXLRange = hoja.RangeUsed()
            If usado Is Nothing Then Return resultado
            Dim ultimaColumna As Integer = usado.RangeAddress.LastAddress.ColumnNumber
            Dim inicio(ultimaColumna + 1) As Integer
            For c As Integer = 1 To ultimaColumna
                inicio(c + 1) = inicio(c) + Math.Max(1, CInt(Math.Round(hoja.Column(c).Width))) + 1
            Next
            For f As Integer = 1 To usado.RangeAddress.LastAddress.RowNumber
                Dim textos(ultimaColumna) As String
                For c As Integer = 1 To ultimaColumna
                    textos(c) = hoja.Cell(f, c).GetFormattedString().Replace(vbCr, " ").Replace(vbLf, " ")
                Next
                Dim linea As New Text.StringBuilder
                For c As Integer = 1 To ultimaColumna
                    If textos(c) = "" Then Continue For
                    Dim siguiente As Integer = c + 1
                    While siguiente <= ultimaColumna AndAlso textos(siguiente) = ""
                        siguiente += 1
                    End While
                    Dim lugar As Integer = If(siguiente > ultimaColumna, Integer.MaxValue, inicio(siguiente) - inicio(c) - 1)
                    linea.Append(" "c, inicio(c) - linea.Length)
                    linea.Append(If(textos(c).Length > lugar, textos(c).Substring(0, lugar), textos(c)))
                Next
                resultado.Add(linea.ToString)
            Next
            Return resultado
        End Function

    End Module

End Namespace
