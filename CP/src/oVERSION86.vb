''' <summary>
''' Updates the LI_TIPOS_COMPROBANTE row with code 91 and records database version 86. The guard and
''' the version update use the key "TIPOS_COMPROBANTE", so this step is tracked apart from the
''' LI_TIPOS_COMPROBANTE version that oVERSION68, 72, 73, 82 and 83 raise.
''' </summary>
Public Class oVERSION86

   Private Shared numero_version As Integer = 86
   Private Shared fecha_version As New DateTime(2021, 10, 13)
   Private Shared comentarios As String = "Inserta otros comprobantes que no cumplen RG."

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      TIPOS_COMPROBANTE(trs)
      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Public Shared Sub SJ_LIQUIDACIONES_RECIBOS_GANANCIAS(trs As SqlClient.SqlTransaction)
      Dim version_actual As Integer = GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TIPOS_COMPROBANTE")
   End Sub

   Private Shared Sub TIPOS_COMPROBANTE(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "TIPOS_COMPROBANTE") < numero_version Then
         ' The row is rewritten through UPDATE with code 91S, and the last Boolean is False here.
         GalteMex.oLI_TIPOS_COMPROBANTE.UPDATE(trs, 91S, "OTROS COMP QUE NO CUMPLEN CON LA R G 1415 Y SUS MODIF", True, True, True, True, "FA", "", "OT", True, 1, 99, False, False, False, False, False)

         ' UPDATE VERSION
         GalteMex.oCP_TABLAS.UPDATE(trs, "TIPOS_COMPROBANTE", numero_version, fecha_version)
      End If
   End Sub

End Class
