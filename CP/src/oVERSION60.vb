' Upgrades to version 60 by calling oSJ_TIPOS_FORMATO_RECIBO.INICIALIZA, guarded by the version
' stored under SJ_TIPOS_FORMATOS_RECIBO, then records the global version.
Imports System.Data.SqlClient

Class oVERSION60

    Private Shared numero_version As Integer = 60
    Private Shared fecha_version As DateTime = #1/9/2020#
    Private Shared comentarios As String = "Nuevo formato de impresión de recibo de sueldos."

    Public Shared Sub Actualizar(ByVal trs As SqlTransaction)

        SJ_TIPOS_FORMATOS_RECIBO(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub


    Private Shared Sub SJ_TIPOS_FORMATOS_RECIBO(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_FORMATOS_RECIBO") < numero_version Then
            GalteMex.oSJ_TIPOS_FORMATO_RECIBO.INICIALIZA(trs)

            ' Stamping the key with 60 stops a later run of this step from calling INICIALIZA
            ' again.
            GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_FORMATOS_RECIBO", numero_version, fecha_version)
        End If
    End Sub

End Class
