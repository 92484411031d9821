' Database upgrade step 1301. It renames the LI_TABLA_CONCEPTOS primary key from
' PK_LI_TABLA_ITEMS_VENTA to PK_LI_TABLA_CONCEPTOS by dropping the key and recreating it on
' (REGISTRO_CUIT, CODIGO). It then records the global version.
Imports System.Data.SqlClient
Imports GalteMex

Public Class oVERSION1301
	Private Const numero_version As Integer = 1301
	Private Const fecha_version As Date = #10/31/2023#
	Private Const comentarios As String = ""

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
		' No table-version check applies here. The index lookup alone decides, so a database that
		' already has the new name skips the block, while the global version is updated either
		' way.
		If oSQLServerManagement.INDICES_EXISTE(trs, "LI_TABLA_CONCEPTOS", "PK_LI_TABLA_ITEMS_VENTA") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS DROP CONSTRAINT PK_LI_TABLA_ITEMS_VENTA", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
			Using sqlcmd_addcons As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS ADD CONSTRAINT PK_LI_TABLA_CONCEPTOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, CODIGO)", trs.Connection, trs)
				sqlcmd_addcons.ExecuteNonQuery()
			End Using
		End If
		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
	End Sub

End Class
