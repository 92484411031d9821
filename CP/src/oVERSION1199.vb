' Records global version 1199 through oVERSION.UPDATE_VERSION without touching any table or the
' per-table registry.
Imports GalteMex

Public Class oVERSION1199
#Region "Declaraciones"
  Shared numero_version As Integer = 1199
  Shared fecha_version As Date = #11/14/2021#
  Shared comentarios As String = "Liquidacion gananicas 2022."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub
#End Region

End Class
