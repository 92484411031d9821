''' <summary>
''' Same steps as oVERSION72 with the number 73: LI_TIPOS_COMPROBANTE is reinitialised when its
''' recorded version is below 73, its version is raised, and then database version 73 is recorded,
''' all on the caller's transaction.
''' </summary>
Public Class oVERSION73

#Region "DECLARACIONES"
   Private Shared numero_version As Integer = 73
   Private Shared fecha_version As New DateTime(2020, 7, 20)
   Private Shared comentarios As String = "Nuevos tipos de comprobantes."
#End Region

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      LI_TIPOS_COMPROBANTE(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub LI_TIPOS_COMPROBANTE(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_COMPROBANTE") < numero_version Then
         GalteMex.oLI_TIPOS_COMPROBANTE.INICIALIZA(trs)

         GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPOS_COMPROBANTE", numero_version, fecha_version)
      End If
   End Sub

End Class
