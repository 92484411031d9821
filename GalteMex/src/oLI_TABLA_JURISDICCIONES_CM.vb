' Maintains LI_TABLA_JURISDICCIONES_CM, which stores one TIPO per province CODIGO for each
' REGISTRO_CUIT. The SQL property lists rows together with the province name and the type
' description. Writes run on the caller's SqlTransaction and stamp F_ALTA or F_MODI with Date.Now
' and the USUARIO column with the shared USUARIO value. Reads open a new connection from
' CADENA_CONEXION_SQLSERVER. CREATE must precede CREATE_RELATIONS, which links CODIGO to
' LI_TIPOS_PROVINCIA and TIPO to LI_TIPOS_JURISDICCION_CM.
Imports Melrilia_Encripta_Lib.Miscelaneos
Imports System.Data.SqlClient

Public Class oLI_TABLA_JURISDICCIONES_CM

  Public Shared ReadOnly Property SQL As String
    Get
      ' Both joins are INNER, so a row whose CODIGO or TIPO has no match in the province or
      ' jurisdiction-type table is left out. The query has no REGISTRO_CUIT filter and, as
      ' written, returns rows for every REGISTRO_CUIT.
      Return "SELECT " & _
             "LI_TABLA_JURISDICCIONES_CM.*, " & _
             "LI_TIPOS_PROVINCIA.NOMBRE AS NOMBRE_JURISDICCION, " & _
             "LI_TIPOS_JURISDICCION_CM.DESCRIPCION AS DESCRIPCION_TIPO " & _
             "FROM LI_TABLA_JURISDICCIONES_CM " & _
             "INNER JOIN LI_TIPOS_PROVINCIA " & _
             "ON LI_TIPOS_PROVINCIA.CODIGO = LI_TABLA_JURISDICCIONES_CM.CODIGO " & _
             "INNER JOIN LI_TIPOS_JURISDICCION_CM " & _
             "ON LI_TIPOS_JURISDICCION_CM.TIPO = LI_TABLA_JURISDICCIONES_CM.TIPO"
    End Get
  End Property

  Public Shared Sub CREATE(trs As SqlTransaction)
    Dim SQL As String
    ' The clustered key (REGISTRO_CUIT, CODIGO) allows one row per code for each REGISTRO_CUIT.
    ' TIPO and the audit columns may be NULL.
    SQL = "CREATE TABLE LI_TABLA_JURISDICCIONES_CM (REGISTRO_CUIT INT, CODIGO SMALLINT, " & _
          "TIPO TINYINT, F_ALTA DATETIME, F_MODI DATETIME, " & _
          "USUARIO NVARCHAR(30), CONSTRAINT PK_LI_TABLA_JURISDICCIONES_CM PRIMARY KEY CLUSTERED (REGISTRO_CUIT, CODIGO))"
    Using cmd As New SqlCommand(SQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub


  Public Shared Sub CREATE_RELATIONS(trs As SqlClient.SqlTransaction)
    ' Each constraint is dropped if present so the re-adds below do not collide with existing
    ' names. Errors from a drop are ignored.
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_JURISDICCIONES_CM_LI_TIPOS_PROVINCIA") Then
      Try
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_JURISDICCIONES_CM DROP CONSTRAINT FK_LI_TABLA_JURISDICCIONES_CM_LI_TIPOS_PROVINCIA", trs.Connection, trs)
          cmd.ExecuteNonQuery()
        End Using
      Catch ex As Exception
      End Try
    End If
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_JURISDICCIONES_CM_LI_TIPOS_JURISDICCION") Then
      Try
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_JURISDICCIONES_CM DROP CONSTRAINT FK_LI_TABLA_JURISDICCIONES_CM_LI_TIPOS_JURISDICCION", trs.Connection, trs)
          cmd.ExecuteNonQuery()
        End Using
      Catch ex As Exception
      End Try
    End If
    ' WITH NOCHECK leaves existing rows unvalidated. Later inserts and updates must reference an
    ' existing province CODIGO and an existing jurisdiction TIPO.
    Using cmd As New SqlCommand("
      ALTER TABLE LI_TABLA_JURISDICCIONES_CM 
      WITH NOCHECK 
      ADD CONSTRAINT FK_LI_TABLA_JURISDICCIONES_CM_LI_TIPOS_PROVINCIA
      FOREIGN KEY(CODIGO)
      REFERENCES LI_TIPOS_PROVINCIA(CODIGO)
      ", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
    Using cmd As New SqlCommand("
      ALTER TABLE LI_TABLA_JURISDICCIONES_CM 
      WITH NOCHECK 
      ADD CONSTRAINT FK_LI_TABLA_JURISDICCIONES_CM_LI_TIPOS_JURISDICCION
      FOREIGN KEY(TIPO)
      REFERENCES LI_TIPOS_JURISDICCION_CM(TIPO)
      ", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' F_ALTA takes the client's local Date.Now, and F_MODI stays NULL until UPDATE runs. Inserting a
  ''' CODIGO that already exists for the REGISTRO_CUIT throws on the primary key.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, codigo As Int16, tipo As mLI_TIPOS.LI_TiposJurisdiccionCMENUM)
    Using cmd As New SqlClient.SqlCommand("INSERT INTO LI_TABLA_JURISDICCIONES_CM (REGISTRO_CUIT, CODIGO, TIPO, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @CODIGO, @TIPO, @F_ALTA, @USUARIO)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@CODIGO", codigo)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
      cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
      cmd.ExecuteNonQuery()
    End Using
  End Sub


  Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction, codigo As Int16, tipo As mLI_TIPOS.LI_TiposJurisdiccionCMENUM)
    ' CODIGO is set to the same value used in the WHERE clause, so in effect only TIPO, F_MODI and
    ' USUARIO change, and F_ALTA is kept. If no row matches, nothing changes and no error is
    ' raised.
    Using cmd As New SqlClient.SqlCommand("UPDATE LI_TABLA_JURISDICCIONES_CM SET CODIGO = @CODIGO, TIPO = @TIPO, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@CODIGO", codigo)
      cmd.Parameters.AddWithValue("@TIPO", tipo)
      cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
      cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
      cmd.ExecuteNonQuery()
    End Using
  End Sub


  Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, codigo As Int16)
    Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TABLA_JURISDICCIONES_CM WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@CODIGO", codigo)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Returns True when at least one row has the key. EXISTE_CODIGO runs the same query.
  ''' </summary>
  Public Shared Function EXISTE(codigo As Int16) As Boolean
    Dim SQL As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      SQL = "SELECT COUNT(*) FROM LI_TABLA_JURISDICCIONES_CM WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO"
      Using cmd As New SqlClient.SqlCommand(SQL, cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        If CInt(cmd.ExecuteScalar) > 0 Then
          EXISTE = True
        Else
          EXISTE = False
        End If
      End Using
    End Using
  End Function

  ''' <summary>
  ''' The Object from ExecuteScalar is converted implicitly to Integer. COUNT(*) always returns a
  ''' number, 0 when there are no rows. SELECT_COUNT runs the same query.
  ''' </summary>
  Public Shared Function COUNT() As Integer
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_JURISDICCIONES_CM WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        COUNT = cmd.ExecuteScalar
      End Using
    End Using
  End Function

  Public Shared Function EXISTE_CODIGO(codigo As Int16) As Boolean
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_JURISDICCIONES_CM WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@CODIGO", codigo)
        If CInt(cmd.ExecuteScalar) > 0 Then
          EXISTE_CODIGO = True
        Else
          EXISTE_CODIGO = False
        End If
      End Using
    End Using
  End Function

  Public Shared Function SELECT_COUNT() As Integer
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_JURISDICCIONES_CM WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        SELECT_COUNT = cmd.ExecuteScalar
      End Using
    End Using
  End Function

End Class
