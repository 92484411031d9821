''' <summary>
''' Adds SICOSS_CODIGO_LSD to SJ_TABLA_CONCEPTOS, copies each row's CODIGO into it, and records
''' database version 69; the table step runs before the global version update, inside one
''' transaction.
''' </summary>
Public Class oVERSION69

#Region "DECLARACIONES"
   Private Shared numero_version As Integer = 69
   Private Shared fecha_version As New DateTime(2020, 4, 6)
   Private Shared comentarios As String = "Parámetros para impresión de recibos. Texto del título de ley."
#End Region

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      SJ_TABLA_CONCEPTOS(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub
   Private Shared Sub SJ_TABLA_CONCEPTOS(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS") < numero_version Then
         Using cmd_alter_table As New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_CONCEPTOS ADD SICOSS_CODIGO_LSD INTEGER", trs.Connection, trs)
            cmd_alter_table.ExecuteNonQuery()
         End Using

         ' The UPDATE runs as its own command after the ALTER has executed, so the server already
         ' knows the new column; with no WHERE, every row gets its own CODIGO, so CODIGO 7 gives
         ' 7.
         Using cmd_update_table As New SqlClient.SqlCommand("UPDATE SJ_TABLA_CONCEPTOS SET SICOSS_CODIGO_LSD = CODIGO", trs.Connection, trs)
            cmd_update_table.ExecuteNonQuery()
         End Using

         GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS", numero_version, fecha_version)
      End If
   End Sub

End Class
