' Upgrades to version 1095 by adding an integer SUCURSAL column to SJ_TABLA_LEGAJOS_FAECYS, set to
' 1 on every existing row, then recording the global version.
Imports GalteMex

Public Class oVERSION1095
#Region "Declaraciones"
  Shared numero_version As Integer = 1095
  Shared fecha_version As Date = #10/22/2022#
  Shared comentarios As String = "Nuevo campo sucursal en FAECYS."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call SJ_TABLA_LEGAJOS_FAECYS(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub
  Private Shared Sub SJ_TABLA_LEGAJOS_FAECYS(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_LEGAJOS_FAECYS") < numero_version Then
      ' Any exception from the ALTER or the UPDATE is caught and dropped. The registry stamp below
      ' therefore runs whether or not the column was added, for example when SUCURSAL already
      ' exists.
      Try
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_LEGAJOS_FAECYS ADD SUCURSAL INT", trs.Connection, trs)
          cmd.ExecuteNonQuery()
        End Using
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_FAECYS SET SUCURSAL = 1", trs.Connection, trs)
          cmd.ExecuteNonQuery()
        End Using
      Catch ex As Exception
      End Try
      Call oCP_TABLAS.UPDATE(trs, "SJ_TABLA_LEGAJOS_FAECYS", numero_version, fecha_version)
    End If
  End Sub
#End Region

End Class
