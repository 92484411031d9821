' Upgrades to version 1201 by creating three RG 5076 tables through their own CREATE methods, each
' gated by its own registry row, then recording the global version.
Imports GalteMex

Public Class oVERSION1201
#Region "Declaraciones"
  Shared numero_version As Integer = 1201
  Shared fecha_version As Date = #11/24/2021#
  Shared comentarios As String = "Liquidacion gananicas 2022."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call TABLA_RG_5076_2022_01(trs)
    Call TABLA_RG_5076_2022_06(trs)
    Call TABLA_RG_5076_2022_11(trs)

    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub TABLA_RG_5076_2022_01(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_RG_5076_2022_01") < numero_version Then
      Call oSJ_TABLA_RG_5076_2022_01.CREATE(trs)
      ' This step covers both a missing and an outdated registry row. INSERT runs only when EXISTE
      ' finds no row, and UPDATE then stamps 1201 either way. With no row, INSERT adds it at 1201
      ' and UPDATE writes the same value again; with a row at 1000, only UPDATE changes it.
      If Not oCP_TABLAS.EXISTE(trs, "TABLA_RG_5076_2022_01") Then Call oCP_TABLAS.INSERT(trs, "TABLA_RG_5076_2022_01", numero_version, fecha_version)
      Call oCP_TABLAS.UPDATE(trs, "TABLA_RG_5076_2022_01", numero_version, fecha_version)
    End If
  End Sub

    Private Shared Sub TABLA_RG_5076_2022_06(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_RG_5076_2022_06") < numero_version Then
      ' Here only INSERT records the version, with no EXISTE check before it.
      Call oSJ_TABLA_RG_5076_2022_06.CREATE(trs)
      Call oCP_TABLAS.INSERT(trs, "TABLA_RG_5076_2022_06", numero_version, fecha_version)
    End If
  End Sub

  Private Shared Sub TABLA_RG_5076_2022_11(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_RG_5076_2022_11") < numero_version Then
      Call oSJ_TABLA_RG_5076_2022_11.CREATE(trs)
      Call oCP_TABLAS.INSERT(trs, "TABLA_RG_5076_2022_11", numero_version, fecha_version)
    End If
  End Sub

#End Region

End Class
