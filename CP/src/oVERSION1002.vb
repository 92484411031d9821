' Registers the automatic entry types and indexes journal entries by description for version 1002.
' Actualizar runs the two steps in order and then records version 1002. Each step runs only when
' its table's registry version is below 1002, and stamps 1002 afterwards.
Imports GalteMex

Public Class oVERSION1002

	Private Shared numero_version As Integer = 1002
	Private Shared fecha_version As DateTime = #2022-03-14#
	Private Shared comentarios As String = "Campo de identificación de asientos automático."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

		CG_TIPOS_ASIENTO_AUTOMATICO(trs)
		CG_ASIENTOS(trs)

		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	Private Shared Sub CG_TIPOS_ASIENTO_AUTOMATICO(ByVal trs As SqlClient.SqlTransaction)

		If oCP_TABLAS.SELECT_VERSION(trs, "CG_TIPOS_ASIENTO_AUTOMATICO") < numero_version Then

			' The table's content comes entirely from oCG_TIPOS_ASIENTO_AUTOMATICO.INICIALIZA.
			' This step only gates that call and stamps the version.
			oCG_TIPOS_ASIENTO_AUTOMATICO.INICIALIZA(trs)

			oCP_TABLAS.UPDATE(trs, "CG_TIPOS_ASIENTO_AUTOMATICO", numero_version, fecha_version)

		End If

	End Sub

	Private Shared Sub CG_ASIENTOS(ByVal trs As SqlClient.SqlTransaction)

		If oCP_TABLAS.SELECT_VERSION(trs, "CG_ASIENTOS") < numero_version Then

			' The index leads with REGISTRO_CUIT and EJERCICIO, so it serves lookups by
			' description within one REGISTRO_CUIT and EJERCICIO. CREATE INDEX fails if the name
			' already exists, and the version gate keeps reruns from reaching it.
			Using sqlc As New SqlClient.SqlCommand("CREATE INDEX IX_CG_ASIENTOS_DESCRIPCION ON CG_ASIENTOS (REGISTRO_CUIT, EJERCICIO, DESCRIPCION)", trs.Connection, trs)
				sqlc.ExecuteNonQuery()
			End Using

			oCP_TABLAS.UPDATE(trs, "CG_ASIENTOS", numero_version, fecha_version)

		End If

	End Sub


End Class
