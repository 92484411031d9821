' Stand-in for the Excel interop assembly (Microsoft.Office.Interop.Excel): the sheets of a
' workbook, kept as ClosedXML worksheets.

Imports ClosedXML.Excel
Imports CX = ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Sheets
        Implements IEnumerable(Of Worksheet)

        Private ReadOnly libro As _Workbook

        Friend Sub New(ByVal libro As _Workbook)
            Me.libro = libro
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return libro.Libro.Worksheets.Count
            End Get
        End Property

        ''' <summary>
        ''' The sheet at a position (1 the first) or of a name.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    Return libro.Hoja(libro.Libro.Worksheet(CStr(Index)))
                End If
                Return libro.Hoja(libro.Libro.Worksheet(CInt(Index)))
            End Get
        End Property

        ''' <summary>
        ''' Adds a sheet before Before, after After, or else before the active sheet; the new sheet
        ''' becomes the active one.
        ''' </summary>
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal [Type] As Object = Nothing) As Worksheet
            ' Count and Type are ignored: one worksheet is always added, where Excel adds Count
            ' sheets of the given Type.
            Dim posicion As Integer
            If TypeOf After Is Worksheet Then
                posicion = CType(After, Worksheet).Hoja.Position + 1
            ElseIf TypeOf Before Is Worksheet Then
                posicion = CType(Before, Worksheet).Hoja.Position
            Else
                posicion = libro.HojaActiva.Position
            End If
            Dim n As Integer = libro.Libro.Worksheets.Count + 1
            While libro.Libro.Worksheets.Contains("Hoja" & n)
                n += 1
            End While
            libro.HojaActiva = libro.Libro.Worksheets.Add("Hoja" & n, posicion)
            Return libro.Hoja(libro.HojaActiva)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Worksheet) Implements IEnumerable(Of Worksheet).GetEnumerator
            Return libro.Libro.Worksheets.OrderBy(Function(x) x.Position).Select(Function(x) libro.Hoja(x)).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

    End Class

    Public Class Worksheet

        Friend ReadOnly Hoja As IXLWorksheet
        Private ReadOnly libro As _Workbook

        Friend Sub New(ByVal libro As _Workbook, ByVal hoja As IXLWorksheet)
            Me.libro = libro
            Me.Hoja = hoja
        End Sub

        Public Property Name As String
            Get
                Return Hoja.Name
            End Get
            Set(ByVal value As String)
                Hoja.Name = value
            End Set
        End Property

        ''' <summary>
        ''' The sheet's place in the workbook, from 1.
        ''' </summary>
        Public ReadOnly Property Index As Integer
            Get
                Return Hoja.Position
            End Get
        End Property

        ''' <summary>
        ''' All the cells; Cells(fila, columna) is one of them.
        ''' </summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, False)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber, True)
            End Get
        End Property

        ''' <summary>
        ''' The block from Cell1 to Cell2, each a Range or an address such as "A1" or "A1:C3".
        ''' </summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = Bloque(Cell1)
                If Cell2 Is Nothing OrElse TypeOf Cell2 Is System.Reflection.Missing Then
                    Return a
                End If
                Dim b As Range = Bloque(Cell2)
                Return New Range(Me, Math.Min(a.Fila1, b.Fila1), Math.Min(a.Columna1, b.Columna1), Math.Max(a.Fila2, b.Fila2), Math.Max(a.Columna2, b.Columna2), False)
            End Get
        End Property

        Private Function Bloque(ByVal celda As Object) As Range
            If TypeOf celda Is Range Then
                Return CType(celda, Range)
            End If
            Dim x As IXLRangeAddress = Hoja.Range(CStr(celda)).RangeAddress
            Return New Range(Me, x.FirstAddress.RowNumber, x.FirstAddress.ColumnNumber, x.LastAddress.RowNumber, x.LastAddress.ColumnNumber, False)
        End Function

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup(Hoja)
            End Get
        End Property

    End Class

    Public Class PageSetup

        Private ReadOnly hoja As IXLWorksheet

        Friend Sub New(ByVal hoja As IXLWorksheet)
            Me.hoja = hoja
        End Sub

        ''' <summary>
        ''' Rows printed on every page, as "$1:$9".
        ''' </summary>
        Public WriteOnly Property PrintTitleRows As String
            Set(ByVal value As String)
                ' Excel clears the title rows when given an empty text; here CInt of the empty
                ' piece throws.
                Dim filas() As String = value.Replace("$", "").Split(":"c)
                hoja.PageSetup.SetRowsToRepeatAtTop(CInt(filas(0)), CInt(filas(filas.Length - 1)))
            End Set
        End Property

        Public WriteOnly Property Orientation As XlPageOrientation
            Set(ByVal value As XlPageOrientation)
                hoja.PageSetup.PageOrientation = If(value = XlPageOrientation.xlLandscape, CX.XLPageOrientation.Landscape, CX.XLPageOrientation.Portrait)
            End Set
        End Property

        ''' <summary>
        ''' Excel's paper numbers are those of the file format, as ClosedXML's.
        ''' </summary>
        Public WriteOnly Property PaperSize As XlPaperSize
            Set(ByVal value As XlPaperSize)
                hoja.PageSetup.PaperSize = CType(CInt(value), CX.XLPaperSize)
            End Set
        End Property

        ''' <summary>
        ''' A percentage, or False to fit to FitToPagesWide by FitToPagesTall pages.
        ''' </summary>
        Public WriteOnly Property Zoom As Object
            Set(ByVal value As Object)
                If Not TypeOf value Is Boolean Then
                    hoja.PageSetup.Scale = CInt(value)
                End If
            End Set
        End Property

        Public WriteOnly Property FitToPagesWide As Object
            Set(ByVal value As Object)
                hoja.PageSetup.PagesWide = CInt(value)
            End Set
        End Property

        Public WriteOnly Property FitToPagesTall As Object
            Set(ByVal value As Object)
                hoja.PageSetup.PagesTall = CInt(value)
            End Set
        End Property

    End Class

End Namespace
