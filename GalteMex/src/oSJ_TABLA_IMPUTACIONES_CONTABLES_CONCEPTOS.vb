''' <summary>
''' Stores an account code, CODIGO_CUENTA, per REGISTRO_CUIT for each concept in SJ_TABLA_CONCEPTOS,
''' and provides a listing query that shows every concept with its code when one is set. Writes use
''' the caller's SqlTransaction, and lookups open their own connection from
''' CADENA_CONEXION_SQLSERVER. A concept has at most one row per REGISTRO_CUIT, so EXISTE decides
''' whether INSERT or UPDATE applies.
''' </summary>
Public Class oSJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS

  Public Shared ReadOnly Property SQL As String
    Get
      ' REGISTRO_CUIT sits in the LEFT JOIN's ON clause rather than in a WHERE, so a concept with
      ' no mapping for it still appears, with NULL CODIGO_CUENTA. Putting it in a WHERE would drop
      ' such concepts. The value is read each time the property is fetched. The INNER JOIN on
      ' SJ_TIPOS_CONCEPTO omits concepts whose TIPO has no match.
      Return "SELECT " & _
             "SJ_TABLA_CONCEPTOS.CODIGO AS CODIGO_CONCEPTO, " & _
             "SJ_TABLA_CONCEPTOS.DESCRIPCION AS DESCRIPCION_CONCEPTO, " & _
             "SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA, " & _
             "SJ_TIPOS_CONCEPTO.DESCRIPCION AS DESCRIPCION_TIPO_CONCEPTO " & _
             "FROM SJ_TABLA_CONCEPTOS " & _
             "LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS " & _
             "ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " " & _
             "AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_TABLA_CONCEPTOS.CODIGO " & _
             "INNER JOIN SJ_TIPOS_CONCEPTO " & _
             "ON SJ_TIPOS_CONCEPTO.TIPO = SJ_TABLA_CONCEPTOS.TIPO"
    End Get
  End Property

  Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
    Dim SQL As String
    ' The primary key (REGISTRO_CUIT, CODIGO_CONCEPTO) makes a second INSERT for the same concept
    ' throw.
    SQL = "CREATE TABLE SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS " & _
          "(" & _
          "REGISTRO_CUIT INT, " & _
          "CODIGO_CONCEPTO INT NOT NULL, " & _
          "CODIGO_CUENTA NVARCHAR(14), " & _
          "COMENTARIOS NVARCHAR(50), " & _
          "CONSTRAINT PK_SJ_TABLA_IMPUTACIONES_CONTABLES PRIMARY KEY " & _
          "(REGISTRO_CUIT, CODIGO_CONCEPTO)" & _
          ")"
    Using cmd As New SqlClient.SqlCommand(SQL, trs.Connection, trs)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' codigo is the concept code. Nothing and DBNull.Value for codigo_cuenta both store NULL.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, codigo As Integer, codigo_cuenta As Object)
    Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS (REGISTRO_CUIT, CODIGO_CONCEPTO, CODIGO_CUENTA) VALUES (@REGISTRO_CUIT, @CODIGO_CONCEPTO, @CODIGO_CUENTA)", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
      cmd.Parameters.AddWithValue("@CODIGO_CONCEPTO", codigo)
      If Not codigo_cuenta Is Nothing Then
        If codigo_cuenta Is DBNull.Value Then
          cmd.Parameters.AddWithValue("@CODIGO_CUENTA", DBNull.Value)
        Else
          cmd.Parameters.AddWithValue("@CODIGO_CUENTA", codigo_cuenta)
        End If
      Else
        cmd.Parameters.AddWithValue("@CODIGO_CUENTA", DBNull.Value)
      End If
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction, codigo_concepto As Integer, codigo_cuenta As Object)
    ' A concept with no row is left unchanged and no error is raised, so the mapping must first be
    ' created with INSERT.
    Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS SET CODIGO_CUENTA = @CODIGO_CUENTA WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CODIGO_CONCEPTO = @CODIGO_CONCEPTO", trs.Connection, trs)
      cmd.Parameters.AddWithValue("@CODIGO_CONCEPTO", codigo_concepto)
      If Not codigo_cuenta Is Nothing Then
        If codigo_cuenta Is DBNull.Value Then
          cmd.Parameters.AddWithValue("@CODIGO_CUENTA", DBNull.Value)
        Else
          cmd.Parameters.AddWithValue("@CODIGO_CUENTA", codigo_cuenta)
        End If
      Else
        cmd.Parameters.AddWithValue("@CODIGO_CUENTA", DBNull.Value)
      End If
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  ''' <summary>
  ''' Returns "" both when no row exists and when CODIGO_CUENTA is NULL, because DBNull.ToString
  ''' gives an empty string.
  ''' </summary>
  Public Shared Function SELECT_CODIGO_CUENTA(codigo_concepto As Integer) As String
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT CODIGO_CUENTA FROM SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CODIGO_CONCEPTO = " & codigo_concepto, cn)
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        If rd.Read Then
          SELECT_CODIGO_CUENTA = rd.Item("CODIGO_CUENTA").ToString
        Else
          SELECT_CODIGO_CUENTA = ""
        End If
        rd.Close()
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Returns True when a row exists for the concept under the current REGISTRO_CUIT, even if its
  ''' CODIGO_CUENTA is NULL.
  ''' </summary>
  Public Shared Function EXISTE(codigo_concepto As Integer) As Boolean
    Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cn.Open()
      Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND CODIGO_CONCEPTO = " & codigo_concepto, cn)
        EXISTE = (CInt(cmd.ExecuteScalar) > 0)
      End Using
    End Using
  End Function

End Class
