' Database upgrade step 1304. It creates TABLA_USUARIOS through oTABLA_USUARIOS.CREATE when the
' table's recorded version is below 1304, then stores 1304 as the global version.
Imports System.Data.SqlClient
Imports GalteMex

Public Class oVERSION1304
	Private Const numero_version As Integer = 1304
	Private Const fecha_version As Date = #03/23/2024#
	Private Const comentarios As String = ""

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
		TABLA_USUARIOS(trs)
		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
	End Sub

	Private Shared Sub TABLA_USUARIOS(ByVal trs As SqlClient.SqlTransaction)
		If oCP_TABLAS.SELECT_VERSION(trs, "TABLA_USUARIOS") < numero_version Then
			oTABLA_USUARIOS.CREATE(trs)
			' This step registers the table with oCP_TABLAS.INSERT, where the other steps call
			' UPDATE on tables that are already registered.
			oCP_TABLAS.INSERT(trs, "TABLA_USUARIOS", numero_version, fecha_version)
		End If
	End Sub

End Class
