' Gives format 1 to every TABLA_CUITS row that has no payroll book format, then records version
' 1005.
Imports GalteMex

Public Class oVERSION1005

    Private Shared numero_version As Integer = 1005
	Private Shared fecha_version As DateTime = #2022-04-04#
	Private Shared comentarios As String = "Seteo del tipo de formato de libro de sueldos."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

		TABLA_CUITS(trs)

		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	Private Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)

		' The integer 1 concatenates into the SQL text as 1. The IS NULL filter keeps formats
		' already chosen, so a rerun changes nothing.
		Using sqlc As New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET SJ_TIPO_FORMATO_LIBRO_SUELDOS = " & 1 & " WHERE SJ_TIPO_FORMATO_LIBRO_SUELDOS IS NULL", trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

	End Sub

End Class
