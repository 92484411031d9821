''' <summary>
''' Manages a SQL Server table of activities, each row keyed by the pair (REGISTRO_CUIT, REGISTRO)
''' and linked to LI_TIPOS_REGIMEN_IIBB by its regime type. Schema setup calls CREATE to build the
''' table and then CREATE_RELATIONS to add the foreign key, both inside one transaction supplied by
''' the caller. INSERT, UPDATE and DELETE also run on the caller's transaction. EXISTE, the SELECT_
''' functions and SELECT_COUNT each open their own connection from CADENA_CONEXION_SQLSERVER. The
''' write methods and every reader method filter on, or stamp rows with, the shared REGISTRO_CUIT
''' value, so they only touch the rows of that one scope.
''' </summary>
Public Class oLI_TABLA_ACTIVIDADES

  ''' <summary>
  ''' Returns query text, not data: every column of the table plus the description of its regime
  ''' type. The inner join leaves out any activity whose TIPO_REGIMEN_IIBB has no match, and the
  ''' query itself has no REGISTRO_CUIT filter.
  ''' </summary>
  Public Shared ReadOnly Property SQL As String
    Get
      Return "SELECT LI_TABLA_ACTIVIDADES.*, LI_TIPOS_REGIMEN_IIBB.DESCRIPCION AS DESCRIPCION_TIPO_REGIMEN_IIBB " &
             "FROM LI_TABLA_ACTIVIDADES " &
             "INNER JOIN LI_TIPOS_REGIMEN_IIBB ON LI_TIPOS_REGIMEN_IIBB.TIPO = LI_TABLA_ACTIVIDADES.TIPO_REGIMEN_IIBB"
    End Get
  End Property

  Public Shared Sub CREATE(trs As Data.SqlClient.SqlTransaction)
    ' The clustered key on (REGISTRO_CUIT, REGISTRO) makes REGISTRO unique only within one
    ' REGISTRO_CUIT. F_MODI stays NULL until the first UPDATE, because INSERT never sets it.
    Dim SQL As String = "CREATE TABLE LI_TABLA_ACTIVIDADES " &
                        "( " &
                        "REGISTRO_CUIT INT, " &
                        "REGISTRO INT, " &
                        "DESCRIPCION NVARCHAR(255), " &
                        "TIPO_REGIMEN_IIBB TINYINT, " &
                        "PORCENTAJE_IIBB_INSCRIPTO REAL, " &
                        "PORCENTAJE_IIBB_OTRO REAL, " &
                        "CODIGO NVARCHAR(14), " &
                        "F_ALTA DATETIME, " &
                        "F_MODI DATETIME, " &
                        "USUARIO NVARCHAR(30), " &
                        "CONSTRAINT PK_LI_TABLA_ACTIVIDADES PRIMARY KEY CLUSTERED (REGISTRO_CUIT, REGISTRO)" &
                        ")"
    ' Runs on the caller's connection and transaction, so the table creation commits or rolls back
    ' together with the rest of the setup.
    Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Sub CREATE_RELATIONS(trs As Data.SqlClient.SqlTransaction)
    ' Drops a constraint of the same name first, so that the ADD below does not fail on a
    ' duplicate name when the method is run again.
    If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_ACTIVIDADES_LI_TIPOS_REGIMEN_IIBB") Then
      ' Any error from the drop is caught and discarded, so control always reaches the ADD.
      Try
        Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_ACTIVIDADES DROP CONSTRAINT FK_LI_TABLA_ACTIVIDADES_LI_TIPOS_REGIMEN_IIBB", trs.Connection, trs)
          cmd.ExecuteNonQuery()
        End Using
      Catch ex As Exception
      End Try
    End If

    ' WITH NOCHECK adds the key without validating rows already in the table, so existing rows
    ' with an unmatched TIPO_REGIMEN_IIBB remain; later inserts and updates are checked.
    Using cmd As New SqlClient.SqlCommand("ALTER TABLE LI_TABLA_ACTIVIDADES WITH NOCHECK ADD CONSTRAINT FK_LI_TABLA_ACTIVIDADES_LI_TIPOS_REGIMEN_IIBB FOREIGN KEY(TIPO_REGIMEN_IIBB)REFERENCES LI_TIPOS_REGIMEN_IIBB(TIPO)", trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Computes the next REGISTRO for the current REGISTRO_CUIT, inserts the row with F_ALTA set to
  ''' now, and returns that REGISTRO so the caller can refer to the new row.
  ''' </summary>
  Public Shared Function INSERT(trs As Data.SqlClient.SqlTransaction, descripcion As String, tipo_regimen_iibb As mLI_TIPOS.LI_TiposRegimenIIBBENUM,
                                porcentaje_iibb_inscriptos As Decimal, porcentaje_iibb_otros As Decimal, codigo As String) As Integer
    Dim registro As Integer

    ' UPDLOCK with HOLDLOCK keeps the scanned range locked until the caller's transaction ends. A
    ' concurrent INSERT for the same REGISTRO_CUIT therefore waits, instead of reading the same
    ' MAX and colliding on the primary key.
    Using cmd As New SqlClient.SqlCommand("SELECT MAX(REGISTRO) FROM LI_TABLA_ACTIVIDADES WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      Dim Dr As SqlClient.SqlDataReader = cmd.ExecuteReader
      If Dr.Read Then
        ' MAX over no rows still returns one row holding NULL, so an empty scope starts at 1. With
        ' existing REGISTRO values 1, 2 and 5, MAX returns 5 and the new row gets 6; gaps are
        ' never refilled.
        If Not IsDBNull(Dr(0)) Then
          registro = CInt(Dr(0)) + 1
        Else
          registro = 1
        End If
      Else
        registro = 1
      End If
      ' The reader is closed before the INSERT below, since by default a connection cannot run
      ' another command while a reader is open on it.
      Dr.Close()
    End Using

    Using cmd As New SqlClient.SqlCommand("
      INSERT INTO LI_TABLA_ACTIVIDADES 
      (
      REGISTRO_CUIT, 
      REGISTRO, 
      DESCRIPCION, 
      TIPO_REGIMEN_IIBB, 
      PORCENTAJE_IIBB_INSCRIPTO, 
      PORCENTAJE_IIBB_OTRO, 
      CODIGO, 
      F_ALTA, 
      USUARIO) 
      VALUES 
      (
      @REGISTRO_CUIT, 
      @REGISTRO, 
      @DESCRIPCION, 
      @TIPO_REGIMEN_IIBB, 
      @PORCENTAJE_IIBB_INSCRIPTO, 
      @PORCENTAJE_IIBB_OTRO, 
      @CODIGO, 
      @F_ALTA, 
      @USUARIO)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.Parameters.AddWithValue("@TIPO_REGIMEN_IIBB", tipo_regimen_iibb)
      cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_INSCRIPTO", porcentaje_iibb_inscriptos)
      cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_OTRO", porcentaje_iibb_otros)
      cmd.Parameters.AddWithValue("@CODIGO", codigo)
      ' F_ALTA comes from the local clock of the machine running this code, not from the server.
      cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
      cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
      cmd.ExecuteNonQuery()
    End Using

    Return registro
  End Function

  ''' <summary>
  ''' Overwrites every editable column of one row in the current scope and stamps F_MODI and
  ''' USUARIO, leaving F_ALTA as it was. If no row matches, nothing is changed and no error is
  ''' raised.
  ''' </summary>
  Public Shared Sub UPDATE(trs As Data.SqlClient.SqlTransaction, registro As Integer, descripcion As String, tipo_regimen_iibb As mLI_TIPOS.LI_TiposRegimenIIBBENUM,
                           porcentaje_iibb_inscriptos As Decimal, porcentaje_iibb_otros As Decimal, codigo As String)
    Using cmd As New SqlClient.SqlCommand("UPDATE LI_TABLA_ACTIVIDADES SET DESCRIPCION = @DESCRIPCION, TIPO_REGIMEN_IIBB = @TIPO_REGIMEN_IIBB, " &
                                          "PORCENTAJE_IIBB_INSCRIPTO = @PORCENTAJE_IIBB_INSCRIPTO, PORCENTAJE_IIBB_OTRO = @PORCENTAJE_IIBB_OTRO, " &
                                          "CODIGO = @CODIGO, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                                          "REGISTRO = @REGISTRO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
      cmd.Parameters.AddWithValue("@TIPO_REGIMEN_IIBB", tipo_regimen_iibb)
      cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_INSCRIPTO", porcentaje_iibb_inscriptos)
      cmd.Parameters.AddWithValue("@PORCENTAJE_IIBB_OTRO", porcentaje_iibb_otros)
      cmd.Parameters.AddWithValue("@CODIGO", codigo)
      cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
      cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Removes one row of the current scope; a REGISTRO that does not exist deletes nothing, without
  ''' error. A freed number is only reused by INSERT if it was the highest in the scope.
  ''' </summary>
  Public Shared Sub DELETE(trs As Data.SqlClient.SqlTransaction, registro As Integer)
    Using cmd As New SqlClient.SqlCommand("DELETE FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND REGISTRO = @REGISTRO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@REGISTRO", registro)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Opens its own connection, so the check does not take part in any transaction the caller holds.
  ''' </summary>
  Public Shared Function EXISTE(registro As Integer) As Boolean
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                                            "REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        ' The count is 0 or 1, because the key pair is unique.
        If CInt(cmd.ExecuteScalar) > 0 Then
          Return True
        Else
          Return False
        End If
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Returns the description of one row. It returns an empty string both when no row matches and
  ''' when DESCRIPCION is NULL, since DBNull.ToString yields an empty string.
  ''' </summary>
  Public Shared Function SELECT_DESCRIPCION(registro As Integer) As String
    Dim resultado As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT DESCRIPCION FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                                            "REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        Dim Dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If Dr.Read Then
          resultado = Dr(0).ToString
        Else
          resultado = ""
        End If
        Dr.Close()
      End Using
    End Using
    Return resultado
  End Function

  ''' <summary>
  ''' Follows the same lookup and empty-string rules as SELECT_DESCRIPCION, but reads CODIGO.
  ''' </summary>
  Public Shared Function SELECT_CODIGO(registro As Integer) As String
    Dim resultado As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT CODIGO FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " &
                                            "REGISTRO = @REGISTRO", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@REGISTRO", registro)
        Dim Dr As SqlClient.SqlDataReader = cmd.ExecuteReader
        If Dr.Read Then
          resultado = Dr(0).ToString
        Else
          resultado = ""
        End If
        Dr.Close()
      End Using
    End Using
    Return resultado
  End Function

  ''' <summary>
  ''' Counts only the rows of the current REGISTRO_CUIT.
  ''' </summary>
  Public Shared Function SELECT_COUNT() As Integer
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM LI_TABLA_ACTIVIDADES WHERE REGISTRO_CUIT = @REGISTRO_CUIT", cn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        ' ExecuteScalar returns an Object, which is converted implicitly to Integer on return.
        Return cmd.ExecuteScalar
      End Using
    End Using
  End Function

End Class
