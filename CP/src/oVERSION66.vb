' Adds four MONEY columns to PARAMETROS (the MINIMO and MAXIMO pairs with suffixes 10 and 11) when
' its registry version is below 66, then records version 66 in the caller's transaction.
Imports GalteMex

Public Class oVERSION66
    Private Shared numero_version As Integer = 66
    Private Shared fecha_version As DateTime = #3/4/2020#
    Private Shared comentarios As String = "Adaptación versión 42 del formato 931."

    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)

        PARAMETROS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub PARAMETROS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "PARAMETROS") < numero_version Then
            ' All four ALTERs run before any UPDATE, because each UPDATE names a column that must
            ' already exist.
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD SICOSS_REMUNERACION_MINIMO_10 MONEY", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD SICOSS_REMUNERACION_MAXIMO_10 MONEY", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD SICOSS_REMUNERACION_MINIMO_11 MONEY", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD SICOSS_REMUNERACION_MAXIMO_11 MONEY", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            ' Only the two MINIMO columns are set to 0 on existing rows. The MAXIMO columns
            ' receive no value here and stay NULL.
            Using cmd As New SqlClient.SqlCommand("UPDATE PARAMETROS SET SICOSS_REMUNERACION_MINIMO_10 = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("UPDATE PARAMETROS SET SICOSS_REMUNERACION_MINIMO_11 = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            ' The stamp comes last, so a throw in any ALTER or UPDATE leaves the registry version
            ' for PARAMETROS below 66.
            oCP_TABLAS.UPDATE(trs, "PARAMETROS", numero_version, fecha_version)
        End If
    End Sub

End Class
