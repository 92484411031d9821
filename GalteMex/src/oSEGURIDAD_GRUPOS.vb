''' <summary>
''' Creates, seeds and queries the table of security groups. CREATE runs the DDL inside the caller's
''' transaction and seeds one protected "SUPERVISORES" group through INICIALIZA. INSERT and DELETE
''' also work within a transaction. EXISTE, SELECT_COMENTARIOS and SELECT_PROTEGIDO each open their
''' own connection, so they see committed data only. INSERT writes every row with REGISTRO_ABONADO
''' 0, while the lookups and DELETE match on GRUPO alone.
''' </summary>
Public Class oSEGURIDAD_GRUPOS

  Public Shared Sub [CREATE](ByVal trs As SqlClient.SqlTransaction)
    ' The key is (REGISTRO_ABONADO, GRUPO), so a group name may repeat across REGISTRO_ABONADO
    ' values. Because INSERT always writes 0, inserting the same name twice fails with a key
    ' violation.
    Dim sql As String = vbCrLf _
                      & "      CREATE TABLE SEGURIDAD_GRUPOS (" & vbCrLf _
                      & "      GRUPO NVARCHAR(50), " & vbCrLf _
                      & "      PROTEGIDO BIT, " & vbCrLf _
                      & "      COMENTARIOS NVARCHAR(255), " & vbCrLf _
                      & "      REGISTRO_ABONADO INT DEFAULT 0," & vbCrLf _
                      & "      CONSTRAINT PK_SEGURIDAD_GRUPOS PRIMARY KEY CLUSTERED (REGISTRO_ABONADO, GRUPO))" & vbCrLf _
                      & "      "
    Using cmd As New SqlClient.SqlCommand(sql, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    INICIALIZA(trs)
  End Sub

  Public Shared Sub [CREATE_RELATIONS](ByVal trs As SqlClient.SqlTransaction)
    ' The check lets this run on databases with or without that constraint. It only drops the
    ' foreign key and adds none back.
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_SEGURIDAD_GRUPOS_TABLA_ABONADOS") Then
      Using cmd As New SqlClient.SqlCommand("ALTER TABLE SEGURIDAD_GRUPOS DROP CONSTRAINT FK_SEGURIDAD_GRUPOS_TABLA_ABONADOS", trs.Connection, trs)
        cmd.ExecuteNonQuery()
      End Using
    End If
  End Sub

  Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal grupo As String, ByVal protegido As Boolean, ByVal comentarios As String)
    Using cmd As New SqlClient.SqlCommand("INSERT INTO SEGURIDAD_GRUPOS " _
                                        & "(GRUPO, PROTEGIDO, COMENTARIOS, REGISTRO_ABONADO) VALUES (" _
                                        & "@GRUPO, @PROTEGIDO, @COMENTARIOS, @REGISTRO_ABONADO)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@GRUPO", grupo)
      cmd.Parameters.AddWithValue("@PROTEGIDO", protegido)
      cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
      ' This is fixed at 0, the same value as the column default, so no caller can set it.
      cmd.Parameters.AddWithValue("@REGISTRO_ABONADO", 0)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Function EXISTE(ByVal grupo As String) As Boolean
    Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SEGURIDAD_GRUPOS WHERE " _
                                          & "GRUPO = @GRUPO", cnn)
        ' A Nothing name is searched as an empty string. Any count above zero counts as existing,
        ' even if the name appears under several REGISTRO_ABONADO values.
        cmd.Parameters.AddWithValue("@GRUPO", If(grupo, ""))
        If CInt(cmd.ExecuteScalar) > 0 Then
          Return True
        Else
          Return False
        End If
      End Using
    End Using
  End Function

	Public Shared Sub DELETE(ByVal trs As SqlClient.SqlTransaction, ByVal grupo As String)
		Using cmd As New SqlClient.SqlCommand("DELETE FROM SEGURIDAD_GRUPOS WHERE GRUPO = @GRUPO", trs.Connection, trs)
			' Removes every row with this name, whatever its REGISTRO_ABONADO.
			cmd.Parameters.AddWithValue("@GRUPO", If(grupo, ""))
			cmd.ExecuteNonQuery()
		End Using
	End Sub

  Public Shared Function SELECT_COMENTARIOS(ByVal grupo As String) As String
    Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COMENTARIOS FROM SEGURIDAD_GRUPOS " _
                                          & "WHERE GRUPO = @GRUPO", cnn)
        cmd.Parameters.AddWithValue("@GRUPO", grupo)
        ' When no row matches, ExecuteScalar returns Nothing, which CStr passes through as
        ' Nothing.
        Return CStr(cmd.ExecuteScalar)
      End Using
    End Using
  End Function

  Public Shared Function SELECT_PROTEGIDO(ByVal grupo As String) As Boolean
    Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT PROTEGIDO FROM SEGURIDAD_GRUPOS " _
                                          & "WHERE GRUPO = @GRUPO", cnn)
        cmd.Parameters.AddWithValue("@GRUPO", grupo)
        ' CBool(Nothing) is False, so an unknown group reads as unprotected.
        Return CBool(cmd.ExecuteScalar)
      End Using
    End Using
  End Function

  Public Shared Sub INICIALIZA(ByVal trs As SqlClient.SqlTransaction)
    ' This is the only group seeded, and it is marked protected.
    INSERT(trs, "SUPERVISORES", True, "No tinen restricción de acceso.")
  End Sub

End Class
