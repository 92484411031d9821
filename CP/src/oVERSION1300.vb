' Database upgrade step 1300, run entirely on the caller's transaction. It puts REGISTRO_ABONADO
' as a NOT NULL leading column into the primary keys of the five SEGURIDAD tables. First it drops
' the foreign keys that involve those tables. Then each table's helper rebuilds that table's key,
' guarded by its own version in oCP_TABLAS, so a table that has already reached 1300 is skipped.
' Last, 1300 is stored as the global version.
Imports System.Data.SqlClient
Imports GalteMex

Public Class oVERSION1300
	Private Const numero_version As Integer = 1300
	Private Const fecha_version As Date = #07/14/2023#
	Private Const comentarios As String = "Nuevos comprobantes 150-151."

	Public Shared Sub Actualizar(ByVal trs As SqlClient.SqlTransaction)
		' SQL Server refuses to drop a primary key that a foreign key still references, or to
		' alter a column that a constraint uses, so these drops must come before the helpers
		' below. Each drop is guarded by an existence check, so a database that lacks the
		' constraint simply skips it. Nothing in this class creates these foreign keys again.
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_GRUPOS_TABLA_ABONADOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_GRUPOS_TABLA_ABONADOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_MODULOS_TABLA_ABONADOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_MODULOS DROP CONSTRAINT FK_SEGURIDAD_MODULOS_TABLA_ABONADOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_PERMISOS_TABLA_ABONADOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_PERMISOS DROP CONSTRAINT FK_SEGURIDAD_PERMISOS_TABLA_ABONADOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_PERMISOS_SEGURIDAD_MODULOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_PERMISOS DROP CONSTRAINT FK_SEGURIDAD_PERMISOS_SEGURIDAD_MODULOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_PERMISOS_SEGURIDAD_GRUPOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_PERMISOS DROP CONSTRAINT FK_SEGURIDAD_PERMISOS_SEGURIDAD_GRUPOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_USUARIOS_TABLA_ABONADOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS DROP CONSTRAINT FK_SEGURIDAD_USUARIOS_TABLA_ABONADOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_USUARIOS_GRUPOS_TABLA_ABONADOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_USUARIOS_GRUPOS_TABLA_ABONADOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_USUARIOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_USUARIOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_GRUPOS") Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_GRUPOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
		End If
		' These calls must stay after every foreign-key drop above, or the primary-key drops
		' inside them can fail.
		SEGURIDAD_GRUPOS(trs)
		SEGURIDAD_MODULOS(trs)
		SEGURIDAD_PERMISOS(trs)
		SEGURIDAD_USUARIOS(trs)
		SEGURIDAD_USUARIOS_GRUPOS(trs)
		oVERSION.UPDATE_VERSION(trs, numero_version, fecha_version)
	End Sub

	''' <summary>
	''' This follows the same sequence as the other four helpers. It drops the primary key, changes
	''' REGISTRO_ABONADO to INT NOT NULL (which needs the key gone first), and re-adds the key with
	''' REGISTRO_ABONADO leading. PK_SEGURIDAD_GRUPOS must exist, because this drop has no existence
	''' check. The ALTER fails if any row holds NULL in REGISTRO_ABONADO. The ADD fails if two rows
	''' share a pair, for example two rows with (1, 'ADMIN').
	''' </summary>
	Private Shared Sub SEGURIDAD_GRUPOS(ByVal trs As SqlClient.SqlTransaction)
		If oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_GRUPOS") < numero_version Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_GRUPOS DROP CONSTRAINT PK_SEGURIDAD_GRUPOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
			Using sqlcmd_alter As New SqlCommand("ALTER TABLE SEGURIDAD_GRUPOS ALTER COLUMN REGISTRO_ABONADO INT NOT NULL", trs.Connection, trs)
				sqlcmd_alter.ExecuteNonQuery()
			End Using
			Using sqlcmd_addcons As New SqlCommand("ALTER TABLE SEGURIDAD_GRUPOS ADD CONSTRAINT PK_SEGURIDAD_GRUPOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, GRUPO) ON [PRIMARY]", trs.Connection, trs)
				sqlcmd_addcons.ExecuteNonQuery()
			End Using
			oCP_TABLAS.UPDATE(trs, "SEGURIDAD_GRUPOS", numero_version, fecha_version)
		End If
	End Sub

	''' <summary>
	''' The rebuilt key is (REGISTRO_ABONADO, SISTEMA, MENU, MODULO). Rows that repeat that
	''' four-part combination make the ADD CONSTRAINT fail and abort the transaction.
	''' </summary>
	Private Shared Sub SEGURIDAD_MODULOS(ByVal trs As SqlClient.SqlTransaction)
		If oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_MODULOS") < numero_version Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_MODULOS DROP CONSTRAINT PK_SEGURIDAD_MODULOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
			Using sqlcmd_alter As New SqlCommand("ALTER TABLE SEGURIDAD_MODULOS ALTER COLUMN REGISTRO_ABONADO INT NOT NULL", trs.Connection, trs)
				sqlcmd_alter.ExecuteNonQuery()
			End Using
			Using sqlcmd_addcons As New SqlCommand("ALTER TABLE SEGURIDAD_MODULOS ADD CONSTRAINT PK_SEGURIDAD_MODULOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, SISTEMA, MENU, MODULO) ON [PRIMARY]", trs.Connection, trs)
				sqlcmd_addcons.ExecuteNonQuery()
			End Using
			oCP_TABLAS.UPDATE(trs, "SEGURIDAD_MODULOS", numero_version, fecha_version)
		End If
	End Sub

	''' <summary>
	''' The key here widens to five columns. A permission is unique per REGISTRO_ABONADO, group,
	''' system, menu and module.
	''' </summary>
	Private Shared Sub SEGURIDAD_PERMISOS(ByVal trs As SqlClient.SqlTransaction)
		If oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_PERMISOS") < numero_version Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_PERMISOS DROP CONSTRAINT PK_SEGURIDAD_PERMISOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
			Using sqlcmd_alter As New SqlCommand("ALTER TABLE SEGURIDAD_PERMISOS ALTER COLUMN REGISTRO_ABONADO INT NOT NULL", trs.Connection, trs)
				sqlcmd_alter.ExecuteNonQuery()
			End Using
			Using sqlcmd_addcons As New SqlCommand("ALTER TABLE SEGURIDAD_PERMISOS ADD CONSTRAINT PK_SEGURIDAD_PERMISOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, GRUPO, SISTEMA, MENU, MODULO) ON [PRIMARY]", trs.Connection, trs)
				sqlcmd_addcons.ExecuteNonQuery()
			End Using
			oCP_TABLAS.UPDATE(trs, "SEGURIDAD_PERMISOS", numero_version, fecha_version)
		End If
	End Sub

	''' <summary>
	''' After this step the same user name may repeat across different REGISTRO_ABONADO values, but
	''' not within one.
	''' </summary>
	Private Shared Sub SEGURIDAD_USUARIOS(ByVal trs As SqlClient.SqlTransaction)
		If oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_USUARIOS") < numero_version Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS DROP CONSTRAINT PK_SEGURIDAD_USUARIOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
			Using sqlcmd_alter As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS ALTER COLUMN REGISTRO_ABONADO INT NOT NULL", trs.Connection, trs)
				sqlcmd_alter.ExecuteNonQuery()
			End Using
			Using sqlcmd_addcons As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS ADD CONSTRAINT PK_SEGURIDAD_USUARIOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, USUARIO) ON [PRIMARY]", trs.Connection, trs)
				sqlcmd_addcons.ExecuteNonQuery()
			End Using
			oCP_TABLAS.UPDATE(trs, "SEGURIDAD_USUARIOS", numero_version, fecha_version)
		End If
	End Sub

	''' <summary>
	''' GRUPO is not part of this key. Two rows such as (7, 'ANA', group 1) and (7, 'ANA', group 2)
	''' therefore make the ADD CONSTRAINT fail.
	''' </summary>
	Private Shared Sub SEGURIDAD_USUARIOS_GRUPOS(ByVal trs As SqlClient.SqlTransaction)
		If oCP_TABLAS.SELECT_VERSION(trs, "SEGURIDAD_USUARIOS_GRUPOS") < numero_version Then
			Using sqlcmd_dropcons As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS DROP CONSTRAINT PK_SEGURIDAD_USUARIOS_GRUPOS", trs.Connection, trs)
				sqlcmd_dropcons.ExecuteNonQuery()
			End Using
			Using sqlcmd_alter As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS ALTER COLUMN REGISTRO_ABONADO INT NOT NULL", trs.Connection, trs)
				sqlcmd_alter.ExecuteNonQuery()
			End Using
			Using sqlcmd_addcons As New SqlCommand("ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS ADD CONSTRAINT PK_SEGURIDAD_USUARIOS_GRUPOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, USUARIO) ON [PRIMARY]", trs.Connection, trs)
				sqlcmd_addcons.ExecuteNonQuery()
			End Using
			oCP_TABLAS.UPDATE(trs, "SEGURIDAD_USUARIOS_GRUPOS", numero_version, fecha_version)
		End If
	End Sub

End Class
