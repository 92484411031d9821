' Upgrades to version 58 by registering a listing entry under the LIQUIDACION IVA security module,
' guarded by the version stored for SEGURIDAD_MODULOS, then records the global version.
Imports System.Data.SqlClient

Class oVERSION58

    Private Shared numero_version As Integer = 58
    Private Shared fecha_version As DateTime = #12/10/2019#
    Private Shared comentarios As String = "Corrige registro de seguridad agregarndo DDJJ - AGENTES INGRESOS BRUTOS."

    Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
        SEGURIDAD_MODULOS(trs)

        GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlClient.SqlTransaction)
        If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_MODULOS") < numero_version Then

            ' Any exception from the insert is discarded, so the key is still stamped 58 and the
            ' upgrade goes on even if no entry was added.
            Try
                GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "LIQUIDACION IVA", "LISTADOS", "DDJJ - AGENTES INGRESOS BRUTOS", True, False, False, False, True)
            Catch ex As Exception

            End Try


            GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)
        End If
    End Sub

End Class
