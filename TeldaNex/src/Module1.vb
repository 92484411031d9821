' Holds the base address of the AFIP registry person lookup, ending in a slash.
Imports System.Runtime.Serialization.Json

Module Module1
    Public Const URL_SR_PERSONA_V2 As String = "https://soa.afip.gob.ar/sr-padron/v2/persona/"
End Module
