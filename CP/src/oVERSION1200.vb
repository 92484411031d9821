' Upgrades to version 1200 by adding two REAL percentage columns to TABLA_CUITS, guarded by that
' table's registry version, then recording the global version.
Imports GalteMex

Public Class oVERSION1200
#Region "Declaraciones"
  Shared numero_version As Integer = 1200
  Shared fecha_version As Date = #11/22/2021#
  Shared comentarios As String = "Liquidacion gananicas 2022."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call TABLA_CUITS(trs)

    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
      ' Both ADDs run before both UPDATEs, since each UPDATE names a column that must already
      ' exist. ExecuteScalar is used for these statements, and its result is ignored.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PORCENTAJE_PERCEPCION_IIBB_0331 REAL", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_PORCENTAJE_PERCEPCION_IVA_2100 REAL", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      ' New REAL columns start as NULL on existing rows, and these UPDATEs set them to 0. Version
      ' 1203 later copies LI_PORCENTAJE_PERCEPCION_IIBB_0331 into a new column and drops it.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PORCENTAJE_PERCEPCION_IIBB_0331 = 0", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_PORCENTAJE_PERCEPCION_IVA_2100 = 0", trs.Connection, trs)
        cmd.ExecuteScalar()
      End Using
      Call oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
    End If
  End Sub
#End Region

End Class
