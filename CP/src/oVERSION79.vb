''' <summary>
''' Creates SJ_TIPOS_PERIODO_LSD, adds a TIPO_PERIODO_LSD column to SJ_TABLA_TIPOS_LIQUIDACION with
''' a value for each row, and records database version 79. The period table is handled first, then
''' the liquidation table, then the global version, and each table step is guarded by its own
''' recorded version.
''' </summary>
Public Class oVERSION79

   Private Shared numero_version As Integer = 79
   Private Shared fecha_version As New DateTime(2021, 1, 13)
   Private Shared comentarios As String = "Tabla de conceptos de libro de sueldos digital."

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      SJ_TIPOS_PERIODO_LSD(trs)
      SJ_TABLA_TIPOS_LIQUIDACION(trs)
      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub SJ_TIPOS_PERIODO_LSD(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_PERIODO_LSD") < numero_version Then
         GalteMex.oSJ_TIPOS_PERIODO_LSD.CREATE(trs)

         ' Unlike the CREATE steps in oVERSION70 and oVERSION81, this one registers the new table
         ' with UPDATE.
         GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_PERIODO_LSD", numero_version, fecha_version)
      End If
   End Sub
   Private Shared Sub SJ_TABLA_TIPOS_LIQUIDACION(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_TIPOS_LIQUIDACION") < numero_version Then
         Using cmd_alter_table As New SqlClient.SqlCommand("ALTER TABLE SJ_TABLA_TIPOS_LIQUIDACION ADD TIPO_PERIODO_LSD TINYINT", trs.Connection, trs)
            cmd_alter_table.ExecuteNonQuery()
         End Using

         ' Every row is first set to 1, and the two statements that follow override it with 2, so
         ' this order matters. For example, a row with DESCRIPCION 'QUINCENA 1' ends at 2, while a
         ' row with any other description stays at 1.
         Using cmd_update_table As New SqlClient.SqlCommand("UPDATE SJ_TABLA_TIPOS_LIQUIDACION SET TIPO_PERIODO_LSD = 1", trs.Connection, trs)
            cmd_update_table.ExecuteNonQuery()
         End Using

         Using cmd_update_table As New SqlClient.SqlCommand("UPDATE SJ_TABLA_TIPOS_LIQUIDACION SET TIPO_PERIODO_LSD = 2 WHERE DESCRIPCION = 'QUINCENA 1'", trs.Connection, trs)
            cmd_update_table.ExecuteNonQuery()
         End Using

         Using cmd_update_table As New SqlClient.SqlCommand("UPDATE SJ_TABLA_TIPOS_LIQUIDACION SET TIPO_PERIODO_LSD = 2 WHERE DESCRIPCION = 'QUINCENA 2'", trs.Connection, trs)
            cmd_update_table.ExecuteNonQuery()
         End Using

         GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TABLA_TIPOS_LIQUIDACION", numero_version, fecha_version)
      End If
   End Sub

End Class
