' Creates the payroll book format table for version 1197, then records the version.
Imports GalteMex

Public Class oVERSION1197

	Private Shared numero_version As Integer = 1197
	Private Shared fecha_version As DateTime = #2022-11-01#
	Private Shared comentarios As String = "Formato libro de sueldos Horzontal."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

		SJ_TIPOS_FORMATO_LIBRO_SUELDOS(trs)

		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	Public Shared Sub SJ_TIPOS_FORMATO_LIBRO_SUELDOS(ByVal trs As SqlClient.SqlTransaction)

		' This step is gated on whether the table exists rather than on a registry version. After
		' creation, a registry row stamped with VERSION_CODIGO_FUENTE is inserted, so the table
		' and its row appear together.
		If Not oSQLServerManagement.TABLA_EXISTE(trs, "SJ_TIPOS_FORMATO_LIBRO_SUELDOS") Then

			oSJ_TIPOS_FORMATO_LIBRO_SUELDOS.CREATE(trs)

			oCP_TABLAS.INSERT(trs, "SJ_TIPOS_FORMATO_LIBRO_SUELDOS", oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)

		End If

	End Sub

End Class
