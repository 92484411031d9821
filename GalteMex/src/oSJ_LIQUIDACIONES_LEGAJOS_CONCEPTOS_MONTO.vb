''' <summary>
''' Stores one MONTO per key of REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO and CODIGO, along with
''' a description, comments and audit columns. CREATE builds the table. INSERT, UPDATE and DELETE
''' write through the caller's SqlTransaction, while EXISTE checks a key on a connection of its own.
''' The key methods take REGISTRO_CUIT, and INSERT and UPDATE take USUARIO, from shared values of
''' those names rather than from parameters, so those values must be set before any call.
''' </summary>
Public Class oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO

  ''' <summary>
  ''' The INNER JOIN on REGISTRO_CUIT and LEGAJO drops rows that have no match in SJ_TABLA_LEGAJOS.
  ''' With no WHERE clause, rows of every REGISTRO_CUIT are returned.
  ''' </summary>
  Public Shared SQL_SELECT As String = "SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO.LEGAJO"

  Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)
    '
    Dim sSQL As String
    ' The six-column primary key allows one row per key, so a repeated INSERT fails. MONTO is
    ' FLOAT, so the Decimal written is read back as Double.
    sSQL = "CREATE TABLE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO (" &
           "REGISTRO_CUIT INT NOT NULL, " &
           "ANIO SMALLINT NOT NULL, " &
           "MES SMALLINT NOT NULL, " &
           "LIQUIDACION SMALLINT NOT NULL, " &
           "LEGAJO BIGINT NOT NULL,  " &
           "CODIGO INT NOT NULL,  " &
           "DESCRIPCION NVARCHAR(40), " &
           "MONTO FLOAT, " &
           "COMENTARIOS NVARCHAR(255), " &
           "F_ALTA DATETIME, " &
           "F_MODI DATETIME, " &
           "USUARIO NVARCHAR(40), " &
           "CONSTRAINT PK_SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO))"
    '
    Using sql_conn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
      sql_conn.Open()
      ' Runs on the transaction's connection, so the new table commits or rolls back with trs.
      Using sql_command As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
        sql_command.ExecuteNonQuery()
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Counts rows on a new connection, not on a caller's transaction. The numeric key values go
  ''' straight into the SQL text; for example, legajo 15 and codigo 100 give LEGAJO = 15 AND CODIGO
  ''' = 100. The unique key keeps the count at 0 or 1.
  ''' </summary>
  Public Shared Function EXISTE(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32) As Boolean
    '
    Dim res As Boolean
    '
    Using sql_conn As New SqlClient.SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
      '
      sql_conn.Open()
      '
      Using sql_command As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo, sql_conn)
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
  ''' F_ALTA takes the local clock and F_MODI stays NULL until UPDATE. An existing key raises a
  ''' primary key violation. A Nothing string is taken as a missing parameter and the command fails.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32, descripcion As String, monto As Decimal, comentarios As String)
    '
    Dim sSQL As String
    '
    sSQL = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO " &
           "(REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, MONTO, COMENTARIOS, F_ALTA, USUARIO) " &
           "VALUES " &
           "(@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @MONTO, @COMENTARIOS, @F_ALTA, @USUARIO)"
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
        .Parameters.AddWithValue("@MONTO", monto)
        .Parameters.AddWithValue("@COMENTARIOS", comentarios)
        .Parameters.AddWithValue("@F_ALTA", Date.Now)
        .Parameters.AddWithValue("@USUARIO", USUARIO)
        .ExecuteNonQuery()
      End With
    End Using
    '
  End Sub

  ''' <summary>
  ''' Key values are literals in the WHERE clause and the new values are parameters. F_ALTA is kept,
  ''' and a key with no row changes nothing and raises no error.
  ''' </summary>
  Public Shared Sub UPDATE(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32, descripcion As String, monto As Decimal, comentarios As String)
    '
    Dim sSQL As String
    '
    sSQL = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO SET DESCRIPCION = @DESCRIPCION, MONTO = @MONTO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & " " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo
    '
    Using sql_command As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      With sql_command
        .Parameters.AddWithValue("@DESCRIPCION", descripcion)
        .Parameters.AddWithValue("@MONTO", monto)
        .Parameters.AddWithValue("@COMENTARIOS", comentarios)
        .Parameters.AddWithValue("@F_MODI", Date.Now)
        .Parameters.AddWithValue("@USUARIO", USUARIO)
        .ExecuteNonQuery()
      End With
    End Using
    '
  End Sub

  ''' <summary>
  ''' Deletes within trs, so a rollback restores the row. A missing key deletes nothing.
  ''' </summary>
  Public Shared Sub DELETE(trs As SqlClient.SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32)
    '
    Dim sSQL As String = "DELETE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo
    '
    Using sql_command As New SqlClient.SqlCommand(sSQL, trs.Connection, trs)
      sql_command.ExecuteNonQuery()
    End Using
    '
  End Sub
  '
End Class
