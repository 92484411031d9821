' Reinitializes LI_TIPOS_PORCENTAJE_IVA through its class when the registry holds a version below
' 75 for it, stamps that entry with 75, then records the global version in the same transaction.
Imports GalteMex

Public Class oVERSION75
    Private Shared numero_version As Integer = 75
    Private Shared fecha_version As DateTime = #9/17/2020#
    Private Shared comentarios As String = "Nuevos tipos de comprobantes."

    Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)

        LI_TIPOS_PORCENTAJE_IVA(trs)

        oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub LI_TIPOS_PORCENTAJE_IVA(trs As SqlClient.SqlTransaction)
        If oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_PORCENTAJE_IVA") < numero_version Then
            oLI_TIPOS_PORCENTAJE_IVA.INICIALIZA(trs)
            oCP_TABLAS.UPDATE(trs, "LI_TIPOS_PORCENTAJE_IVA", numero_version, fecha_version)
        End If
    End Sub

End Class
