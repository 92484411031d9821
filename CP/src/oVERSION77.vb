''' <summary>
''' Creates SJ_TABLA_CONCEPTOS_LSD only if it does not exist yet, and records database version 77.
''' </summary>
Public Class oVERSION77

   Private Shared numero_version As Integer = 77
   Private Shared fecha_version As New DateTime(2020, 9, 26)
   Private Shared comentarios As String = "Tabla de conceptos de libro de sueldos digital."

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      SJ_TABLA_CONCEPTOS_LSD(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub
   Private Shared Sub SJ_TABLA_CONCEPTOS_LSD(trs As SqlClient.SqlTransaction)
      ' The guard checks for the table's existence instead of its recorded version, so a table
      ' already created by oVERSION70 is left as it is and not registered again.
      If Not GalteMex.oCP_TABLAS.EXISTE(trs, "SJ_TABLA_CONCEPTOS_LSD") Then
         GalteMex.oSJ_TABLA_CONCEPTOS_LSD.CREATE(trs)

         GalteMex.oCP_TABLAS.INSERT(trs, "SJ_TABLA_CONCEPTOS_LSD", numero_version, fecha_version)
      End If
   End Sub

End Class
