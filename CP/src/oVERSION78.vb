''' <summary>
''' Adds a SJ_TITULO_LIBRO_SUELDOS text column to TABLA_CUITS, fills it with a fixed title, and
''' records database version 78.
''' </summary>
Public Class oVERSION78

   Private Shared numero_version As Integer = 78
   Private Shared fecha_version As New DateTime(2020, 11, 4)
   Private Shared comentarios As String = "Tabla de conceptos de libro de sueldos digital."

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      TABLA_CUITS(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub TABLA_CUITS(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
         Using cmd_alter_table As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD SJ_TITULO_LIBRO_SUELDOS NVARCHAR(128)", trs.Connection, trs)
            cmd_alter_table.ExecuteNonQuery()
         End Using

         ' With no WHERE, every existing row gets the same 67-character literal, inside the
         ' NVARCHAR(128) limit; rows added later are not filled by this step.
         Using cmd_update_table As New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET SJ_TITULO_LIBRO_SUELDOS = 'HOJAS MOVILES DE REEMPLAZO DEL LIBRO LEY Nº 20744 (t.o.) - ART. 52º'", trs.Connection, trs)
            cmd_update_table.ExecuteNonQuery()
         End Using

         GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
      End If
   End Sub
End Class
