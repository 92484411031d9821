''' <summary>
''' Shares an always-true SQL condition text, fit for an empty WHERE filter.
''' </summary>
Public Module mLI_CONS

    Public CONST_WHERE_NULO As String = "1 = 1"

End Module
