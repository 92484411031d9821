' Upgrades to version 59 by adding the BIT column SICOSS_DIAS_TRABAJADOS to SJ_TABLA_CONCEPTOS and
' setting it to 0 on every existing row. The step is guarded and stamped through that table's key,
' then the global version is recorded.
Imports System.Data.SqlClient

Class oVERSION59

    Private Shared numero_version As Integer = 59
    Private Shared fecha_version As DateTime = #1/6/2020#
    Private Shared comentarios As String = "Corrige registro de seguridad agregarndo DDJJ - AGENTES INGRESOS BRUTOS."

    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
        SJ_TABLA_CONCEPTOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub SJ_TABLA_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction)

        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS") < numero_version Then

            Using cmd As New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_CONCEPTOS ADD SICOSS_DIAS_TRABAJADOS BIT", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            ' This is a separate command from the ALTER so the new column exists when the UPDATE
            ' is compiled. Afterwards no existing row holds NULL in the column.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET SICOSS_DIAS_TRABAJADOS = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS", numero_version, fecha_version)

        End If
    End Sub


End Class
