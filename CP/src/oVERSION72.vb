''' <summary>
''' Reruns the LI_TIPOS_COMPROBANTE initialisation and records database version 72; the guard
''' compares the table's recorded version with 72, so a table left at 68 by oVERSION68 passes it and
''' is reinitialised again.
''' </summary>
Public Class oVERSION72

#Region "DECLARACIONES"
   Private Shared numero_version As Integer = 72
   Private Shared fecha_version As New DateTime(2020, 6, 18)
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
