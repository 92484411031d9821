' Adds FECHA_ORIGEN to CG_ASIENTOS and records version 35 within the given transaction.
Imports GalteMex

Class oVERSION0035
    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
        Dim numero_actualizacion As Integer = 35
        Dim fecha_actualizacion As DateTime = #4/28/2019#

        ASIENTOS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_actualizacion, fecha_actualizacion)
    End Sub

    Private Shared Sub ASIENTOS(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE CG_ASIENTOS ADD FECHA_ORIGEN DATETIME", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        ' This must run after the ALTER, because the column has to exist first. Every existing row
        ' gets FECHA_ORIGEN equal to its own FECHA, so no old row is left NULL.
        Using cmd As New SqlClient.SqlCommand("UPDATE CG_ASIENTOS SET FECHA_ORIGEN = FECHA", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
