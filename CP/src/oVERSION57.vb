' Upgrades to version 57. Inactive SJ_TABLA_LEGAJOS rows with no FECHA_EGRESO get a fixed exit
' date and a note saying so. The step is guarded and stamped under the key SJ_TALBA_LEGAJOS.
Imports System.Data.SqlClient

Class oVERSION57


    Private Shared numero_version As Integer = 57
    Private Shared fecha_version As DateTime = #12/5/2019#
    Private Shared comentarios As String = "Nuevos comprobantes de factura de créito electrónica."

    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
        LI_TALBA_LEGAJOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub LI_TALBA_LEGAJOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TALBA_LEGAJOS") < numero_version Then

            ' The note is written first because both statements pick rows by FECHA_EGRESO IS NULL.
            ' Once the next statement sets the date, those rows would no longer match.
            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET COMENTARIOS_BAJA = 'Se establecio la fecha de baja al 31/12/2000 por valor nulo' WHERE FECHA_EGRESO IS NULL AND ACTIVO = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS SET FECHA_EGRESO = '20001231' WHERE FECHA_EGRESO IS NULL AND ACTIVO = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using


            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TALBA_LEGAJOS", numero_version, fecha_version)
        End If
    End Sub


End Class
