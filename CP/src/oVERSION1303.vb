' Database upgrade step 1303, run on the caller's transaction. It rebuilds the
' LI_TABLA_PUNTOS_VENTA primary key on (REGISTRO_CUIT, NUMERO) and retypes a column of
' LI_COMPRAS_FACTURAS_ITEMS. Each change is guarded by its own table version, and 1303 is recorded
' globally at the end.
Imports System.Data.SqlClient
Imports GalteMex

Public Class oVERSION1303
	Private Const numero_version As Integer = 1303
	Private Const fecha_version As Date = #02/22/2024#
	Private Const comentarios As String = ""

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
		LI_TABLA_PUNTOS_VENTA(trs)
		LI_COMPRAS_FACTURAS_ITEMS(trs)
		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
	End Sub

	Private Shared Sub LI_TABLA_PUNTOS_VENTA(ByVal trs As SqlClient.SqlTransaction)
		If oCP_TABLAS.SELECT_VERSION(trs, "LI_TABLA_PUNTOS_VENTA") < numero_version Then
			' Unlike step 1300, the primary-key drop here is guarded, so a table with no
			' PK_LI_TABLA_PUNTOS_VENTA still proceeds to the ALTER COLUMN.
			If oSQLServerManagement.INDICES_EXISTE(trs, "LI_TABLA_PUNTOS_VENTA", "PK_LI_TABLA_PUNTOS_VENTA") Then
				Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA DROP CONSTRAINT PK_LI_TABLA_PUNTOS_VENTA", trs.Connection, trs)
					sqlcmd_dropcons.ExecuteNonQuery()
				End Using
			End If
			If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_PUNTOS_VENTA_TIPOS_PROVINCIA") Then
				' Any exception from this drop is caught and discarded, so the step goes on to the
				' column change even if the drop failed.
				Try
					Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA DROP CONSTRAINT FK_LI_TABLA_PUNTOS_VENTA_TIPOS_PROVINCIA", trs.Connection, trs)
						sqlcmd_dropcons.ExecuteNonQuery()
					End Using
				Catch ex As Exception
				End Try
			End If
			If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_PUNTOS_VENTA_LI_TABLA_ACTIVIDADES") Then
				Try
					Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA DROP CONSTRAINT FK_LI_TABLA_PUNTOS_VENTA_LI_TABLA_ACTIVIDADES", trs.Connection, trs)
						sqlcmd_dropcons.ExecuteNonQuery()
					End Using
				Catch ex As Exception
				End Try
			End If
			' This runs after the key drops because SQL Server rejects altering a column that a
			' constraint uses. It fails if any NUMERO is NULL or not convertible to INT.
			Using sqlcmd_alter_1 As New SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ALTER COLUMN NUMERO INT NOT NULL", trs.Connection, trs)
				sqlcmd_alter_1.ExecuteNonQuery()
			End Using
			' The ADD fails if two rows share the same (REGISTRO_CUIT, NUMERO) pair, for example
			' two rows with NUMERO 1 under the same REGISTRO_CUIT.
			Using sqlcmd_alter_2 As New SqlCommand("ALTER TABLE LI_TABLA_PUNTOS_VENTA ADD CONSTRAINT PK_LI_TABLA_PUNTOS_VENTA PRIMARY KEY CLUSTERED (REGISTRO_CUIT, NUMERO)", trs.Connection, trs)
				sqlcmd_alter_2.ExecuteNonQuery()
			End Using
			oCP_TABLAS.UPDATE(trs, "LI_TABLA_PUNTOS_VENTA", numero_version, fecha_version)
		End If
	End Sub

	Private Shared Sub LI_COMPRAS_FACTURAS_ITEMS(ByVal trs As SqlClient.SqlTransaction)
		If oCP_TABLAS.SELECT_VERSION(trs, "LI_COMPRAS_FACTURAS_ITEMS") < numero_version Then
			' TINYINT holds 0 to 255, so any existing value outside that range makes this ALTER
			' fail and abort the transaction.
			Using sqlcmd_alter_1 As New SqlCommand("ALTER TABLE LI_COMPRAS_FACTURAS_ITEMS ALTER COLUMN TIPO_PORCENTAJE_IVA TINYINT", trs.Connection, trs)
				sqlcmd_alter_1.ExecuteNonQuery()
			End Using
			oCP_TABLAS.UPDATE(trs, "LI_COMPRAS_FACTURAS_ITEMS", numero_version, fecha_version)
		End If
	End Sub
End Class
