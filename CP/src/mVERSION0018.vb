Imports System.Data.SqlClient
Module mVERSION0018

    ''' <summary>
    ''' Creates the enabled-modules table, then registers two help options. It grants SUPERVISORES
    ''' access to those two options and to security administration. Each call sets only the first of
    ''' the five flags.
    ''' </summary>
    Public Sub VERSION0018(ByVal trs As SqlClient.SqlTransaction)

        Dim nVersion As Integer
        nVersion = 18

        ' FECHA EMISION 
        Dim dFechaEmision As New Date(2018, 12, 17)

        ' 1. Create the table with MODULOS_HABILITADOS
        GalteMex.oCP_MODULOS_HABILITADOS.CREATE(trs)

        ' 2. DAR DE ALTA EL MODULO EN TOP-CONTADOR ::
        GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "CONTADORES PUBLICOS", "AYUDA", "DESCARGAR ACTUALIZACION", True, False, False, False, False)

        ' 3. DAR DE ALTA EL MODULO EN PUBLICO PARA VISUALIZARLO ::
        GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "CONTADORES PUBLICOS", "AYUDA", "INFORMACION DEL SISTEMA", True, False, False, False, False)

        ' 4. DAR DE ALTA EL MODULO EN PUBLICO PARA VISUALIZARLO ::
        GalteMex.oSEGURIDAD_PERMISOS.INSERT(trs, "SUPERVISORES", "CONTADORES PUBLICOS", "SEGURIDAD", "ADMINISTRACION", True, False, False, False, False)

        ' 5. DAR DE ALTA EL MODULO EN PUBLICO PARA VISUALIZARLO ::
        GalteMex.oSEGURIDAD_PERMISOS.INSERT(trs, "SUPERVISORES", "CONTADORES PUBLICOS", "AYUDA", "DESCARGAR ACTUALIZACION", True, False, False, False, False)

        ' 6. DAR DE ALTA EL MODULO EN PUBLICO PARA VISUALIZARLO ::
        GalteMex.oSEGURIDAD_PERMISOS.INSERT(trs, "SUPERVISORES", "CONTADORES PUBLICOS", "AYUDA", "INFORMACION DEL SISTEMA", True, False, False, False, False)

        ' IDENTIFICAR VERSION ACTUALIZADA ::
        GalteMex.oVERSION.UPDATE_VERSION(trs, nVersion, dFechaEmision)

    End Sub

End Module
