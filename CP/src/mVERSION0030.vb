''' <summary>
''' Upgrade to version 30 that adds, through oSEGURIDAD_PERMISOS.INSERT, a SUPERVISORES entry for
''' the IMPORTAR VENTAS RG 3685 menu, then records the version.
''' </summary>
Module mVERSION0030

    Public Sub VERSION0030(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 30

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 3, 25)

        ' PERMISOO ::::::::::::::::::::::::::::
        GalteMex.oSEGURIDAD_PERMISOS.INSERT(trs, "SUPERVISORES", "LIQUIDACION IVA", "HERRAMIENTAS", "IMPORTAR VENTAS RG 3685", True, False, False, False, False)

        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
