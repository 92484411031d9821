Imports Sylania

Module mVERSION0020

    Public Sub VERSION0020(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 20

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2018, 12, 19)

        ' Acualizar MENU Sueldos y Jornales 
        GalteMex.oSEGURIDAD_MODULOS.UPDATE(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO", True, True, True, True, True)

        ' REFLEJAR MENUES EN SEGURIDAD TAMBIEN 
        GalteMex.oSEGURIDAD_PERMISOS.UPDATE(trs, "SUPERVISORES", "SUELDOS Y JORNALES", "MOVIMIENTOS", "CONCEPTOS VARIABLES POR LEGAJO", True, True, True, True, True)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
