''' <summary>
''' This part of step 67 adds the rounding code to TABLA_CUITS; Actualizar does not call it and it records no database version itself.
''' </summary>
Partial Public Class oVERSION67

   Public Shared Sub TABLA_CUITS_REDONDEO(trs As SqlClient.SqlTransaction)
      Dim numero_version As Integer = 67
      Dim fecha_version As New DateTime(2021, 7, 21)

      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, GalteMex.oCP_TABLAS_INFO.NOMBRE_TABLA_CUITS) < numero_version Then
         Dim cmd_alter_table As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD SJ_REDONDEO_CODIGO SMALLINT", trs.Connection, trs)
         cmd_alter_table.ExecuteNonQuery()

         ' Existing rows get 0 instead of NULL.
         Dim cmd_update_table As New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET SJ_REDONDEO_CODIGO = 0", trs.Connection, trs)
         cmd_update_table.ExecuteNonQuery()

         GalteMex.oCP_TABLAS.UPDATE(trs, GalteMex.oCP_TABLAS_INFO.NOMBRE_TABLA_CUITS, numero_version, fecha_version)
      End If
   End Sub

End Class
