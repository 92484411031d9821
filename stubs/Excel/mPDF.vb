' Stand-in for the Excel interop assembly (Microsoft.Office.Interop.Excel): the PDF that
' ExportAsFixedFormat writes, in its plainest form - each sheet's cells as lines of monospaced
' text, columns as wide as the sheet's, on A4 pages.

Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Friend Module mPDF

        Private Const ANCHO_PAGINA As Integer = 595
        Private Const ALTO_PAGINA As Integer = 842
        Private Const MARGEN As Integer = 36

        Friend Sub Escribir(ByVal libro As XLWorkbook, ByVal archivo As String)
            Dim paginas As New List(Of String)
            For Each hoja As IXLWorksheet In libro.Worksheets.OrderBy(Function(x) x.Position)
                Dim lineas As List(Of String) = LineasDeHoja(hoja)
                ' Courier is 0.6 of its size wide: the size is cut down until the longest line fits.
                Dim largo As Integer = Math.Max(1, lineas.Select(Function(x) x.Length).DefaultIfEmpty(1).Max())
                Dim tamano As Double = Math.Max(4, Math.Min(9, (ANCHO_PAGINA - 2 * MARGEN) / (largo * 0.6)))
                Dim interlineado As Double = tamano * 1.2
                Dim porPagina As Integer = CInt(Math.Floor((ALTO_PAGINA - 2 * MARGEN) / interlineado))
                For inicio As Integer = 0 To Math.Max(0, lineas.Count - 1) Step porPagina
                    Dim contenido As New Text.StringBuilder
                    contenido.Append("BT /F1 " & Numero(tamano) & " Tf " & Numero(interlineado) & " TL " & MARGEN & " " & (ALTO_PAGINA - MARGEN) & " Td" & vbLf)
                    For Each linea As String In lineas.Skip(inicio).Take(porPagina)
                        contenido.Append("(" & linea.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") Tj T*" & vbLf)
                    Next
                    contenido.Append("ET")
                    paginas.Add(contenido.ToString)
                Next
            Next

            ' Objects: 1 catalogue, 2 page tree, 3 font, then a page and its content for each page.
            Dim objetos As New List(Of String)
            Dim hijos As String = String.Join(" ", Enumerable.Range(0, paginas.Count).Select(Function(i) (4 + 2 * i) & " 0 R"))
            objetos.Add("<< /Type /Catalog /Pages 2 0 R >>")
            objetos.Add("<< /Type /Pages /Kids [" & hijos & "] /Count " & paginas.Count & " >>")
            objetos.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            For i As Integer = 0 To paginas.Count - 1
                objetos.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & ANCHO_PAGINA & " " & ALTO_PAGINA & "] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * i) & " 0 R >>")
                objetos.Add("<< /Length " & paginas(i).Length & " >>" & vbLf & "stream" & vbLf & paginas(i) & vbLf & "endstream")
            Next

            ' Latin-1 keeps one byte a character, so offsets are string positions.
            Dim pdf As New Text.StringBuilder("%PDF-1.4" & vbLf)
            Dim posiciones As New List(Of Integer)
            For i As Integer = 0 To objetos.Count - 1
                posiciones.Add(pdf.Length)
                pdf.Append((i + 1) & " 0 obj" & vbLf & objetos(i) & vbLf & "endobj" & vbLf)
            Next
            Dim xref As Integer = pdf.Length
            pdf.Append("xref" & vbLf & "0 " & (objetos.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each p As Integer In posiciones
                pdf.Append(p.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            pdf.Append("trailer" & vbLf & "<< /Size " & (objetos.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            IO.File.WriteAllBytes(archivo, Text.Encoding.GetEncoding("iso-8859-1").GetBytes(pdf.ToString))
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

        Private Function Numero(ByVal x As Double) As String
            Return x.ToString("0.##", Globalization.CultureInfo.InvariantCulture)
        End Function

    End Module

End Namespace
