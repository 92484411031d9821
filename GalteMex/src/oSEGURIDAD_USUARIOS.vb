Imports System.Data.SqlClient

Public Class oSEGURIDAD_USUARIOS
   Public Shared Sub CREATE(ByVal trs As SqlTransaction)
      Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         connection.Open()
         ' The key is (REGISTRO_ABONADO, USUARIO), so one user name can appear once per
         ' REGISTRO_ABONADO. Rows added through INSERT take the default 0 there.
         Dim SQLString = "
         CREATE TABLE SEGURIDAD_USUARIOS (
         USUARIO NVARCHAR(20), 
         CONTRASENIA NVARCHAR(50), 
         NOMBRE NVARCHAR(50), 
         EMAIL NVARCHAR(255), 
         PROTEGIDO BIT, 
         REGISTRO_ABONADO INT NOT NULL DEFAULT 0,
         CONSTRAINT PK_SEGURIDAD_USUARIOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, USUARIO))
         "
         Using command As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
      End Using

      ' The seed row goes in on the same transaction that created the table.
      INICIALIZA(trs)
   End Sub

   ''' <summary>
   ''' Running this again is allowed, because an existing constraint is dropped before it is added
   ''' back.
   ''' </summary>
   Public Shared Sub CREATE_RELATIONS(ByVal trs As SqlTransaction)
      If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_USUARIOS_TABLA_ABONADOS") Then
         Dim SQLString = "ALTER TABLE SEGURIDAD_USUARIOS DROP CONSTRAINT FK_SEGURIDAD_USUARIOS_TABLA_ABONADOS"
         Using command As New SqlCommand(SQLString, trs.Connection, trs)
            command.ExecuteNonQuery()
         End Using
      End If

      ' WITH NOCHECK means rows already in the table are not checked against TABLA_ABONADOS. Rows
      ' inserted or updated later are checked.
      Dim SQLString2 As String = "ALTER TABLE SEGURIDAD_USUARIOS WITH NOCHECK ADD CONSTRAINT FK_SEGURIDAD_USUARIOS_TABLA_ABONADOS FOREIGN KEY(REGISTRO_ABONADO) REFERENCES TABLA_ABONADOS(REGISTRO)"
      Using command As New SqlCommand(SQLString2, trs.Connection, trs)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' REGISTRO_ABONADO is not set, so every row added here gets 0. A second user with the same name
   ''' then fails on the primary key.
   ''' </summary>
   Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal usuario As String, ByVal password As String, ByVal nombre As String, ByRef email As String, ByVal protegido As Boolean)
      Using command As New SqlCommand("
         INSERT INTO SEGURIDAD_USUARIOS 
         (
         USUARIO, 
         CONTRASENIA, 
         NOMBRE, 
         EMAIL, 
         PROTEGIDO 
         ) 
         VALUES 
         (
         @USUARIO, 
         @CONTRASENIA, 
         @NOMBRE, 
         @EMAIL, 
         @PROTEGIDO 
         )", trs.Connection, trs)
         command.Parameters.AddWithValue("@USUARIO", usuario)
         command.Parameters.AddWithValue("@CONTRASENIA", password)
         command.Parameters.AddWithValue("@NOMBRE", nombre)
         command.Parameters.AddWithValue("@EMAIL", email)
         command.Parameters.AddWithValue("@PROTEGIDO", protegido)

         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' The group rows for the user are deleted before the user row. Both run in the caller's
   ''' transaction, so a rollback restores both. Neither filter uses REGISTRO_ABONADO, so the name
   ''' is removed for every REGISTRO_ABONADO.
   ''' </summary>
   Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal usuario As String)
      Using command As New SqlCommand("DELETE FROM SEGURIDAD_USUARIOS_GRUPOS WHERE USUARIO = @USUARIO", trs.Connection, trs)
         command.Parameters.AddWithValue("@USUARIO", usuario)
         command.ExecuteNonQuery()
      End Using

      Using command As New SqlCommand("DELETE FROM SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", trs.Connection, trs)
         command.Parameters.AddWithValue("@USUARIO", usuario)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' This runs on its own connection and counts across every REGISTRO_ABONADO. It cannot see rows
   ''' an open transaction has not yet committed.
   ''' </summary>
   Public Shared Function EXISTE(ByVal usuario As String) As Boolean
      Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         connection.Open()
         Using command As New SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", connection)
            command.Parameters.AddWithValue("@USUARIO", usuario)
            If CInt(command.ExecuteScalar) > 0 Then
               Return True
            Else
               Return False
            End If
         End Using
      End Using
   End Function

   Public Shared Function NOMBRE(ByVal usuario As String) As String
      Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         connection.Open()
         Using command As New SqlCommand("SELECT NOMBRE FROM SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", connection)
            command.Parameters.AddWithValue("@USUARIO", usuario)
            Dim datareader As SqlDataReader = command.ExecuteReader
            If datareader.Read Then
               ' "nombre" finds NOMBRE because the reader falls back to a case-insensitive match.
               ' A NULL NOMBRE gives "", the same as a missing user.
               Return datareader.Item("nombre").ToString()
            Else
               Return ""
            End If
         End Using
      End Using
   End Function

   Public Shared Function PROTEGIDO(ByVal usuario As String) As Boolean
      Using connection As New SqlConnection(CADENA_CONEXION_SQLSERVER)
         connection.Open()
         Using command As New SqlCommand("SELECT PROTEGIDO FROM SEGURIDAD_USUARIOS WHERE USUARIO = @USUARIO", connection)
            command.Parameters.AddWithValue("@USUARIO", usuario)
            ' A missing user makes ExecuteScalar return Nothing, and CBool turns that into False.
            ' A NULL PROTEGIDO comes back as DBNull, which CBool cannot convert, so the call
            ' throws.
            Return CBool(command.ExecuteScalar)
         End Using
      End Using
   End Function

   ''' <summary>
   ''' The value is stored exactly as given, with no encryption in this method. Every row with this
   ''' USUARIO changes, and no match raises no error.
   ''' </summary>
   Public Shared Sub UPDATE_PASSWORD(ByVal trs As SqlTransaction, ByVal usuario As String, ByVal password As String)
      Using command As New SqlCommand("UPDATE SEGURIDAD_USUARIOS SET CONTRASENIA = @CONTRASENIA WHERE USUARIO = @USUARIO", trs.Connection, trs)
         command.Parameters.AddWithValue("@CONTRASENIA", password)
         command.Parameters.AddWithValue("@USUARIO", usuario)
         command.ExecuteNonQuery()
      End Using
   End Sub

   ''' <summary>
   ''' Like UPDATE_PASSWORD, this changes the user in every REGISTRO_ABONADO and is silent when no
   ''' row matches.
   ''' </summary>
   Public Shared Sub UPDATE_PROTEGIDO(ByVal trs As SqlTransaction, ByVal usuario As String, ByVal protegido As Boolean)
      Using command As New SqlCommand("UPDATE SEGURIDAD_USUARIOS SET PROTEGIDO = @PROTEGIDO WHERE USUARIO = @USUARIO", trs.Connection, trs)
         command.Parameters.AddWithValue("@PROTEGIDO", protegido)
         command.Parameters.AddWithValue("@USUARIO", usuario)
         command.ExecuteNonQuery()
      End Using
   End Sub

   Public Shared Sub INICIALIZA(ByVal trs As SqlTransaction)
      ' This adds the protected SUPERVISOR user under REGISTRO_ABONADO 0. The password column
      ' holds the result of the library's EncriptaDES call.
      oSEGURIDAD_USUARIOS.INSERT(trs, "SUPERVISOR", Melrilia_Encripta_Lib.Module1.EncriptaDES("", Melrilia_Encripta_Lib.Module1.KeyDES, Melrilia_Encripta_Lib.Module1.KeyDES), "SUPERVISOR", "", True)
   End Sub
End Class
