' Exposes NOMORG, which returns the name that oTABLA_CUIT.SELECT_NOMBRE gives for the current
' REGISTRO_CUIT.
Imports GalteMex

Public Module mCUIT

    Public Function NOMORG() As String
        Return oTABLA_CUIT.SELECT_NOMBRE(REGISTRO_CUIT)
    End Function

End Module
