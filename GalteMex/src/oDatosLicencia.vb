''' <summary>
''' Holds shared settings: two type-name constants, one fixed date and a string and date that other
''' code sets at run time.
''' </summary>
Public Class oDatosLicencia
    Public Const TIPO_HARDKEY As String = "HARDKEY"
    Public Const TIPO_FINGERPRINT As String = "FINGERPRINT"

    Public Shared CONST_FECHA_VENCE_CONSTANTE As Date = #12/30/2025#

    Public Shared TIPO_CONTOL_LICENCIA As String = ""
    Public Shared FECHA_VENCE_LICENCIA_VARIABLE As Date
End Class
