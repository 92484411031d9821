''' <summary>
''' Holds a .NET numeric format string that left-pads a number with zeros to eight digits.
''' </summary>
Module CG_Module1
    Public Const CONST_CG_FORMATO_NUMERO_ASIENTO As String = "00000000"
End Module
