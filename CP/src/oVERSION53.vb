' Reinitializes SJ_TIPOS_CONCEPTO_SICOSS through its own class when the registry lists that table,
' stamps its entry with version 53, and records the global version. When the table is not listed,
' only the global version is written.
Imports GalteMex

Public Class oVERSION53
    Private Shared numero_version As Integer = 53
    Private Shared fecha_version As DateTime = #11/8/2019#
    Private Shared comentarios As String = "Nueva tabla de Listas de pago."

    Public Shared Sub ACTUALIZAR(ByVal trs As SqlClient.SqlTransaction)
        SJ_TIPOS_CONCEPTO_SICOSS(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub SJ_TIPOS_CONCEPTO_SICOSS(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.EXISTE(trs, "SJ_TIPOS_CONCEPTO_SICOSS") Then
            oSJ_TIPOS_CONCEPTO_SICOSS.INICIALIZA(trs)
            oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_CONCEPTO_SICOSS", numero_version, fecha_version)
        End If
    End Sub

End Class
