''' <summary>
''' Drops the SICOSS_CODIGO_LSD column that oVERSION69 added to SJ_TABLA_CONCEPTOS, creates
''' SJ_TABLA_CONCEPTOS_LSD, and records database version 70. Actualizar runs the drop first, then
''' the creation, then the global version update, all on trs.
''' </summary>
Public Class oVERSION70

#Region "DECLARACIONES"
   Private Shared numero_version As Integer = 70
   Private Shared fecha_version As New DateTime(2020, 4, 8)
   Private Shared comentarios As String = "Parámetros para impresión de recibos. Texto del título de ley."
#End Region

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      SJ_TABLA_CONCEPTOS(trs)
      SJ_TABLA_CONCEPTOS_LSD(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub
   Private Shared Sub SJ_TABLA_CONCEPTOS_LSD(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS_LSD") < numero_version Then
         GalteMex.oSJ_TABLA_CONCEPTOS_LSD.CREATE(trs)

         ' The new table is registered with oCP_TABLAS.INSERT rather than UPDATE, unlike the
         ' altered tables in these steps.
         GalteMex.oCP_TABLAS.INSERT(trs, "SJ_TABLA_CONCEPTOS_LSD", numero_version, fecha_version)
      End If
   End Sub
   Private Shared Sub SJ_TABLA_CONCEPTOS(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_CONCEPTOS") < numero_version Then
         ' Runs only while SJ_TABLA_CONCEPTOS is recorded below version 70, so a table recorded at
         ' 70 or above skips the drop.
         Using cmd_alter_table As New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_CONCEPTOS DROP COLUMN SICOSS_CODIGO_LSD", trs.Connection, trs)
            cmd_alter_table.ExecuteNonQuery()
         End Using

         GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_CONCEPTOS", numero_version, fecha_version)
      End If
   End Sub

End Class
