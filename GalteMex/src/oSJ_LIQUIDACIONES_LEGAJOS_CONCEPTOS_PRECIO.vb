' Stores one PRECIO per key of REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO and CODIGO, along
' with a description, comments and audit columns. CREATE, INSERT and UPDATE run on the caller's
' SqlTransaction. EXISTE and DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO open their own
' connections, and the latter commits its delete at once. Every key filter adds the shared
' REGISTRO_CUIT, and INSERT and UPDATE stamp the shared USUARIO.
Imports System.Data.SqlClient
Public Class oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO
  '
  Public Shared SQL_SELECT As String = "
      SELECT *, 
      SJ_TABLA_LEGAJOS.NOMBRE 
      FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO 
      INNER JOIN SJ_TABLA_LEGAJOS ON 
      SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.REGISTRO_CUIT AND 
      SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO.LEGAJO"

  Public Shared Sub CREATE(trs As SqlTransaction)
    '
    Dim sSQL As String
    ' One row per six-column key. PRECIO is FLOAT, so the Decimal written is read back as Double.
    sSQL = "CREATE TABLE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO (" &
           "REGISTRO_CUIT INT NOT NULL, " &
           "ANIO SMALLINT NOT NULL, " &
           "MES SMALLINT NOT NULL, " &
           "LIQUIDACION SMALLINT NOT NULL, " &
           "LEGAJO BIGINT NOT NULL,  " &
           "CODIGO INT NOT NULL,  " &
           "DESCRIPCION NVARCHAR(40), " &
           "PRECIO FLOAT, " &
           "COMENTARIOS NVARCHAR(255), " &
           "F_ALTA DATETIME, " &
           "F_MODI DATETIME, " &
           "USUARIO NVARCHAR(40), " &
           "CONSTRAINT PK_SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO))"
    '
    Using sql_conn As New SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
      sql_conn.Open()
      ' Built on trs.Connection with trs, so the CREATE TABLE is part of the caller's transaction.
      Using sql_command As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
        sql_command.ExecuteNonQuery()
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Checks a key on a new connection, outside the caller's transaction; for example, legajo 7 and
  ''' codigo 20 put LEGAJO = 7 AND CODIGO = 20 in the query. The unique key keeps COUNT(*) at 0 or
  ''' 1.
  ''' </summary>
  Public Shared Function EXISTE(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32) As Boolean
    '
    Dim res As Boolean
    '
    Using sql_conn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
      '
      sql_conn.Open()
      '
      Using sql_command As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo, sql_conn)
        '
        res = CInt(sql_command.ExecuteScalar) > 0
        '
      End Using
      '
    End Using
    '
    Return res
    '
  End Function

  ''' <summary>
  ''' A duplicate key raises a primary key violation. F_ALTA gets the local time and F_MODI stays
  ''' NULL. A Nothing string parameter is taken as not supplied and makes the command fail.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32, descripcion As String, precio As Decimal, comentarios As String)
    '
    Dim sSQL As String
    '
    sSQL = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO " &
           "(REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PRECIO, COMENTARIOS, F_ALTA, USUARIO) " &
           "VALUES " &
           "(@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @PRECIO, @COMENTARIOS, @F_ALTA, @USUARIO)"
    '
    Using sql_command As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      With sql_command
        .Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        .Parameters.AddWithValue("@ANIO", anio)
        .Parameters.AddWithValue("@MES", mes)
        .Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        .Parameters.AddWithValue("@LEGAJO", legajo)
        .Parameters.AddWithValue("@CODIGO", codigo)
        .Parameters.AddWithValue("@DESCRIPCION", descripcion)
        .Parameters.AddWithValue("@PRECIO", precio)
        .Parameters.AddWithValue("@COMENTARIOS", comentarios)
        .Parameters.AddWithValue("@F_ALTA", Date.Now)
        .Parameters.AddWithValue("@USUARIO", USUARIO)
        .ExecuteNonQuery()
      End With
    End Using
    '
  End Sub

  ''' <summary>
  ''' Only the value and audit columns change. F_ALTA stays, and a key with no row is left alone
  ''' without error.
  ''' </summary>
  Public Shared Sub UPDATE(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32, descripcion As String, precio As Decimal, comentarios As String)
    '
    Dim sSQL As String
    '
    sSQL = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO SET DESCRIPCION = @DESCRIPCION, PRECIO = @PRECIO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & " " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo
    '
    Using sql_command As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      With sql_command
        .Parameters.AddWithValue("@DESCRIPCION", descripcion)
        .Parameters.AddWithValue("@PRECIO", precio)
        .Parameters.AddWithValue("@COMENTARIOS", comentarios)
        .Parameters.AddWithValue("@F_MODI", Date.Now)
        .Parameters.AddWithValue("@USUARIO", USUARIO)
        .ExecuteNonQuery()
      End With
    End Using
    '
  End Sub

  ''' <summary>
  ''' Runs on its own connection without a transaction, so the delete commits immediately. A missing
  ''' key removes nothing.
  ''' </summary>
  Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32)
    '
    Using sql_conn As New SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
      sql_conn.Open()
      Using sql_command As New SqlCommand("DELETE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PRECIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo, sql_conn)
        sql_command.ExecuteNonQuery()
      End Using
    End Using
    '
  End Sub
  '
End Class
