' Adds two REAL columns, LI_PORCENTAJE_ICL_IVA and LI_PORCENTAJE_ICL_GANANCIAS, to TABLA_CUITS and
' records version 37 in the caller's transaction.
Imports GalteMex

Class oVERSION0037
    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
        Dim numero_actualizacion As Integer = 37
        Dim fecha_actualizacion As DateTime = #6/5/2019#

        TABLA_CUITS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_actualizacion, fecha_actualizacion)
    End Sub

    Private Shared Sub TABLA_CUITS(trs As SqlClient.SqlTransaction)
        ' No UPDATE follows, so existing rows keep NULL in both new columns.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PORCENTAJE_ICL_IVA REAL", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PORCENTAJE_ICL_GANANCIAS REAL", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
