''' <summary>
''' Moves the logo data of TABLA_CUITS from the column LOGITIPO to a new column LOGOTIPO, then
''' records 1237 as the database version.
''' </summary>
Public Class oVERSION1237

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1237
    Private Shared fecha_version As Date = #4/19/2023#
    Private Shared comentarios As String = "Graba vistas personalizadas"

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)


        LI_TABLA_CUITS(trs)


        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"


    Private Shared Sub LI_TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
            ' Runs only when LOGITIPO is present, so a database that never had it just gets its
            ' table version raised. The order add, copy, drop matters: dropping LOGITIPO before
            ' the copy would lose every stored logo. The copy UPDATE sees the new column because
            ' it is a separate command.
            If GalteMex.oSQLServerManagement.COLUMNA_EXISTE(trs, "TABLA_CUITS", "LOGITIPO") Then
                Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LOGOTIPO IMAGE", trs.Connection, trs)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LOGOTIPO = LOGITIPO", trs.Connection, trs)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS DROP COLUMN LOGITIPO", trs.Connection, trs)
                    cmd.ExecuteNonQuery()
                End Using
            End If

            GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
        End If
    End Sub


#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
