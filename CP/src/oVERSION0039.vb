' Upgrades the database to version 39 by widening two columns of LI_TIPOS_COMPROBANTE inside the
' caller's transaction, then records the new global version. Unlike the later steps, it checks no
' per-table version, so both ALTER statements run on every call.
Imports System.Data.SqlClient

Class oVERSION0039

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)
        Dim numero_version As Integer = 39
        Dim fecha_version As DateTime = #10/18/2019#
        LI_TIPO_COMPROBANTE(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub LI_TIPO_COMPROBANTE(ByVal trs As SqlClient.SqlTransaction)
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TIPOS_COMPROBANTE ALTER COLUMN LEYENDA NVARCHAR(80)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TIPOS_COMPROBANTE ALTER COLUMN DESCRIPCION_CORTA NVARCHAR(10)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub
End Class
