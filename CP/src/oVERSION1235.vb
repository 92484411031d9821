''' <summary>
''' Brings the database to version 1235 by creating the CP_DATAGRIDVIEWS table, registering it in
''' the table catalogue at 1235, and then stamping 1235 as the global version, all on the caller's
''' transaction.
''' </summary>
Public Class oVERSION1235

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1235
    Private Shared fecha_version As Date = #4/3/2023#
    Private Shared comentarios As String = "Graba vistas personalizadas"

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)


        CP_DATAGRIDVIEWS(trs)


        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"


    Private Shared Sub CP_DATAGRIDVIEWS(ByVal trs As SqlClient.SqlTransaction)
        ' The table step is skipped when the catalogue already holds a version of 1235 or higher,
        ' so running Actualizar again does not recreate the table.
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "CP_DATAGRIDVIEWS ") < numero_version Then
            ' The table has no earlier catalogue row, so it is registered with INSERT. No initial
            ' data is loaded.
            GalteMex.oCP_DATAGRIDVIEWS.CREATE(trs)
            GalteMex.oCP_TABLAS.INSERT(trs, "CP_DATAGRIDVIEWS", numero_version, fecha_version)
        End If
    End Sub

#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
