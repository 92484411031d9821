' Applies version 65: it registers a security module, creates the F1357 table, reinitializes
' SICOSS concept types and adds a BIT column to SJ_TABLA_CONCEPTOS. Each step runs only when the
' oCP_TABLAS registry holds a version below 65 for its table name, and stamps that entry
' afterwards. A step already stamped at 65 or above is skipped. UPDATE_VERSION runs last, after
' all four steps.
Imports GalteMex

Public Class oVERSION65
    Private Shared numero_version As Integer = 65
    Private Shared fecha_version As DateTime = #3/3/2020#
    Private Shared comentarios As String = "Adaptación versión 42 del formato 931."

    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)

        SEGURIDAD_MODULOS(trs)

        F1357(trs)
        SJ_TIPOS_CONCEPTOS_SICOSS(trs)
        SJ_TABLA_CONCEPTOS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_MODULOS") < numero_version Then
            ' Unlike the module inserted in version 34, this one passes True for all five flags.
            oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "MOVIMIENTOS", "GANANCIAS - F.1357- CARGA DE FORMULARIOS", True, True, True, True, True)
            oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub F1357(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "F1357") < numero_version Then
            oSJ_F1357.CREATE(trs)
            oCP_TABLAS.INSERT(trs, "F1357", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_TABLA_CONCEPTOS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS") < numero_version Then
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_CONCEPTOS ADD SICOSS_TIPOREM11 BIT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' Existing concepts get 0 instead of NULL in the new BIT column.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET SICOSS_TIPOREM11 = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS", numero_version, fecha_version)
        End If
    End Sub


    Private Shared Sub SJ_TIPOS_CONCEPTOS_SICOSS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_CONCEPTOS_SICOSS") < numero_version Then
            oSJ_TIPOS_CONCEPTO_SICOSS.INICIALIZA(trs)
            oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_CONCEPTOS_SICOSS", numero_version, fecha_version)
        End If
    End Sub

End Class
