' Adds the NVARCHAR(12) column LI_CODIGO_COMBUSTIBLE to TABLA_CUITS, leaving existing rows NULL,
' then records version 38 using the caller's transaction.
Imports GalteMex

Class oVERSION0038
    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
        Dim numero_actualizacion As Integer = 38
        Dim fecha_actualizacion As DateTime = #6/7/2019#

        TABLA_CUITS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_actualizacion, fecha_actualizacion)
    End Sub

    Private Shared Sub TABLA_CUITS(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_CODIGO_COMBUSTIBLE NVARCHAR(12)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
