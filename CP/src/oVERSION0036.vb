' Replaces the REGISTRO_CODIGO_RECPAM and REGISTRO_CODIGO_RESULTADO columns of CG_TABLA_PARAMETROS
' with CODIGO_RECPAM and CODIGO_RESULTADO, then records version 36 in the caller's transaction.
Imports GalteMex

Class oVERSION0036
    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
        Dim numero_actualizacion As Integer = 36
        Dim fecha_actualizacion As DateTime = #5/3/2019#

        CG_TABLA_PARAMETROS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_actualizacion, fecha_actualizacion)
    End Sub

    Private Shared Sub CG_TABLA_PARAMETROS(trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE CG_TABLA_PARAMETROS ADD CODIGO_RECPAM NVARCHAR(14)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE CG_TABLA_PARAMETROS ADD CODIGO_RESULTADO NVARCHAR(14)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' Existing rows get an empty string rather than NULL in both new columns. The old columns'
        ' values are not copied into them before the drops below.
        Using cmd As New SqlClient.SqlCommand("UPDATE CG_TABLA_PARAMETROS SET CODIGO_RECPAM = ''", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("UPDATE CG_TABLA_PARAMETROS SET CODIGO_RESULTADO = ''", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        ' The drops run only after both new columns exist and have been filled.
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE CG_TABLA_PARAMETROS DROP COLUMN REGISTRO_CODIGO_RECPAM", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE CG_TABLA_PARAMETROS DROP COLUMN REGISTRO_CODIGO_RESULTADO", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
