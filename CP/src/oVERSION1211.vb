' Upgrades to version 1211 by creating the table relations for LI_TABLA_JURISDICCIONES_CM through
' its CREATE_RELATIONS method, gated by that table's registry row, then recording the global
' version.
Imports GalteMex

Public Class oVERSION1211
#Region "Declaraciones"
  Shared numero_version As Integer = 1211
  Shared fecha_version As Date = #12/16/2022#
  Shared comentarios As String = "Crea nuevas relaciones entre tabalas."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call LI_TABLA_JURISDICCIONES_CM(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub LI_TABLA_JURISDICCIONES_CM(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_JURISDICCIONES_CM") < numero_version Then
      ' Once the table is stamped 1211 the check fails, so CREATE_RELATIONS is not repeated on a
      ' later run.
      Call oLI_TABLA_JURISDICCIONES_CM.CREATE_RELATIONS(trs)
      Call oCP_TABLAS.UPDATE(trs, "LI_TABLA_JURISDICCIONES_CM", numero_version, fecha_version)
    End If
  End Sub
#End Region
End Class
