' Stand-in for the Excel interop assembly (Microsoft.Office.Interop.Excel): the constants the
' program uses, with Excel's values.

Namespace Microsoft.Office.Interop.Excel

    Public Enum Constants
        xlAutomatic = -4105
        xlBoth = 1
        xlSolid = 1
        xlTop = -4160
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    ''' <summary>
    ''' Excel's XlVAlign also has centre (-4108), bottom (-4107) and others; this stub lists only
    ''' top.
    ''' </summary>
    Public Enum XlVAlign
        xlVAlignTop = -4160
    End Enum

    Public Enum XlTopBottom
        xlTop10Top = 1
    End Enum

    Public Enum XlUnderlineStyle
        xlUnderlineStyleSingle = 2
    End Enum

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Enum XlBorderWeight
        xlHairline = 1
        xlThin = 2
    End Enum

    Public Enum XlThemeColor
        xlThemeColorDark1 = 1
    End Enum

    Public Enum XlPageOrientation
        xlPortrait = 1
        xlLandscape = 2
    End Enum

    Public Enum XlPaperSize
        xlPaperLegal = 5
        xlPaperExecutive = 7
        xlPaperA4 = 9
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Enum XlFixedFormatType
        xlTypePDF = 0
    End Enum

End Namespace
