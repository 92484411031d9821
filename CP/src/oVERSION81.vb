''' <summary>
''' Creates SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS, registers it with oCP_TABLAS.INSERT, and records
''' database version 81 on the caller's transaction.
''' </summary>
Public Class oVERSION81

   Private Shared numero_version As Integer = 81
   Private Shared fecha_version As New DateTime(2021, 1, 21)
   Private Shared comentarios As String = "Tabla de conceptos de libro de sueldos digital."

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub
   Private Shared Sub SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS(trs As SqlClient.SqlTransaction)
      ' The version check comes before CREATE, so the create call is skipped whenever the recorded
      ' version already reaches 81.
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS") < numero_version Then
         GalteMex.oSJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.CREATE(trs)

         GalteMex.oCP_TABLAS.INSERT(trs, "SJ_TABLA_LEGAJOS_DIAS_TRABAJADOS", numero_version, fecha_version)
      End If
   End Sub

End Class
