Module mVERSION0019

    ''' <summary>
    ''' Only seeds the VAT percentage types table and records version 19.
    ''' </summary>
    Public Sub VERSION0019(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 19

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2018, 12, 19)

        ' INICIALIAZA TIPOS DE PORCENTAJE DE IVA
        GalteMex.oLI_TIPOS_PORCENTAJE_IVA.INICIALIZA(trs)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
