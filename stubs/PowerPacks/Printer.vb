' Stand-in for the VB6-compatibility printer of the Visual Basic Power Packs
' (Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6), which is not to be had. A printer
' is a device: this one keeps the text and lines placed on each page, in the VB6 way (CurrentX,
' CurrentY, a user scale set through ScaleWidth/ScaleHeight/ScaleLeft/ScaleTop), and EndDoc sends
' the pages to the installed printer of that name through System.Drawing.Printing. Besides the
' installed printers there is one with no name (the one the print dialog names when none is
' installed): it writes each page as an A4 image, IMPRESORA_<date>_<page>.png, in the user's
' documents folder.

Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Module PrinterGlobals

        ''' <summary>
        ''' One Printer for each printer installed on the machine, and the printer to files.
        ''' </summary>
        Public ReadOnly Property Printers As List(Of Printer)
            Get
                Dim lista As New List(Of Printer)
                For Each nombre As String In PrinterSettings.InstalledPrinters
                    lista.Add(New Printer(nombre))
                Next
                lista.Add(New Printer(""))
                Return lista
            End Get
        End Property

    End Module

    Public Class Printer

        Private Const TWIPS_POR_PUNTO As Single = 20

        Public ReadOnly Property DeviceName As String

        ''' <summary>
        ''' 1 portrait, 2 landscape.
        ''' </summary>
        Public Property Orientation As Short = 1

        Public Property FontName As String = "Courier New"
        Public Property FontSize As Single = 10
        Public Property FontBold As Boolean
        Public Property FontUnderline As Boolean

        Public Property CurrentX As Single
        Public Property CurrentY As Single
        Public Property ScaleLeft As Single
        Public Property ScaleTop As Single

        Private _ScaleWidth As Single = 0
        Private _ScaleHeight As Single = 0

        ' Drawings of each page, in points from the page's top left corner.
        Private ReadOnly paginas As New List(Of List(Of Action(Of Graphics)))
        Private paginaActual As New List(Of Action(Of Graphics))

        ' Not an installed printer: the pages go to image files.
        Private ReadOnly aArchivo As Boolean

        Public Sub New(ByVal nombre As String)
            DeviceName = nombre
            aArchivo = Not PrinterSettings.InstalledPrinters.Cast(Of String).Contains(nombre)
        End Sub

        ''' <summary>
        ''' Page size in points for the orientation set, from the printer's default paper.
        ''' </summary>
        Private Function TamanoPagina() As SizeF
            Dim ajustes As New PrinterSettings With {.PrinterName = DeviceName}
            Dim papel As PaperSize = If(aArchivo, New PaperSize("A4", 827, 1169), ajustes.DefaultPageSettings.PaperSize)
            ' Paper sizes come in hundredths of an inch.
            Dim ancho As Single = papel.Width * 72.0! / 100
            Dim alto As Single = papel.Height * 72.0! / 100
            If Orientation = 2 Then
                Return New SizeF(alto, ancho)
            End If
            Return New SizeF(ancho, alto)
        End Function

        ''' <summary>
        ''' Width of the page in user units: twips until it is set.
        ''' </summary>
        Public Property ScaleWidth As Single
            Get
                If _ScaleWidth = 0 Then Return TamanoPagina.Width * TWIPS_POR_PUNTO
                Return _ScaleWidth
            End Get
            Set(ByVal value As Single)
                _ScaleWidth = value
            End Set
        End Property

        Public Property ScaleHeight As Single
            Get
                If _ScaleHeight = 0 Then Return TamanoPagina.Height * TWIPS_POR_PUNTO
                Return _ScaleHeight
            End Get
            Set(ByVal value As Single)
                _ScaleHeight = value
            End Set
        End Property

        Private Function Fuente() As Font
            Dim estilo As FontStyle = FontStyle.Regular
            If FontBold Then estilo = estilo Or FontStyle.Bold
            If FontUnderline Then estilo = estilo Or FontStyle.Underline
            Return New Font(FontName, FontSize, estilo, GraphicsUnit.Point)
        End Function

        ' Points per user unit, across and down.
        Private Function EscalaX() As Single
            Return TamanoPagina.Width / ScaleWidth
        End Function

        Private Function EscalaY() As Single
            Return TamanoPagina.Height / ScaleHeight
        End Function

        Private Function Medir(ByVal texto As String) As SizeF
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp), f As Font = Fuente()
                g.PageUnit = GraphicsUnit.Point
                Dim tamano As SizeF = g.MeasureString(texto, f, PointF.Empty, StringFormat.GenericTypographic)
                Return New SizeF(tamano.Width, f.GetHeight(g))
            End Using
        End Function

        Public Function TextWidth(ByVal texto As String) As Single
            Return Medir(texto).Width / EscalaX()
        End Function

        Public Function TextHeight(ByVal texto As String) As Single
            Return Medir(texto).Height / EscalaY()
        End Function

        ''' <summary>
        ''' Places the text at CurrentX, CurrentY; then CurrentX goes back to the left and CurrentY
        ''' down one line.
        ''' </summary>
        Public Sub Print(ByVal texto As String)
            Dim x As Single = (CurrentX - ScaleLeft) * EscalaX()
            Dim y As Single = (CurrentY - ScaleTop) * EscalaY()
            Dim f As Font = Fuente()
            paginaActual.Add(Sub(g As Graphics) g.DrawString(texto, f, Brushes.Black, x, y, StringFormat.GenericTypographic))
            CurrentY += TextHeight(texto)
            CurrentX = ScaleLeft
        End Sub

        ''' <summary>
        ''' A line from (x1, y1) to (x2, y2), or with box the rectangle they span.
        ''' </summary>
        Public Sub Line(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, Optional ByVal color As Integer = 0, Optional ByVal box As Boolean = False)
            Dim px1 As Single = (x1 - ScaleLeft) * EscalaX(), py1 As Single = (y1 - ScaleTop) * EscalaY()
            Dim px2 As Single = (x2 - ScaleLeft) * EscalaX(), py2 As Single = (y2 - ScaleTop) * EscalaY()
            Dim lapiz As New Pen(ColorTranslator.FromWin32(color), 0.5!)
            If box Then
                paginaActual.Add(Sub(g As Graphics) g.DrawRectangle(lapiz, Math.Min(px1, px2), Math.Min(py1, py2), Math.Abs(px2 - px1), Math.Abs(py2 - py1)))
            Else
                paginaActual.Add(Sub(g As Graphics) g.DrawLine(lapiz, px1, py1, px2, py2))
            End If
            CurrentX = x2
            CurrentY = y2
        End Sub

        Public Sub NewPage()
            paginas.Add(paginaActual)
            paginaActual = New List(Of Action(Of Graphics))
            CurrentX = ScaleLeft
            CurrentY = ScaleTop
        End Sub

        ''' <summary>
        ''' Discards the pages not yet sent.
        ''' </summary>
        Public Sub KillDoc()
            paginas.Clear()
            paginaActual = New List(Of Action(Of Graphics))
        End Sub

        ''' <summary>
        ''' Sends the pages to the printer.
        ''' </summary>
        Public Sub EndDoc()
            paginas.Add(paginaActual)
            Dim pendientes As New Queue(Of List(Of Action(Of Graphics)))(paginas)
            KillDoc()
            If aArchivo Then
                Dim nombre As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "IMPRESORA_" & Date.Now.ToString("yyyyMMdd_HHmmss") & "_")
                For n As Integer = 1 To pendientes.Count
                    ' 100 dots an inch.
                    Using imagen As New Bitmap(CInt(TamanoPagina.Width * 100 / 72), CInt(TamanoPagina.Height * 100 / 72))
                        imagen.SetResolution(100, 100)
                        Using g As Graphics = Graphics.FromImage(imagen)
                            g.Clear(Color.White)
                            g.PageUnit = GraphicsUnit.Point
                            For Each dibujo As Action(Of Graphics) In pendientes.Dequeue()
                                dibujo(g)
                            Next
                        End Using
                        imagen.Save(nombre & n & ".png", Imaging.ImageFormat.Png)
                    End Using
                Next
                Return
            End If
            Using documento As New PrintDocument
                documento.PrinterSettings.PrinterName = DeviceName
                documento.DefaultPageSettings.Landscape = (Orientation = 2)
                AddHandler documento.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                                     e.Graphics.PageUnit = GraphicsUnit.Point
                                                     For Each dibujo As Action(Of Graphics) In pendientes.Dequeue()
                                                         dibujo(e.Graphics)
                                                     Next
                                                     e.HasMorePages = pendientes.Count > 0
                                                 End Sub
                documento.Print()
            End Using
        End Sub

    End Class

End Namespace
