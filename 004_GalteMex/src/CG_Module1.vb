Imports Melrilia_Encripta_Lib

Public Module CG_Module1

    ''' <summary>
    ''' Shared across the whole process; it stays 0 until something assigns it.
    ''' </summary>
    Public CG_EJERCICIO As Int16

End Module
