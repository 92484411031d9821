' Follows the same pattern as version 1077, for FAECYS. It adds a security module entry, creates
' SJ_TABLA_LEGAJOS_FAECYS when that table's registry version is below 1079, and records version
' 1079.
Imports GalteMex

Public Class oVERSION1079

    Private Shared numero_version As Integer = 1079
	Private Shared fecha_version As DateTime = #2022-08-23#
	Private Shared comentarios As String = "Seteo del tipo de formato de libro de sueldos."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

        SEGURIDAD_MODULOS(trs)
        SJ_TABLA_LEGAJOS_FACECYS(trs)

		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	Private Shared Sub SJ_TABLA_LEGAJOS_FACECYS(ByVal trs As SqlClient.SqlTransaction)

		' The registry key here is spelled SJ_TABLA_LEGAJOS_FAECYS, the same key written back
		' below. The gate and the stamp must use the same key, or the creation would run again.
		If oCP_TABLAS.SELECT_VERSION(trs, "SJ_TABLA_LEGAJOS_FAECYS") < numero_version Then

			oSJ_TABLA_LEGAJOS_FAECYS.CREATE(trs)

			oCP_TABLAS.UPDATE(trs, "SJ_TABLA_LEGAJOS_FAECYS", oVERSION.VERSION_CODIGO_FUENTE, oVERSION.CONST_FECHA_VERSION_CODIGO_FUENTE)

		End If

    End Sub

    Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlClient.SqlTransaction)

		' This call is not gated, so the INSERT repeats on every run.
		oSEGURIDAD_MODULOS.INSERT(trs, "SUELDOS Y JORNALES", "LISTADOS", "DDJJ - FAECYS", True, False, False, False, True)

    End Sub

End Class
