' Renames the two columns added in version 1003 so they carry the LI_ prefix, replaces their NULLs
' with empty strings, and then records version 1004.
Imports GalteMex

Public Class oVERSION1004

    Private Shared numero_version As Integer = 1004
	Private Shared fecha_version As DateTime = #2022-04-04#
	Private Shared comentarios As String = "Campos de número de registro de cooperativas."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

		TABLA_CUITS(trs)

		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	Private Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)

		' sp_rename with 'COLUMN' takes the old name qualified by schema and table, plus the new
		' bare name. It needs COOP_NMN and COOP_NMP to exist, so it must run after version 1003
		' and only once.
		Using sqlc As New SqlClient.SqlCommand("EXEC sp_rename 'dbo.TABLA_CUITS.COOP_NMN', 'LI_COOP_NMN', 'COLUMN'", trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

		Using sqlc As New SqlClient.SqlCommand("EXEC sp_rename 'dbo.TABLA_CUITS.COOP_NMP', 'LI_COOP_NMP', 'COLUMN'", trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

		' These updates use the new names, so they must follow both renames. Rows that already
		' hold text are left unchanged.
		Using sqlc As New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_COOP_NMP = '' WHERE LI_COOP_NMP IS NULL", trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

		Using sqlc As New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_COOP_NMN = '' WHERE LI_COOP_NMN IS NULL", trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

	End Sub

End Class
