''' <summary>
''' Adds an EMAIL column to SEGURIDAD_USUARIOS when that table's stored version is below 1243, then
''' records 1243 as the database version.
''' </summary>
Public Class oVERSION1243

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1243
    Private Shared fecha_version As Date = #6/1/2023#
    Private Shared comentarios As String = ""

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

        SEGURIDAD_USUARIOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"

    Private Shared Sub SEGURIDAD_USUARIOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_USUARIOS") < numero_version Then
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS ADD EMAIL NVARCHAR(255)", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            ' Existing users get an empty string instead of the NULL a new column starts with. The
            ' stored version is raised only after both commands succeed, so a failure leaves the
            ' step to run again.
            Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE SEGURIDAD_USUARIOS SET EMAIL = ''", trs.Connection, trs)
                cmd.ExecuteScalar()
            End Using
            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_USUARIOS", numero_version, fecha_version)
        End If
    End Sub

#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
