''' <summary>
''' Brings the database to version 1236 when the catalogue version of LI_TIPOS_CONDICION_IVA is
''' below 1236. It runs INICIALIZA on that table and updates the table's catalogue row, then stamps
''' 1236 as the global version, all on the same transaction.
''' </summary>
Public Class oVERSION1236

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1236
    Private Shared fecha_version As Date = #4/13/2023#
    Private Shared comentarios As String = "Graba vistas personalizadas"

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)


        LI_TIPOS_CONDICION_IVA(trs)


        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"


    Private Shared Sub LI_TIPOS_CONDICION_IVA(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_CONDICION_IVA ") < numero_version Then
            ' There is no schema change here. INICIALIZA runs on the existing table, and then the
            ' table's version is stamped.
            GalteMex.oLI_TIPOS_CONDICION_IVA.INICIALIZA(trs)
            ' The catalogue row is written only after INICIALIZA returns, so a failure there
            ' leaves the table's recorded version unchanged.
            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPOS_CONDICION_IVA", numero_version, fecha_version)
        End If
    End Sub

#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
