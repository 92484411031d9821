' Upgrades to version 1210 by having LI_TABLA_CONCEPTOS and LI_TABLA_ACTIVIDADES create their
' table relations, each gated by its own registry row, then recording the global version.
Imports GalteMex

Public Class oVERSION1210
#Region "Declaraciones"
  Shared numero_version As Integer = 1210
  Shared fecha_version As Date = #12/4/2022#
  Shared comentarios As String = "Crea nuevas relaciones entre tabalas."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call LI_TABLA_CONCEPTOS(trs)
    Call LI_TABLA_ACTIVIDADES(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub LI_TABLA_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_CONCEPTOS") < numero_version Then
      ' CREATE_RELATIONS runs before the stamp, so if it throws, this table's registry entry is
      ' not set to 1210.
      Call oLI_TABLA_CONCEPTOS.CREATE_RELATIONS(trs)
      Call oCP_TABLAS.UPDATE(trs, "LI_TABLA_CONCEPTOS", numero_version, fecha_version)
    End If
  End Sub
  Private Shared Sub LI_TABLA_ACTIVIDADES(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_ACTIVIDADES") < numero_version Then
      Call oLI_TABLA_ACTIVIDADES.CREATE_RELATIONS(trs)
      Call oCP_TABLAS.UPDATE(trs, "LI_TABLA_ACTIVIDADES", numero_version, fecha_version)
    End If
  End Sub
#End Region
End Class
