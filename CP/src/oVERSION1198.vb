' Runs oSJ_TIPOS_CONCEPTO_SICOSS.INICIALIZA under a version gate, then records version 1198.
Imports GalteMex

Public Class oVERSION1198

	Private Shared numero_version As Integer = 1198
	Private Shared fecha_version As DateTime = #2022-11-08#
	Private Shared comentarios As String = "Base aporte adicional OS."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

		SJ_TIPOS_CONCEPTO_SICOSS(trs)

		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	Public Shared Sub SJ_TIPOS_CONCEPTO_SICOSS(ByVal trs As SqlClient.SqlTransaction)

		' This runs while the registry version of SJ_TIPOS_CONCEPTO_SICOSS is below 1198. Since
		' the row is stamped with VERSION_CODIGO_FUENTE, a rerun skips this step only if that
		' value is at least 1198.
		If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TIPOS_CONCEPTO_SICOSS") < numero_version Then

			oSJ_TIPOS_CONCEPTO_SICOSS.INICIALIZA(trs)

			oCP_TABLAS.UPDATE(trs, "SJ_TIPOS_CONCEPTO_SICOSS", oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)

		End If

	End Sub

End Class
