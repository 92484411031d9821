''' <summary>
''' Inserts two LI_TIPOS_COMPROBANTE rows, with codes 117 and 118, and records database version 83.
''' </summary>
Public Class oVERSION83

#Region "DECLARACIONES"
   Private Shared numero_version As Integer = 83
   Private Shared fecha_version As New DateTime(2021, 6, 8)
   Private Shared comentarios As String = "Nuevos comprobantes 150-151."
#End Region

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      LI_TIPOS_COMPROBANTE(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub LI_TIPOS_COMPROBANTE(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_COMPROBANTE") < numero_version Then
         ' Both description arguments start with a space, and they are passed as written. The A
         ' row passes True, False and ends with True; the B row swaps those flags and ends with
         ' False, with 150 and 151 as the twelfth argument.
         GalteMex.oLI_TIPOS_COMPROBANTE.INSERT(trs, 117S, " LIQUIDACIÓN DE COMPRA PRIMARIA PARA EL SECTOR TABACALERO A", True, False, False, False, " LIQUIDACIÓN DE COMPRA PRIMARIA PARA EL SECTOR TABACALERO A", "A", "FA A", True, 1, 150, False, True, True, True, True)
         GalteMex.oLI_TIPOS_COMPROBANTE.INSERT(trs, 118S, " LIQUIDACIÓN DE COMPRA PRIMARIA PARA EL SECTOR TABACALERO B", False, True, False, False, " LIQUIDACIÓN DE COMPRA PRIMARIA PARA EL SECTOR TABACALERO B", "B", "FA B", True, 1, 151, False, True, True, True, False)

         GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPOS_COMPROBANTE", numero_version, fecha_version)
      End If
   End Sub

End Class
