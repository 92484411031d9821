' Upgrades to version 1094 by adding an OBSERVACIONES column of up to 80 characters to
' SJ_TABLA_CONCEPTOS, guarded by that table's registry version, then recording the global version.
Imports GalteMex

Public Class oVERSION1094
#Region "Declaraciones"
  Shared numero_version As Integer = 1094
  Shared fecha_version As Date = #10/20/2022#
  Shared comentarios As String = "Nuevo campo observacion para completar la descripción con lo que no queremos que salga en recibo."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call SJ_TABLA_CONCEPTOS(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub SJ_TABLA_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS") < numero_version Then
      ' The ALTER and the UPDATE are separate commands, so the UPDATE can see the new column. The
      ' UPDATE gives every existing row an empty string instead of NULL.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_CONCEPTOS ADD OBSERVACIONES NVARCHAR(80)", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET OBSERVACIONES = ''", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Call oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS", numero_version, fecha_version)
    End If
  End Sub
#End Region

End Class
