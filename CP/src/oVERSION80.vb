''' <summary>
''' Adds one entry to SEGURIDAD_MODULOS and records database version 80.
''' </summary>
Public Class oVERSION80

   Private Shared numero_version As Integer = 80
   Private Shared fecha_version As New DateTime(2021, 1, 13)
   Private Shared comentarios As String = "Tabla de conceptos de libro de sueldos digital."

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      SEGURIDAD_MODULOS(trs)
      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub SEGURIDAD_MODULOS(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_MODULOS") < numero_version Then
         ' The three strings identify the entry, and the five Booleans are passed as True followed
         ' by four False; this runs only while the table's recorded version is below 80.
         GalteMex.oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "HERRAMIENTAS", "MOVER LIQUIDACION", True, False, False, False, False)

         GalteMex.oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)
      End If
   End Sub

End Class
