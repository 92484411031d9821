''' <summary>
''' Inserts four new rows into LI_TIPOS_COMPROBANTE, with codes 113 to 116, and records database
''' version 82.
''' </summary>
Public Class oVERSION82

#Region "DECLARACIONES"
   Private Shared numero_version As Integer = 82
   Private Shared fecha_version As New DateTime(2021, 5, 31)
   Private Shared comentarios As String = "Nuevos comprobantes 180-185."
#End Region

   Public Shared Sub Actualizar(trs As SqlClient.SqlTransaction)
      LI_TIPOS_COMPROBANTE(trs)

      ' UPDATE VERSION
      GalteMex.oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
   End Sub

   Private Shared Sub LI_TIPOS_COMPROBANTE(trs As SqlClient.SqlTransaction)
      If GalteMex.oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_COMPROBANTE") < numero_version Then
         ' The S suffix makes each code a Short literal. The A rows (113, 115) pass True, False as
         ' the first two flags and True as the last argument; the B rows (114, 116) swap the first
         ' two and end with False. The twelfth arguments 180, 182, 183 and 185 fall in the range
         ' that comentarios names.
         GalteMex.oLI_TIPOS_COMPROBANTE.INSERT(trs, 113S, "CUENTA DE VENTA Y LIQUIDO PRODUCTO A - SECTOR PECUARIO", True, False, False, False, "CUENTA DE VENTA Y LIQUIDO PRODUCTO A - SECTOR PECUARIO", "A", "FA A", True, 1, 180, False, True, True, True, True)
         GalteMex.oLI_TIPOS_COMPROBANTE.INSERT(trs, 114S, "CUENTA DE VENTA Y LIQUIDO PRODUCTO B - SECTOR PECUARIO", False, True, False, False, "CUENTA DE VENTA Y LIQUIDO PRODUCTO B - SECTOR PECUARIO", "B", "FA B", True, 1, 182, False, True, True, True, False)
         GalteMex.oLI_TIPOS_COMPROBANTE.INSERT(trs, 115S, "LIQUIDACION DE COMPRA A - SECTOR PECUARIO", True, False, False, False, "LIQUIDACION DE COMPRA A - SECTOR PECUARIO", "A", "FA A", True, 1, 183, False, True, True, True, True)
         GalteMex.oLI_TIPOS_COMPROBANTE.INSERT(trs, 116S, "LIQUIDACION DE COMPRA B - SECTOR PECUARIO", False, True, False, False, "LIQUIDACION DE COMPRA B - SECTOR PECUARIO", "B", "FA B", True, 1, 185, False, True, True, True, False)

         ' The table version is raised only after all four inserts have run, in the same
         ' transaction.
         GalteMex.oCP_TABLAS.UPDATE(trs, "LI_TIPOS_COMPROBANTE", numero_version, fecha_version)
      End If
   End Sub

End Class
