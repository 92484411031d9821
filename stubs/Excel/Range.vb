' Stand-in for the Excel interop assembly (Microsoft.Office.Interop.Excel): a block of cells of a
' sheet, with the values and formats the program sets, written to the ClosedXML worksheet.

Imports ClosedXML.Excel
Imports CX = ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Range

        Friend ReadOnly Hoja As Worksheet
        Friend ReadOnly Fila1, Columna1, Fila2, Columna2 As Integer
        ' Set for the Range that Columns returns: it counts and fits columns.
        Private ReadOnly PorColumnas As Boolean

        Friend Sub New(ByVal hoja As Worksheet, ByVal fila1 As Integer, ByVal columna1 As Integer, ByVal fila2 As Integer, ByVal columna2 As Integer, ByVal porColumnas As Boolean)
            Me.Hoja = hoja
            Me.Fila1 = fila1
            Me.Columna1 = columna1
            Me.Fila2 = fila2
            Me.Columna2 = columna2
            Me.PorColumnas = porColumnas
        End Sub

        Friend Function Rango() As IXLRange
            Return Hoja.Hoja.Range(Fila1, Columna1, Fila2, Columna2)
        End Function

        ''' <summary>
        ''' The cell at (RowIndex, ColumnIndex) counted from the block's top left corner, or with one
        ''' index the n-th cell row by row. Assigning to it sets the cell's value.
        ''' </summary>
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return Celda(RowIndex, ColumnIndex)
            End Get
            Set(ByVal value As Object)
                Celda(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        Private Function Celda(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Dim fila, columna As Integer
            If ColumnIndex Is Nothing OrElse TypeOf ColumnIndex Is System.Reflection.Missing Then
                Dim n As Integer = CInt(RowIndex) - 1
                Dim ancho As Integer = Columna2 - Columna1 + 1
                fila = Fila1 + n \ ancho
                columna = Columna1 + n Mod ancho
            Else
                fila = Fila1 + CInt(RowIndex) - 1
                columna = Columna1 + CInt(ColumnIndex) - 1
            End If
            Return New Range(Hoja, fila, columna, fila, columna, False)
        End Function

        ''' <summary>
        ''' The value of the first cell; assigning sets every cell of the block.
        ''' </summary>
        Public Property Value As Object
            Get
                ' Excel returns a two-dimensional array for a block of several cells; this stub
                ' returns only the top left cell's value.
                Return LeerValor(Hoja.Hoja.Cell(Fila1, Columna1))
            End Get
            Set(ByVal valor As Object)
                ' Excel spreads an array over the cells; here an array falls through to ToString
                ' in AsignarValor and every cell gets that text.
                For Each c As IXLCell In Rango().Cells(False)
                    AsignarValor(c, valor)
                Next
            End Set
        End Property

        ''' <summary>
        ''' Sets a cell as Excel takes a value: numbers, dates and booleans as such, a text starting
        ''' with = as a formula and one starting with an apostrophe as the text after it.
        ''' </summary>
        Friend Shared Sub AsignarValor(ByVal c As IXLCell, ByVal valor As Object)
            If valor Is Nothing OrElse TypeOf valor Is DBNull Then
                c.Value = Blank.Value
            ElseIf TypeOf valor Is String Then
                Dim texto As String = CStr(valor)
                If texto.StartsWith("'") Then
                    c.Value = texto.Substring(1)
                ElseIf texto.StartsWith("=") AndAlso texto.Length > 1 Then
                    c.FormulaA1 = texto.Substring(1)
                Else
                    ' Excel turns a numeric text such as "12" into the number 12 when it is
                    ' assigned; here it stays text.
                    c.Value = texto
                End If
            ElseIf TypeOf valor Is Date Then
                c.Value = CDate(valor)
            ElseIf TypeOf valor Is Boolean Then
                c.Value = CBool(valor)
            ElseIf TypeOf valor Is TimeSpan Then
                c.Value = CType(valor, TimeSpan)
            ElseIf IsNumeric(valor) AndAlso Not TypeOf valor Is Char Then
                c.Value = CDbl(valor)
            Else
                c.Value = valor.ToString
            End If
        End Sub

        Private Shared Function LeerValor(ByVal c As IXLCell) As Object
            Dim v As XLCellValue = c.Value
            Select Case v.Type
                Case XLDataType.Blank
                    Return Nothing
                Case XLDataType.Boolean
                    Return v.GetBoolean
                Case XLDataType.Number
                    Return v.GetNumber
                Case XLDataType.Text
                    Return v.GetText
                Case XLDataType.DateTime
                    Return v.GetDateTime
                Case XLDataType.TimeSpan
                    Return v.GetTimeSpan
                Case Else
                    ' An error value gives its text here, where Excel through interop gives an
                    ' Integer error code.
                    Return v.ToString
            End Select
        End Function

        ''' <summary>
        ''' A formula in R1C1 notation; like Excel, closing parentheses left out are added.
        ''' </summary>
        Public WriteOnly Property FormulaR1C1 As Object
            Set(ByVal value As Object)
                Dim texto As String = CStr(value)
                If Not texto.StartsWith("=") Then
                    Me.Value = value
                    Exit Property
                End If
                texto = texto.Substring(1)
                Dim faltan As Integer = texto.Count(Function(x) x = "("c) - texto.Count(Function(x) x = ")"c)
                If faltan > 0 Then texto &= New String(")"c, faltan)
                For Each c As IXLCell In Rango().Cells(False)
                    c.FormulaR1C1 = texto
                Next
            End Set
        End Property

        ''' <summary>
        ''' Excel lets NumberFormat and the other formatting properties be read as well; in this
        ''' stub they can only be set.
        ''' </summary>
        Public WriteOnly Property NumberFormat As Object
            Set(ByVal value As Object)
                Rango().Style.NumberFormat.Format = CStr(value)
            End Set
        End Property

        Public WriteOnly Property HorizontalAlignment As Object
            Set(ByVal value As Object)
                ' Values other than left, right and centre, such as Excel's general or justify,
                ' leave the alignment unchanged here.
                Select Case CInt(value)
                    Case XlHAlign.xlHAlignLeft
                        Rango().Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Left
                    Case XlHAlign.xlHAlignRight
                        Rango().Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Right
                    Case XlHAlign.xlHAlignCenter
                        Rango().Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                End Select
            End Set
        End Property

        ''' <summary>
        ''' Excel's top, center and bottom (-4160, -4108, -4107); other values change nothing.
        ''' </summary>
        Public WriteOnly Property VerticalAlignment As Object
            Set(ByVal value As Object)
                Select Case CInt(value)
                    Case XlVAlign.xlVAlignTop
                        Rango().Style.Alignment.Vertical = XLAlignmentVerticalValues.Top
                    Case -4108
                        Rango().Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
                    Case -4107
                        Rango().Style.Alignment.Vertical = XLAlignmentVerticalValues.Bottom
                End Select
            End Set
        End Property

        Public WriteOnly Property WrapText As Object
            Set(ByVal value As Object)
                Rango().Style.Alignment.WrapText = CBool(value)
            End Set
        End Property

        ''' <summary>
        ''' Width of the block's columns, in characters.
        ''' </summary>
        Public WriteOnly Property ColumnWidth As Object
            Set(ByVal value As Object)
                For c As Integer = Columna1 To Columna2
                    Hoja.Hoja.Column(c).Width = CDbl(value)
                Next
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Hoja, Fila1, Columna1, Fila2, Columna2, True)
            End Get
        End Property

        ''' <summary>
        ''' Cells in the block, or columns for the Range that Columns returns.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                If PorColumnas Then
                    Return Columna2 - Columna1 + 1
                End If
                Return CInt(CLng(Fila2 - Fila1 + 1) * (Columna2 - Columna1 + 1))
            End Get
        End Property

        ''' <summary>
        ''' Fits the width of the block's columns to the cells of the block (those in use).
        ''' </summary>
        Public Function AutoFit() As Object
            Dim usado As IXLRange = Hoja.Hoja.RangeUsed()
            If usado Is Nothing Then Return Nothing
            Dim hastaFila As Integer = Math.Min(Fila2, usado.RangeAddress.LastAddress.RowNumber)
            Dim hastaColumna As Integer = Math.Min(Columna2, usado.RangeAddress.LastAddress.ColumnNumber)
            For c As Integer = Columna1 To hastaColumna
                If Fila1 <= hastaFila Then
                    Hoja.Hoja.Column(c).AdjustToContents(Fila1, hastaFila)
                End If
            Next
            Return Nothing
        End Function

    End Class

    Public Class Font

        Private ReadOnly rango As Range

        Friend Sub New(ByVal rango As Range)
            Me.rango = rango
        End Sub

        Public WriteOnly Property Underline As Object
            Set(ByVal value As Object)
                ' Excel also draws double and accounting underlines; here any style but single
                ' removes the underline.
                rango.Rango().Style.Font.Underline = If(CInt(value) = XlUnderlineStyle.xlUnderlineStyleSingle, XLFontUnderlineValues.Single, XLFontUnderlineValues.None)
            End Set
        End Property

    End Class

    Public Class Borders

        Private ReadOnly rango As Range

        Friend Sub New(ByVal rango As Range)
            Me.rango = rango
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As XlBordersIndex) As Border
            Get
                Return New Border(rango, {Index})
            End Get
        End Property

        ''' <summary>
        ''' Every border of every cell of the block.
        ''' </summary>
        Private Function Todos() As Border
            Return New Border(rango, {XlBordersIndex.xlEdgeLeft, XlBordersIndex.xlEdgeTop, XlBordersIndex.xlEdgeBottom, XlBordersIndex.xlEdgeRight, XlBordersIndex.xlInsideVertical, XlBordersIndex.xlInsideHorizontal})
        End Function

        Public WriteOnly Property LineStyle As Object
            Set(ByVal value As Object)
                Todos().LineStyle = value
            End Set
        End Property

        Public WriteOnly Property ColorIndex As Object
            Set(ByVal value As Object)
                Todos().ColorIndex = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Edges (or inner lines) of a block; a line is drawn in the automatic colour, its style from
    ''' LineStyle and Weight.
    ''' </summary>
    Public Class Border

        Private ReadOnly rango As Range
        Private ReadOnly indices() As XlBordersIndex
        Private estilo As Integer = XlLineStyle.xlContinuous
        Private peso As Integer = XlBorderWeight.xlThin

        Friend Sub New(ByVal rango As Range, ByVal indices() As XlBordersIndex)
            Me.rango = rango
            Me.indices = indices
        End Sub

        Public WriteOnly Property LineStyle As Object
            Set(ByVal value As Object)
                estilo = CInt(value)
                Aplicar()
            End Set
        End Property

        Public WriteOnly Property Weight As Object
            Set(ByVal value As Object)
                peso = CInt(value)
                Aplicar()
            End Set
        End Property

        ''' <summary>
        ''' Only the automatic colour (black) is used.
        ''' </summary>
        Public WriteOnly Property ColorIndex As Object
            Set(ByVal value As Object)
            End Set
        End Property

        ''' <summary>
        ''' Ignored here; in Excel it lightens or darkens the border colour.
        ''' </summary>
        Public WriteOnly Property TintAndShade As Object
            Set(ByVal value As Object)
            End Set
        End Property

        Private Sub Aplicar()
            Dim linea As XLBorderStyleValues
            ' Only xlLineStyleNone (-4142) removes the line; Excel's dashed, dotted and double
            ' styles are all drawn as solid lines here.
            If estilo = -4142 Then
                linea = XLBorderStyleValues.None
            Else
                Select Case peso
                    Case XlBorderWeight.xlHairline : linea = XLBorderStyleValues.Hair
                    Case -4138 : linea = XLBorderStyleValues.Medium
                    Case 4 : linea = XLBorderStyleValues.Thick
                    Case Else : linea = XLBorderStyleValues.Thin
                End Select
            End If
            Dim h As IXLWorksheet = rango.Hoja.Hoja
            With rango
                For Each i As XlBordersIndex In indices
                    Select Case i
                        Case XlBordersIndex.xlEdgeTop
                            h.Range(.Fila1, .Columna1, .Fila1, .Columna2).Style.Border.TopBorder = linea
                        Case XlBordersIndex.xlEdgeBottom
                            h.Range(.Fila2, .Columna1, .Fila2, .Columna2).Style.Border.BottomBorder = linea
                        Case XlBordersIndex.xlEdgeLeft
                            h.Range(.Fila1, .Columna1, .Fila2, .Columna1).Style.Border.LeftBorder = linea
                        Case XlBordersIndex.xlEdgeRight
                            h.Range(.Fila1, .Columna2, .Fila2, .Columna2).Style.Border.RightBorder = linea
                        Case XlBordersIndex.xlInsideVertical
                            If .Columna2 > .Columna1 Then h.Range(.Fila1, .Columna1, .Fila2, .Columna2 - 1).Style.Border.RightBorder = linea
                        Case XlBordersIndex.xlInsideHorizontal
                            If .Fila2 > .Fila1 Then h.Range(.Fila1, .Columna1, .Fila2 - 1, .Columna2).Style.Border.BottomBorder = linea
                    End Select
                Next
            End With
        End Sub

    End Class

    ''' <summary>
    ''' Shading of a block: a solid fill in a theme colour, lightened or darkened by TintAndShade.
    ''' </summary>
    Public Class Interior

        Private ReadOnly rango As Range
        Private tema As Integer = 0
        Private tono As Double = 0

        Friend Sub New(ByVal rango As Range)
            Me.rango = rango
        End Sub

        Public WriteOnly Property Pattern As Object
            Set(ByVal value As Object)
                ' Excel's other patterns, such as grey shades or stripes, give no pattern here.
                rango.Rango().Style.Fill.PatternType = If(CInt(value) = Constants.xlSolid, XLFillPatternValues.Solid, XLFillPatternValues.None)
            End Set
        End Property

        ''' <summary>
        ''' Only the automatic pattern colour is used.
        ''' </summary>
        Public WriteOnly Property PatternColorIndex As Object
            Set(ByVal value As Object)
            End Set
        End Property

        ''' <summary>
        ''' Ignored here; in Excel it lightens or darkens the pattern colour.
        ''' </summary>
        Public WriteOnly Property PatternTintAndShade As Object
            Set(ByVal value As Object)
            End Set
        End Property

        Public WriteOnly Property ThemeColor As Object
            Set(ByVal value As Object)
                tema = CInt(value)
                Aplicar()
            End Set
        End Property

        Public WriteOnly Property TintAndShade As Object
            Set(ByVal value As Object)
                tono = CDbl(value)
                Aplicar()
            End Set
        End Property

        ''' <summary>
        ''' Excel's xlThemeColorDark1 is the theme colour its dialogs call "Background 1".
        ''' </summary>
        Private Sub Aplicar()
            ' Excel's other theme colours leave the fill unchanged here.
            If tema = XlThemeColor.xlThemeColorDark1 Then
                rango.Rango().Style.Fill.BackgroundColor = XLColor.FromTheme(CX.XLThemeColor.Background1, tono)
            End If
        End Sub

    End Class

End Namespace
