' Maintains per-LEGAJO concept rows in SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO, whose key adds a
' BIGINT LEGAJO to REGISTRO_CUIT, ANIO, MES, LIQUIDACION and CODIGO. CREATE, INSERT and UPDATE run
' on the connection of a caller-supplied transaction and never commit, so the caller decides
' whether those writes are kept. EXISTE and the DELETE method instead open their own connection
' from CADENA_CONEXION_SQLSERVER, outside any such transaction. SQL_SELECT joins each row to
' SJ_TABLA_LEGAJOS to bring its NOMBRE along.
Imports System.Data.SqlClient

Public Class oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO

    ''' <summary>
    ''' The inner join matches on both REGISTRO_CUIT and LEGAJO, so a concept row with no matching
    ''' SJ_TABLA_LEGAJOS row for the same pair is left out. SELECT * already returns the columns of
    ''' both tables, and NOMBRE is selected again on top of them. The text has no WHERE clause, so
    ''' used as is it returns rows for every REGISTRO_CUIT.
    ''' </summary>
    Public Shared SQL_SELECT As String = "SELECT *, SJ_TABLA_LEGAJOS.NOMBRE " & _
                                         "FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO " & _
                                         "INNER JOIN SJ_TABLA_LEGAJOS " & _
                                         "ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.REGISTRO_CUIT " & _
                                         "AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO.LEGAJO"

    ''' <summary>
    ''' trs must not be Nothing. The table is created inside trs and vanishes if trs is rolled back.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        ' LEGAJO is BIGINT, matching the Long legajo parameters. It sits before CODIGO in the
        ' clustered key, so rows are ordered by LEGAJO within each REGISTRO_CUIT, ANIO, MES,
        ' LIQUIDACION group.
        Dim sSQL As String = "CREATE TABLE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, LEGAJO BIGINT NOT NULL, " & _
                                " CODIGO INT NOT NULL, " & _
                                " DESCRIPCION NVARCHAR(40), COMENTARIOS NVARCHAR(255), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(40), " & _
                                "CONSTRAINT PK_SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO))"
        Using trsdb As SqlCommand = New SqlCommand(sSQL, trs.Connection, trs)
            trsdb.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Executes on trs.Connection enlisted in trs and does not commit, so the row is kept only if
    ''' the caller commits trs and a rollback discards it. A duplicate key raises a primary-key
    ''' SqlException and leaves the choice of commit or rollback to the caller.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, descripcion As String,
                              comentarios As String)
        ' F_MODI is not inserted, so it remains NULL until UPDATE.
        Dim sSQL As String = "INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @COMENTARIOS, @F_ALTA, @USUARIO)"
        Using trsdb As SqlCommand = New SqlCommand(sSQL, trs.Connection, trs)
            trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            trsdb.Parameters.AddWithValue("@ANIO", anio)
            trsdb.Parameters.AddWithValue("@MES", mes)
            trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            ' legajo is a Long, so AddWithValue sends it as bigint, matching the column.
            trsdb.Parameters.AddWithValue("@LEGAJO", legajo)
            trsdb.Parameters.AddWithValue("@CODIGO", codigo)
            trsdb.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            trsdb.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' Client local time at the moment of the call, not at commit.
            trsdb.Parameters.AddWithValue("@F_ALTA", Date.Now)
            trsdb.Parameters.AddWithValue("@USUARIO", USUARIO)
            trsdb.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Changes DESCRIPCION and COMENTARIOS of one row within the caller's transaction and stamps
    ''' F_MODI and USUARIO, leaving F_ALTA as it was. No matching row means zero rows changed and no
    ''' error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer, descripcion As String,
                              comentarios As String)
        Using trsdb As SqlCommand = New SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO SET DESCRIPCION = @DESCRIPCION, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO" &
                                                   " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO =  @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            ' Parameters bind by name, so their order here need not follow the SQL text.
            trsdb.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            trsdb.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            trsdb.Parameters.AddWithValue("@F_MODI", Date.Now)
            trsdb.Parameters.AddWithValue("@USUARIO", USUARIO)
            trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            trsdb.Parameters.AddWithValue("@ANIO", anio)
            trsdb.Parameters.AddWithValue("@MES", mes)
            trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            trsdb.Parameters.AddWithValue("@LEGAJO", legajo)
            trsdb.Parameters.AddWithValue("@CODIGO", codigo)
            trsdb.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection instead of taking a transaction, so it runs outside any transaction
    ''' used by INSERT or UPDATE. The six-column key matches at most one row: a count of 1 gives
    ''' True and 0 gives False.
    ''' </summary>
    Public Shared Function EXISTE(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer) As Boolean

        Dim C As Long
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Using trsdb As SqlCommand = New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@LEGAJO", legajo)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                ' Opening after the parameters are added is fine, since the connection only has to
                ' be open before ExecuteScalar.
                cnn.Open()
                ' COUNT(*) returns an int, which CLng widens into the Long C.
                C = CLng(trsdb.ExecuteScalar())
            End Using
        End Using

        Return (C > 0)
    End Function

    ''' <summary>
    ''' Unlike INSERT and UPDATE, this takes no transaction: it deletes on a fresh connection and
    ''' commits immediately, so it cannot be rolled back together with them. A key with no row
    ''' deletes nothing and raises no error.
    ''' </summary>
    Public Shared Sub DELETE_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO(anio As Short, mes As Short, liquidacion As Short, legajo As Long, codigo As Integer)
        Using cnn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using trsdb As SqlCommand = New SqlCommand("DELETE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", cnn)
                trsdb.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                trsdb.Parameters.AddWithValue("@ANIO", anio)
                trsdb.Parameters.AddWithValue("@MES", mes)
                trsdb.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                trsdb.Parameters.AddWithValue("@LEGAJO", legajo)
                trsdb.Parameters.AddWithValue("@CODIGO", codigo)
                trsdb.ExecuteNonQuery()
            End Using
        End Using
    End Sub


End Class
