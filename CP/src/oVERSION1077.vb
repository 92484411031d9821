' Adds a security module entry and creates the SJ_TABLA_LEGAJOS_CECE table for version 1077. The
' module entry is added first, then the table is created, then the global version is stamped.
Imports GalteMex

Public Class oVERSION1077

    Private Shared numero_version As Integer = 1077
    Private Shared fecha_version As DateTime = #2022-08-03#
    Private Shared comentarios As String = "Seteo del tipo de formato de libro de sueldos."

    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

        SEGURIDAD_MODULOS(trs)
        SJ_TABLA_LEGAJOS_CECE(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

    End Sub

    Private Shared Sub SJ_TABLA_LEGAJOS_CECE(ByVal trs As SqlClient.SqlTransaction)

        ' The table is created only while its registry version is below 1077. The registry row is
        ' then stamped with VERSION_CODIGO_FUENTE rather than 1077.
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_LEGAJOS_CECE") < numero_version Then

            oSJ_TABLA_LEGAJOS_CECE.CREATE(trs)

            oCP_TABLAS.UPDATE(trs, "SJ_TABLA_LEGAJOS_CECE", oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)

        End If

    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlClient.SqlTransaction)

        ' This call has no version gate, so each run calls INSERT again with the same module names
        ' and flags.
        oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - CECE", True, False, False, False, True)

    End Sub

End Class
