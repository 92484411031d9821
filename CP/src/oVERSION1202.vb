' Upgrades to version 1202 by adding an integer REGISTRO_ACTIVIDAD column to
' LI_TABLA_PUNTOS_VENTA, then recording the global version.
Imports GalteMex

Public Class oVERSION1202
#Region "Declaraciones"
  Shared numero_version As Integer = 1202
  Shared fecha_version As Date = #11/29/2022#
  Shared comentarios As String = "Nuevo campo de actividad en el punto de venta."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call LI_TABLA_PUNTOS_VENTA(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub LI_TABLA_PUNTOS_VENTA(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_PUNTOS_VENTA") < numero_version Then
      ' No UPDATE follows, so existing rows keep NULL in the new column. Stamping 1202 still lets
      ' version 1203 pass its own check on this table.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ADD REGISTRO_ACTIVIDAD INT", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Call oCP_TABLAS.UPDATE(trs, "LI_TABLA_PUNTOS_VENTA", numero_version, fecha_version)
    End If
  End Sub
#End Region
End Class
