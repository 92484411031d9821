' Adds two NVARCHAR(10) columns and a TINYINT format column to TABLA_CUITS, then records version
' 1003.
Imports GalteMex

Public Class oVERSION1003

    Private Shared numero_version As Integer = 1003
	Private Shared fecha_version As DateTime = #2022-04-04#
	Private Shared comentarios As String = "Campos de número de registro de cooperativas."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)

		TABLA_CUITS(trs)

		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)

	End Sub

	''' <summary>
	''' Nothing checks the registry here, so running this against a table that already has these
	''' columns makes the ALTER fail. The method must run only once per database.
	''' </summary>
	Private Shared Sub TABLA_CUITS(ByVal trs As SqlClient.SqlTransaction)

		Using sqlc As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD COOP_NMN NVARCHAR(10)", trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

		Using sqlc As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD COOP_NMP NVARCHAR(10)", trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

		Using sqlc As New SqlClient.SqlCommand("ALTER TABLE TABLA_CUITS ADD LI_TIPO_FORMATO_LIBRO_IVA TINYINT", trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

		' CByte(1) concatenates as the text 1, and with no WHERE clause every existing row gets
		' format 1. The two COOP columns stay NULL until version 1004.
		Using sqlc As New SqlClient.SqlCommand("UPDATE TABLA_CUITS SET LI_TIPO_FORMATO_LIBRO_IVA = " & CByte(1), trs.Connection, trs)
			sqlc.ExecuteNonQuery()
		End Using

	End Sub

End Class
