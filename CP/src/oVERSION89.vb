' Upgrades to version 89 by passing 47 and a fixed list of literal values to
' oLI_TIPOS_COMPROBANTE.UPDATE, gated by the TIPOS_COMPROBANTE registry row, then recording the
' global version.
Imports GalteMex

Public Class oVERSION89
#Region "Declaraciones"
  Shared numero_version As Integer = 89
  Shared fecha_version As Date = #11/9/2021#
  Shared comentarios As String = "Formato libro de sueldos Horzontal."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call TIPOS_COMPROBANTE(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub TIPOS_COMPROBANTE(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "TIPOS_COMPROBANTE") < numero_version Then
      ' Once the registry holds 89 or more, this call is skipped, so the literals are written only
      ' once per database.
      Call oLI_TIPOS_COMPROBANTE.UPDATE(trs, 47, "LIQUIDACION PRIMARIA DE GRANOS", True, True, True, True, "FA", "", "LPG", True, 1, 33, False, False, False, False, True)
      Call oCP_TABLAS.UPDATE(trs, "TIPOS_COMPROBANTE", numero_version, fecha_version)
    End If
  End Sub
#End Region
End Class
