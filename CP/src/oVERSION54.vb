' Adds the MONEY column IMPORTE_OTROS_TRIBUTOS to LI_COMPRAS_FACTURAS when the registry lists that
' table, then records version 54.
Imports GalteMex

Public Class oVERSION54
    Private Shared numero_version As Integer = 54
    Private Shared fecha_version As DateTime = #11/15/2019#
    Private Shared comentarios As String = "Nuevo campo de compras OTROS TRIBUTOS."

    Public Shared Sub ACTUALIZAR(ByVal trs As SqlClient.SqlTransaction)
        LI_COMPRAS_FACTURAS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub LI_COMPRAS_FACTURAS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.EXISTE(trs, "LI_COMPRAS_FACTURAS") Then
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS ADD IMPORTE_OTROS_TRIBUTOS MONEY", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            ' Sets every existing row to 0 so the new amount is never NULL on old rows. This must
            ' follow the ALTER, and the registry entry is stamped only after both succeed.
            Using cmd As New SqlClient.SqlCommand("UPDATE LI_COMPRAS_FACTURAS SET IMPORTE_OTROS_TRIBUTOS = 0", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using

            oCP_TABLAS.UPDATE(trs, "LI_COMPRAS_FACTURAS", numero_version, fecha_version)
        End If
    End Sub

End Class
