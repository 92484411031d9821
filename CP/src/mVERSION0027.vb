Module mVERSION0027

    ''' <summary>
    ''' The module row is inserted before the SUPERVISORES permission that names the same module and
    ''' option.
    ''' </summary>
    Public Sub VERSION0027(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 27

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2019, 3, 18)

        ' DAR DE ALTA EL MODULO EN CONTADORES PUBLICOS PARA VISUALIZARLO POR LOS ROLES INDICADOS :::
        GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DDJJ - AGENTES INGRESOS BRUTOS", True, False, False, False, True)

        ' DAR DE ALTA EL MENU EN OTROS - ROLES ::::
        GalteMex.oSEGURIDAD_PERMISOS.INSERT(trs, "SUPERVISORES", "LIQUIDACION IVA", "LISTADOS", "DDJJ - AGENTES INGRESOS BRUTOS", True, True, True, True, True)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
