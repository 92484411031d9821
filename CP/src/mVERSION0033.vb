Module mVERSION0033

    ''' <summary>
    ''' Only seeds the IIBB condition types table and records version 33.
    ''' </summary>
    Public Sub VERSION0033(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 33

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 4, 9)

        ' INICIALIZAR TABLA DE TIPOS DE CONDICION IIBB 
        LI_TIPOS_CONDICION_IIBB(trs)

        ' IDENTIFICAR VERSION ACTUALIZADA ::

        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

    Private Sub LI_TIPOS_CONDICION_IIBB(ByVal trs As SqlClient.SqlTransaction)
        GalteMex.oLI_TIPOS_CONDICION_IIBB.INICIALIZA(trs)
    End Sub

End Module
