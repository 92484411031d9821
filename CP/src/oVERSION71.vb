''' <summary>
''' Adds a LOGOTIPO image column to TABLA_CUITS, reinitialises SJ_TIPOS_FORMATO_RECIBO, and records
''' database version 71. Each table step checks its own recorded version against 71, so one may run
''' while the other is skipped; the global version is written last.
''' </summary>
Public Class oVERSION71

#Region "DECLARACIONES"
   Private Shared numero_version As Integer = 71
   Private Shared fecha_version As New DateTime(2020, 6, 13)
   Private Shared comentarios As String = "Nuevo campo de logotipo en la tabla de CUITs."
#End Region

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      TABLA_CUITS(trs)
      SJ_TIPOS_FORMATO_RECIBO(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub
   Private Shared Sub SJ_TIPOS_FORMATO_RECIBO(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_FORMATO_RECIBO") < numero_version Then
         GalteMex.oSJ_TIPOS_FORMATO_RECIBO.INICIALIZA(trs)

         GalteMex.oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_FORMATO_RECIBO", numero_version, fecha_version)
      End If
   End Sub
   Private Shared Sub TABLA_CUITS(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TABLA_CUITS") < numero_version Then
         ' The column is added without a default and no fill step follows, so rows that already
         ' exist hold NULL in LOGOTIPO.
         Using cmd_alter_table As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LOGOTIPO IMAGE", trs.Connection, trs)
            cmd_alter_table.ExecuteNonQuery()
         End Using

         GalteMex.oCP_TABLAS.UPDATE(trs, "TABLA_CUITS", numero_version, fecha_version)
      End If
   End Sub


End Class
