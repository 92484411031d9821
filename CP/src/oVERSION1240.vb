''' <summary>
''' Brings the database to version 1240 by reloading LI_TIPOS_PORCENTAJE_IVA through INICIALIZA
''' while the LI_TABLA_CONCEPTOS relations are removed. It then restores those relations, updates
''' the table's catalogue row and stamps 1240 as the global version. The whole sequence shares the
''' caller's transaction, so a rollback by the caller undoes every step.
''' </summary>
Public Class oVERSION1240

#Region "Propiedades comunes a todas las versiones"

    Private Shared numero_version As Integer = 1240
    Private Shared fecha_version As Date = #5/16/2023#
    Private Shared comentarios As String = ""

#End Region

#Region "Actualizar"
    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

        LI_TIPOS_PORCENTAJE_IVA(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub
#End Region

#Region "Actualización de tablas SQL SERVER"

    Private Shared Sub LI_TIPOS_PORCENTAJE_IVA(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_PORCENTAJE_IVA") < numero_version Then


            ' Relations on LI_TABLA_CONCEPTOS are dropped before LI_TIPOS_PORCENTAJE_IVA is
            ' reloaded and created again afterwards. The reload therefore runs without those
            ' constraints in place.
            GalteMex.oLI_TABLA_CONCEPTOS.DELETE_RELATIONS(trs)

            GalteMex.oLI_TIPOS_PORCENTAJE_IVA.INICIALIZA(trs)

            ' CREATE_RELATIONS must come after INICIALIZA. If it fails, the catalogue update and
            ' the global version stamp are never reached.
            GalteMex.oLI_TABLA_CONCEPTOS.CREATE_RELATIONS(trs)

            'UPDATE
            GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPOS_PORCENTAJE_IVA", numero_version, fecha_version)
        End If
    End Sub

#Region "Código estático para actualizaciones"

#End Region
#End Region
End Class
