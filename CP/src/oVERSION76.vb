' Adds the nullable NVARCHAR(1024) column PATH_BACKUP to PARAMETROS when its registry version is
' below 76, then records version 76.
Imports GalteMex

Public Class oVERSION76
    Private Shared numero_version As Integer = 76
    Private Shared fecha_version As DateTime = #9/19/2020#
    Private Shared comentarios As String = "Campo path backp para el respaldo."

    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)

        PARAMETROS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub PARAMETROS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "PARAMETROS") < numero_version Then
            ' No UPDATE follows, so existing rows hold NULL. The registry entry is stamped only
            ' after the ALTER succeeds.
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE PARAMETROS ADD PATH_BACKUP NVARCHAR(1024)", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            oCP_TABLAS.UPDATE(trs, "PARAMETROS", numero_version, fecha_version)
        End If
    End Sub

End Class
