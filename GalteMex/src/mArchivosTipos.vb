''' <summary>
''' Defines a Byte-backed enum of three modes, where zero means none chosen.
''' </summary>
Public Module mArchivosTipos
    Public Enum TiposWebServicesENUM As Byte
        Ninguno = 0
        Produccion = 1
        Homologacion = 2
    End Enum

End Module
