''' <summary>
''' Calls CREATE_RELATIONS for LI_TABLA_IMPUTACIONES_CONTABLES once that table's stored version is
''' below 1239. It then stores 1239 with this class's date as the table version and records 1239 as
''' the database version.
''' </summary>
Public Class oVERSION1239

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1239
    Private Shared fecha_version As Date = #5/9/2023#
    Private Shared comentarios As String = ""

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

        LI_TABLA_IMPUTACIONES_CONTABLES(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"

    Private Shared Sub LI_TABLA_IMPUTACIONES_CONTABLES(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_IMPUTACIONES_CONTABLES") < numero_version Then
            ' Skipped on a rerun, because the UPDATE below raises the stored version to 1239.
            GalteMex.oLI_TABLA_IMPUTACIONES_CONTABLES.CREATE_RELATIONS(trs)
            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TABLA_IMPUTACIONES_CONTABLES", numero_version, fecha_version)
        End If
    End Sub

#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
