' Upgrades to version 1232 by adding a CODIGO_CONCEPTO_VENTA column of up to 12 characters to
' LI_TABLA_PUNTOS_VENTA, then recording the global version.
Imports GalteMex

Public Class oVERSION1232
#Region "Declaraciones"
  Shared numero_version As Integer = 1232
  Shared fecha_version As Date = #3/8/2022#
  Shared comentarios As String = "Cuentas contables"
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call LI_TABLA_PUNTOS_VENTA(trs)
    Call LI_TABLA_PERSONAS_CONCEPTOS(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub
  Private Shared Sub LI_TABLA_PUNTOS_VENTA(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_PUNTOS_VENTA") < numero_version Then
      Try
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ADD CODIGO_CONCEPTO_VENTA NVARCHAR(12)", trs.Connection, trs)
          cmd.ExecuteNonQuery()
        End Using
        ' Gives existing rows an empty string instead of the NULL the ADD leaves.
        Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE LI_TABLA_PUNTOS_VENTA SET CODIGO_CONCEPTO_VENTA = ''", trs.Connection, trs)
          cmd.ExecuteNonQuery()
        End Using
      Catch ex As Exception
        ' A Throw with no argument keeps the original stack trace. The error also leaves
        ' Actualizar before UPDATE_VERSION, so 1232 is not recorded globally.
        Throw
      End Try
      ' The Catch rethrows, so this line runs only when the ALTER and UPDATE succeeded. The table is
      ' marked 1232 only in that case.
      Call oCP_TABLAS.UPDATE(trs, "LI_TABLA_PUNTOS_VENTA", numero_version, fecha_version)
    End If
  End Sub
  Private Shared Sub LI_TABLA_PERSONAS_CONCEPTOS(ByVal trs As SqlClient.SqlTransaction)
  End Sub
#End Region
End Class
