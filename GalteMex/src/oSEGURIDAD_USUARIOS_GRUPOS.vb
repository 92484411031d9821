Imports System.Data.SqlClient

''' <summary>
''' Static helpers for the table that pairs users with groups. The writers use the caller's
''' SqlTransaction, while EXISTE opens its own connection.
''' </summary>
Public Class oSEGURIDAD_USUARIOS_GRUPOS
   ''' <summary>
   ''' Creates the table and seeds the SUPERVISOR membership in the same transaction.
   ''' REGISTRO_ABONADO has no default here, which is why INSERT always supplies it.
   ''' </summary>
   Public Shared Sub CREATE(ByVal trs As SqlTransaction)
      Dim SQLString As String
      SQLString = "
      CREATE TABLE SEGURIDAD_USUARIOS_GRUPOS (
      USUARIO NVARCHAR(20), 
      GRUPO NVARCHAR(50), 
      REGISTRO_ABONADO INT,
      CONSTRAINT PK_SEGURIDAD_USUARIOS_GRUPOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, USUARIO, GRUPO))"
      Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using

      INICIALIZA(trs)
   End Sub

   ''' <summary>
   ''' Drops each of three named foreign keys when it is present and re-adds two, so the method can
   ''' run again. WITH NOCHECK skips validation of existing rows, including the seeded SUPERVISOR
   ''' row. Later writes must match SEGURIDAD_USUARIOS and SEGURIDAD_GRUPOS under the same
   ''' REGISTRO_ABONADO.
   ''' </summary>
   Public Shared Sub CREATE_RELATIONS(ByVal trs As SqlTransaction)
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_USUARIOS_GRUPOS_TABLA_ABONADOS") Then
         Dim SQLString = "ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_USUARIOS_GRUPOS_TABLA_ABONADOS"
         Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
      End If

      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_USUARIOS") Then
         Dim SQLString = "ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_USUARIOS"
         Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
      End If

      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_GRUPOS") Then
         Dim SQLString = "ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_GRUPOS"
         Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
      End If

      Dim SQLString2 As String = "ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS WITH NOCHECK ADD CONSTRAINT FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_USUARIOS FOREIGN KEY(REGISTRO_ABONADO, USUARIO) REFERENCES SEGURIDAD_USUARIOS(REGISTRO_ABONADO, USUARIO)"
      Using command As New SqlCommand(SQLString2, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using

      Dim SQLString3 As String = "ALTER TABLE SEGURIDAD_USUARIOS_GRUPOS WITH NOCHECK ADD CONSTRAINT FK_SEGURIDAD_USUARIOS_GRUPOS_SEGURIDAD_GRUPOS FOREIGN KEY(REGISTRO_ABONADO, GRUPO) REFERENCES SEGURIDAD_GRUPOS(REGISTRO_ABONADO, GRUPO)"
      Using command As New SqlCommand(SQLString3, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
   End Sub

   ''' <summary>
   ''' Acts on the SEGURIDAD_DERECHOS table, setting DERECHOS on every row that matches usuario and
   ''' sistema. When no row matches, nothing changes and no error is raised.
   ''' </summary>
   Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal usuario As String, ByVal sistema As String, ByVal derechos As Integer)
      Using command As New SqlCommand("UPDATE SEGURIDAD_DERECHOS SET DERECHOS = @DERECHOS WHERE USUARIO = @USUARIO AND SISTEMA = @SISTEMA", trs.Connection, trs)
         command.Parameters.AddWithValue("@DERECHOS", derechos)
         command.Parameters.AddWithValue("@USUARIO", usuario)
         command.Parameters.AddWithValue("@SISTEMA", sistema)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Always stores REGISTRO_ABONADO as 0. Adding the same user and group twice breaks the primary
   ''' key and throws a SqlException.
   ''' </summary>
   Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal usuario As String, ByVal grupo As String)
      Using command As New SqlCommand("INSERT INTO SEGURIDAD_USUARIOS_GRUPOS (USUARIO, GRUPO, REGISTRO_ABONADO) VALUES (@USUARIO, @GRUPO, @REGISTRO_ABONADO)", trs.Connection, trs)
         command.Parameters.AddWithValue("@USUARIO", usuario)
         command.Parameters.AddWithValue("@GRUPO", grupo)
         command.Parameters.AddWithValue("@REGISTRO_ABONADO", 0)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Has no REGISTRO_ABONADO filter, so the pairing is removed under every REGISTRO_ABONADO value.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal usuario As String, ByVal grupo As String)
      Using command As New SqlCommand("DELETE FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = @USUARIO AND GRUPO = @GRUPO", trs.Connection, trs)
         command.Parameters.AddWithValue("@USUARIO", usuario)
         command.Parameters.AddWithValue("@GRUPO", grupo)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Puts user SUPERVISOR into group SUPERVISORES, the group that oSEGURIDAD_PERMISOS.INICIALIZA
   ''' gives a row for every module. Together the two calls give that user the module flags copied
   ''' from SEGURIDAD_MODULOS.
   ''' </summary>
   Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
      oSEGURIDAD_USUARIOS_GRUPOS.INSERT(trs, "SUPERVISOR", "SUPERVISORES")
   End Sub

   ''' <summary>
   ''' Counts on a separate connection outside any caller transaction and returns True when at least
   ''' one row matches, whatever its REGISTRO_ABONADO.
   ''' </summary>
   Public Shared Function EXISTE(ByVal usuario As String, ByVal grupo As String) As Boolean
      Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         connection.Open()
         Using command As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = @USUARIO AND GRUPO = @GRUPO", connection)
            command.Parameters.AddWithValue("@USUARIO", usuario)
            command.Parameters.AddWithValue("@GRUPO", grupo)

            If CInt(command.ExecuteScalar) > 0 Then
               Return True
            Else
               Return False
            End If
         End Using
      End Using
   End Function
End Class
