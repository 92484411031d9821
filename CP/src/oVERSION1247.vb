' Database upgrade step 1247, run inside the caller's transaction. It adds one receipt-type row
' and then records 1247 as the global version through oVERSION.UPDATE_VERSION.
Imports System.Data.SqlClient
Imports GalteMex

Public Class oVERSION1247
	Private Const numero_version As Integer = 1247
	Private Const fecha_version As Date = #07/14/2023#
	Private Const comentarios As String = "Nuevos comprobantes 150-151."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
		LI_TIPOS_COMPROBANTE(trs)
		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
	End Sub

	Private Shared Sub LI_TIPOS_COMPROBANTE(ByVal trs As SqlClient.SqlTransaction)
		' The insert and the table-version update run only while the version that oCP_TABLAS
		' reports for this table is below 1247.
		If oCP_TABLAS.SELECT_VERSION(trs, "LI_TIPOS_COMPROBANTE") < numero_version Then
			oLI_TIPOS_COMPROBANTE.INSERT(trs, 119S, "TIQUE C", False, False, True, True, "TIQUE C", "C", "TIQUE C", True, 1S, 109S, True, False, False, True, False)
			oCP_TABLAS.UPDATE(trs, "LI_TIPOS_COMPROBANTE", numero_version, fecha_version)
		End If
	End Sub
End Class
