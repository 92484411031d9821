''' <summary>
''' Adds a DISCRIMINA_IVA bit column to LI_TIPOS_COMPROBANTE, reinitialises that table, and records
''' database version 68, all on the caller's transaction.
''' </summary>
Public Class oVERSION68

   Private Shared numero_version As Integer = 68
   Private Shared fecha_version As New DateTime(2020, 3, 7)
   Private Shared comentarios As String = "Parámetros para impresión de recibos. Texto del título de ley."

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      LI_TIPOS_COMPROBANTE(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub LI_TIPOS_COMPROBANTE(trs As SqlClient.SqlTransaction)
      ' The block runs only while the table's recorded version is below 68, and the table version
      ' is raised at the end of the same block.
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_COMPROBANTE") < numero_version Then
         Using cmd_alter_table As New SqlClient.SqlCommand("ALTER TABLE LI_TIPOS_COMPROBANTE ADD DISCRIMINA_IVA BIT", trs.Connection, trs)
            cmd_alter_table.ExecuteNonQuery()
         End Using

         GalteMex.oLI_TIPOS_COMPROBANTE.INICIALIZA(trs)

         GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPOS_COMPROBANTE", numero_version, fecha_version)
      End If
   End Sub

End Class
