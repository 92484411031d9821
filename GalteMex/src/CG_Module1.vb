' Shares an eight-zero number format and one module-wide Int16 value.
Imports Melrilia_Encripta_Lib

Public Module CG_Module1

    Public Const CONST_CG_FORMATO_NUMERO_ASIENTO As String = "00000000"

    Public CG_EJERCICIO As Int16

End Module
