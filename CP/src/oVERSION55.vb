' Upgrades to version 55 by widening LEYENDA to NVARCHAR(80) and DESCRIPCION_CORTA to NVARCHAR(10)
' in LI_TIPOS_COMPROBANTE, then calling oLI_TIPOS_COMPROBANTE.INICIALIZA. The step is guarded by
' the version stored under the key LI_TIPO_COMPROBANTE, and the global version is written after it
' returns.
Imports System.Data.SqlClient

Class oVERSION55

    Private Shared numero_version As Integer = 55
    Private Shared fecha_version As DateTime = #11/20/2019#
    Private Shared comentarios As String = "Nuevos comprobantes de factura de créito electrónica."

    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
        LI_TIPO_COMPROBANTE(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub LI_TIPO_COMPROBANTE(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPO_COMPROBANTE") < numero_version Then

            Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TIPOS_COMPROBANTE ALTER COLUMN LEYENDA NVARCHAR(80)", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TIPOS_COMPROBANTE ALTER COLUMN DESCRIPCION_CORTA NVARCHAR(10)", trs.Connection, trs)
                cmd.ExecuteNonQuery()
            End Using


            ' This runs after both ALTER statements, so whatever INICIALIZA writes meets the
            ' widened columns.
            GalteMex.oLI_TIPOS_COMPROBANTE.INICIALIZA(trs)

            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPO_COMPROBANTE", numero_version, fecha_version)
        End If
    End Sub

End Class
