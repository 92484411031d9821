''' <summary>
''' Initialises LI_TIPOS_PORCENTAJE_IVA and records database version 84.
''' </summary>
Public Class oVERSION84

#Region "DECLARACIONES"
   Private Shared numero_version As Integer = 84
   Private Shared fecha_version As New DateTime(2021, 6, 24)
   Private Shared comentarios As String = "Tabla códigos porcentaje IVA AFIP."
#End Region

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      LI_TIPOS_PORCENTAJE_IVA(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub LI_TIPOS_PORCENTAJE_IVA(trs As SqlClient.SqlTransaction)
      ' The table's INICIALIZA runs only while its recorded version is below 84; the table version
      ' is then set to 84 and, back in Actualizar, the global version follows.
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_PORCENTAJE_IVA") < numero_version Then
         GalteMex.oLI_TIPOS_PORCENTAJE_IVA.INICIALIZA(trs)

         GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPOS_PORCENTAJE_IVA", numero_version, fecha_version)
      End If
   End Sub

End Class
