' Part of the Crystal Reports stand-in: writes the plainest valid PDF (Courier text lines, A4,
' as many pages as the lines need) for ReportDocument.Export.
Imports System.IO
Imports System.Text

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Module PdfSimple

        Private Const TAMANIO_LETRA As Integer = 8
        Private Const INTERLINEA As Integer = 10
        Private Const MARGEN As Integer = 36

        ''' <summary>
        ''' Crystal Reports' PDF export lays out the report's sections, fonts and graphics, but this
        ''' writes only the given lines in 8-point Courier. A line wider than the page is cut at a
        ''' fixed character count, not wrapped at word boundaries.
        ''' </summary>
        Friend Sub Escribir(ByVal ruta As String, ByVal lineas As List(Of String), ByVal apaisado As Boolean)
            Dim ancho As Integer = If(apaisado, 842, 595)
            Dim alto As Integer = If(apaisado, 595, 842)
            ' Courier: every character is 0.6 of the font size wide.
            Dim caracteres As Integer = CInt(Math.Floor((ancho - 2 * MARGEN) / (TAMANIO_LETRA * 0.6)))
            Dim porPagina As Integer = (alto - 2 * MARGEN) \ INTERLINEA

            Dim renglones As New List(Of String)
            For Each l As String In lineas
                Dim resto As String = If(l, "")
                Do
                    renglones.Add(resto.Substring(0, Math.Min(caracteres, resto.Length)))
                    resto = resto.Substring(Math.Min(caracteres, resto.Length))
                Loop While resto.Length > 0
            Next

            Dim paginas As New List(Of String)
            Dim i As Integer = 0
            Do
                Dim sb As New StringBuilder
                sb.Append("BT /F1 ").Append(TAMANIO_LETRA).Append(" Tf ").Append(INTERLINEA).Append(" TL ")
                sb.Append(MARGEN).Append(" ").Append(alto - MARGEN - TAMANIO_LETRA).Append(" Td" & vbLf)
                For j As Integer = i To Math.Min(i + porPagina, renglones.Count) - 1
                    sb.Append("(").Append(Escapar(renglones(j))).Append(") Tj T*" & vbLf)
                Next
                sb.Append("ET")
                paginas.Add(sb.ToString())
                i += porPagina
            Loop While i < renglones.Count

            ' Objects: 1 catalog, 2 page tree, 3 font, then a page and its content for each page.
            Dim objetos As New List(Of String)
            objetos.Add("<< /Type /Catalog /Pages 2 0 R >>")
            Dim hijos As New StringBuilder
            For p As Integer = 0 To paginas.Count - 1
                hijos.Append(4 + 2 * p).Append(" 0 R ")
            Next
            objetos.Add("<< /Type /Pages /Kids [" & hijos.ToString().Trim() & "] /Count " & paginas.Count & " >>")
            objetos.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>")
            For p As Integer = 0 To paginas.Count - 1
                objetos.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & ancho & " " & alto & "] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * p) & " 0 R >>")
                objetos.Add("<< /Length " & paginas(p).Length & " >>" & vbLf & "stream" & vbLf & paginas(p) & vbLf & "endstream")
            Next

            ' Latin-1: one byte a character, so string lengths are byte lengths.
            Dim latin1 As Encoding = Encoding.GetEncoding(28591)
            Using fs As New FileStream(ruta, FileMode.Create, FileAccess.Write)
                Dim escribir = Sub(s As String)
                                   Dim b As Byte() = latin1.GetBytes(s)
                                   fs.Write(b, 0, b.Length)
                               End Sub
                escribir("%PDF-1.4" & vbLf)
                Dim posiciones As New List(Of Long)
                For n As Integer = 0 To objetos.Count - 1
                    posiciones.Add(fs.Position)
                    escribir((n + 1) & " 0 obj" & vbLf & objetos(n) & vbLf & "endobj" & vbLf)
                Next
                Dim inicioXref As Long = fs.Position
                Dim xref As New StringBuilder
                xref.Append("xref" & vbLf & "0 ").Append(objetos.Count + 1).Append(vbLf)
                xref.Append("0000000000 65535 f " & vbLf)
                For Each pos As Long In posiciones
                    xref.Append(pos.ToString("0000000000")).Append(" 00000 n " & vbLf)
                Next
                xref.Append("trailer" & vbLf & "<< /Size ").Append(objetos.Count + 1).Append(" /Root 1 0 R >>" & vbLf)
                xref.Append("startxref" & vbLf).Append(inicioXref).Append(vbLf & "%%EOF" & vbLf)
                escribir(xref.ToString())
            End Using
        End Sub

        ''' <summary>PDF string escapes; characters outside Latin-1 become '?'.</summary>
        Private Function Escapar(ByVal s As String) As String
            Dim sb As New StringBuilder
            For Each c As Char In s
                Select Case c
                    Case "\"c, "("c, ")"c
                        sb.Append("\"c).Append(c)
                    Case Else
                        ' Tabs and other control characters also become '?' here, along with
                        ' characters outside Latin-1.
                        sb.Append(If(AscW(c) > 255 OrElse AscW(c) < 32, "?"c, c))
                End Select
            Next
            Return sb.ToString()
        End Function

    End Module

End Namespace
