' Database upgrade step 1302. It reinitialises the VAT-percentage type table once, guarded by that
' table's version, and then stores 1302 as the global version.
Imports System.Data.SqlClient
Imports GalteMex

Public Class oVERSION1302
	Private Const numero_version As Integer = 1302
	Private Const fecha_version As Date = #12/01/2023#
	Private Const comentarios As String = ""

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
		LI_TIPOS_PORCENTAJE_IVA(trs)
		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
	End Sub

	Private Shared Sub LI_TIPOS_PORCENTAJE_IVA(ByVal trs As SqlClient.SqlTransaction)
		' The guard stops oLI_TIPOS_PORCENTAJE_IVA.INICIALIZA from running again once this table
		' has been stamped with version 1302.
		If oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_PORCENTAJE_IVA") < numero_version Then
			oLI_TIPOS_PORCENTAJE_IVA.INICIALIZA(trs)
			oCP_TABLAS.UPDATE(trs, "LI_TIPOS_PORCENTAJE_IVA", numero_version, fecha_version)
		End If
	End Sub
End Class
