''' <summary>
''' Rewrites the same LI_TIPOS_COMPROBANTE row, code 91, under the "TIPOS_COMPROBANTE" key and
''' records database version 87.
''' </summary>
Public Class oVERSION87

   Private Shared numero_version As Integer = 87
   Private Shared fecha_version As New DateTime(2021, 11, 4)
   Private Shared comentarios As String = "Inserta otros comprobantes que no cumplen RG."

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      TIPOS_COMPROBANTE(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub TIPOS_COMPROBANTE(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TIPOS_COMPROBANTE") < numero_version Then
         ' All arguments match oVERSION86 except the last Boolean, which is now True; a database
         ' whose key stands at 86 passes the below-87 guard and gets this change.
         GalteMex.oLI_TIPOS_COMPROBANTE.UPDATE(trs, 91S, "OTROS COMP QUE NO CUMPLEN CON LA R G 1415 Y SUS MODIF", True, True, True, True, "FA", "", "OT", True, 1, 99, False, False, False, False, True)

         ' UPDATE VERSION
         GalteMex.oCP_TABLAS.UPDATE(trs, "TIPOS_COMPROBANTE", numero_version, fecha_version)
      End If
   End Sub

End Class
