' Stores one PORCENTAJE per key of REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO and CODIGO, along
' with a description, comments and audit columns. CREATE, INSERT and UPDATE work through the
' caller's SqlTransaction, while EXISTE and DELETE each open their own connection. A DELETE
' therefore takes effect at once and is not undone by rolling back that transaction. REGISTRO_CUIT
' and USUARIO come from shared values of those names, not from parameters.
Imports System.Data.SqlClient
''' <summary>
''' Mirrors oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_MONTO column for column, with PORCENTAJE in place of
''' MONTO.
''' </summary>
Public Class oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE
  '
  Public Shared SQL_SELECT As String = "SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE.LEGAJO"

  Public Shared Sub CREATE(trs As SqlTransaction)
    '
    Dim sSQL As String
    ' PORCENTAJE is FLOAT, so a Decimal written here comes back as Double. The clustered key
    ' allows one row per key.
    sSQL = "CREATE TABLE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE (" &
           "REGISTRO_CUIT INT NOT NULL, " &
           "ANIO SMALLINT NOT NULL, " &
           "MES SMALLINT NOT NULL, " &
           "LIQUIDACION SMALLINT NOT NULL, " &
           "LEGAJO BIGINT NOT NULL,  " &
           "CODIGO INT NOT NULL,  " &
           "DESCRIPCION NVARCHAR(40), " &
           "PORCENTAJE FLOAT, " &
           "COMENTARIOS NVARCHAR(255), " &
           "F_ALTA DATETIME, " &
           "F_MODI DATETIME, " &
           "USUARIO NVARCHAR(40), " &
           "CONSTRAINT PK_SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO))"
    '
    Using sql_conn As New SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
      sql_conn.Open()
      ' The command uses trs's connection, so the table creation joins the caller's transaction.
      Using sql_command As New SqlCommand(sSQL, trs.Connection, trs)
        sql_command.ExecuteNonQuery()
      End Using
    End Using
  End Sub

  ''' <summary>
  ''' Fails on a key that is already present. F_ALTA is set from the local clock and F_MODI is left
  ''' NULL. A Nothing descripcion or comentarios is treated as a missing parameter and the command
  ''' fails.
  ''' </summary>
  Public Shared Sub INSERT(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32, descripcion As String, porcentaje As Decimal, comentarios As String)
    '
    Dim sSQL As String
    '
    sSQL = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE " &
           "(REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) " &
           "VALUES " &
           "(@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @PORCENTAJE, @COMENTARIOS, @F_ALTA, @USUARIO)"
    '
    Using sql_command As New SqlCommand(sSQL, trs.Connection, trs)
      With sql_command
        .Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        .Parameters.AddWithValue("@ANIO", anio)
        .Parameters.AddWithValue("@MES", mes)
        .Parameters.AddWithValue("@LIQUIDACION", liquidacion)
        .Parameters.AddWithValue("@LEGAJO", legajo)
        .Parameters.AddWithValue("@CODIGO", codigo)
        .Parameters.AddWithValue("@DESCRIPCION", descripcion)
        .Parameters.AddWithValue("@PORCENTAJE", porcentaje)
        .Parameters.AddWithValue("@COMENTARIOS", comentarios)
        .Parameters.AddWithValue("@F_ALTA", Date.Now)
        .Parameters.AddWithValue("@USUARIO", USUARIO)
        .ExecuteNonQuery()
      End With
    End Using
    '
  End Sub

  ''' <summary>
  ''' Overwrites DESCRIPCION, PORCENTAJE and COMENTARIOS and stamps F_MODI and USUARIO. F_ALTA is
  ''' untouched, and a missing key updates nothing and raises no error.
  ''' </summary>
  Public Shared Sub UPDATE(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32, descripcion As String, porcentaje As Decimal, comentarios As String)
    '
    Dim sSQL As String
    '
    sSQL = "UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE SET DESCRIPCION = @DESCRIPCION, PORCENTAJE = @PORCENTAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & " " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo
    '
    Using sql_command As New SqlCommand(sSQL, trs.Connection, trs)
      With sql_command
        .Parameters.AddWithValue("@DESCRIPCION", descripcion)
        .Parameters.AddWithValue("@PORCENTAJE", porcentaje)
        .Parameters.AddWithValue("@COMENTARIOS", comentarios)
        .Parameters.AddWithValue("@F_MODI", Date.Now)
        .Parameters.AddWithValue("@USUARIO", USUARIO)
        .ExecuteNonQuery()
      End With
    End Using
    '
  End Sub

  Public Shared Function EXISTE(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32) As Boolean
    '
    Dim cantidad As Int64
    '
    Using sql_conn As New SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
    ' The key numbers are written into the text; for example, mes 3 and liquidacion 2 give MES = 3
    ' AND LIQUIDACION = 2. The command can be built before the connection is opened.
    Using sql_command As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo, sql_conn)
    sql_conn.Open()
    ' COUNT(*) returns 0 or 1 here because the key is unique. CLng turns the boxed int into an
    ' Int64.
    cantidad = CLng(sql_command.ExecuteScalar)
    sql_conn.Close()
    End Using
    End Using
    '
    EXISTE = cantidad > 0
    '
  End Function

  ''' <summary>
  ''' Unlike INSERT and UPDATE, this takes no transaction, so the row is gone as soon as this
  ''' returns, whatever the caller's transaction does later.
  ''' </summary>
  Public Shared Sub DELETE(anio As Int16, mes As Int16, liquidacion As Int16, legajo As Int64, codigo As Int32)
    '
    Using sql_conn As New SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
      sql_conn.Open()
      Using sql_command As New SqlCommand("DELETE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_PORCENTAJE WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND ANIO = " & anio & " AND MES = " & mes & " AND LIQUIDACION = " & liquidacion & " AND LEGAJO = " & legajo & " AND CODIGO = " & codigo, sql_conn)
        sql_command.ExecuteNonQuery()
      End Using
    End Using
    '
  End Sub
  '
End Class
