' Upgrades to version 1096 by widening NUMERO_DOCUMENTO to NVARCHAR(20) in LI_VENTAS_FACTURAS and
' LI_COMPRAS_FACTURAS, then recording the global version. Each table is checked against its own
' registry row, so one can be widened while the other, already at 1096, is skipped.
Imports GalteMex

Public Class oVERSION1096
#Region "Declaraciones"
  Shared numero_version As Integer = 1096
  Shared fecha_version As Date = #10/24/2022#
  Shared comentarios As String = "Extención del númeoro de documento a 20 espacios."
#End Region

#Region "Actualizar"
  Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
    Call LI_VENTAS_FACTURAS(trs)
    Call LI_COMPRAS_FACTURAS(trs)
    Call oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
  End Sub

  Private Shared Sub LI_VENTAS_FACTURAS(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "LI_VENTAS_FACTURAS") < numero_version Then
      ' ALTER COLUMN changes the type in place, and existing values stay in the column.
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_VENTAS_FACTURAS ALTER COLUMN NUMERO_DOCUMENTO NVARCHAR(20)", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Call oCP_TABLAS.UPDATE(trs, "LI_VENTAS_FACTURAS", numero_version, fecha_version)
    End If
  End Sub

  Private Shared Sub LI_COMPRAS_FACTURAS(ByVal trs As SqlClient.SqlTransaction)
    If oCP_TABLAS.SELECT_VERSION(trs, "LI_COMPRAS_FACTURAS") < numero_version Then
      Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS ALTER COLUMN NUMERO_DOCUMENTO NVARCHAR(20)", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
      Call oCP_TABLAS.UPDATE(trs, "LI_COMPRAS_FACTURAS", numero_version, fecha_version)
    End If
  End Sub
#End Region

End Class
