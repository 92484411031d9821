Module mVERSION0031

    ''' <summary>
    ''' Only seeds the receipt format types table and records version 31.
    ''' </summary>
    Public Sub VERSION0031(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 31

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 3, 28)

        ' INICIALIZAR TABLA DE TIPOS DE RECIBOS ::
        GalteMex.oSJ_TIPOS_FORMATO_RECIBO.INICIALIZA(trs)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
