' Upgrades to version 61 in two separately guarded steps. One registers a CONCEPTOS FIJOS entry
' under the payroll security module; the other renames column EXCEDENT of SJ_GANANCIAS_ESCALA90 to
' EXCEDENTE. Each step checks and stamps its own key, so one can run while the other is skipped.
Imports System.Data.SqlClient

Class oVERSION61

    Private Shared numero_version As Integer = 61
    Private Shared fecha_version As DateTime = #2/8/2020#
    Private Shared comentarios As String = "Campos EXCEDENTE de tabla SJ_GANANCIAS_ESCALA90 corregidas."

    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
        SEGURIDAD_MODULOS(trs)
        SJ_GANANCIAS_ESCALA90(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_MODULOS") < numero_version Then

            ' Errors from the insert are discarded, so the key is still stamped and the rename
            ' step still runs.
            Try
                GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "PERSONAL", "CONCEPTOS FIJOS", True, True, True, True, False)
            Catch ex As Exception

            End Try


            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)
        End If
    End Sub

    Private Shared Sub SJ_GANANCIAS_ESCALA90(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_GANANCIAS_ESCALA90") < numero_version Then

            ' sp_rename takes 'table.column' and the bare new name. The version guard keeps this
            ' rename from running again once EXCEDENT no longer exists.
            Using cmd As New SqlClient.SqlCommand("EXEC sp_rename 'SJ_GANANCIAS_ESCALA90.EXCEDENT','EXCEDENTE'", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using


            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_GANANCIAS_ESCALA90", numero_version, fecha_version)
        End If
    End Sub

End Class
