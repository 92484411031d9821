''' <summary>
''' Three parallel classes each manage one SQL Server table whose rows are keyed by REGISTRO_CUIT,
''' ANIO, MES, LIQUIDACION, LEGAJO and CODIGO. Besides the key, each row holds DESCRIPCION, one
''' value column (CANTIDAD, IMPORTE or the INCLUIR flag), COMENTARIOS and the audit columns F_ALTA,
''' F_MODI and USUARIO. Every class offers the same set of members: a select string joined to
''' SJ_TABLA_LEGAJOS, CREATE for the table, EXISTE to test a key, INSERT and UPDATE that write
''' inside a transaction the caller supplies, and DELETE, which commits on its own connection.
''' REGISTRO_CUIT and USUARIO are never passed in; each method reads them when it runs, so the
''' current values of those two decide which rows every call reads or writes. The primary key
''' rejects a second INSERT for the same key, and UPDATE touches no row when the key is missing, so
''' EXISTE is the call that tells the two writes apart.
''' </summary>
Public Class oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD
    ''' <summary>
    ''' The join uses both REGISTRO_CUIT and LEGAJO, so a row whose LEGAJO has no match in
    ''' SJ_TABLA_LEGAJOS for the same REGISTRO_CUIT is left out. The string has no WHERE clause and
    ''' covers every REGISTRO_CUIT, ANIO and MES. SELECT * already returns the joined table's
    ''' columns, so NOMBRE and the two join columns appear more than once in the result.
    ''' </summary>
    Public Shared SQL_SELECT As String = "SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD.LEGAJO"

    ''' <summary>
    ''' CREATE TABLE fails if the table already exists, so this only works against a database that
    ''' lacks it. The statement runs in the caller's transaction trs.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' The six-column clustered primary key allows at most one row per REGISTRO_CUIT, ANIO,
        ' MES, LIQUIDACION, LEGAJO and CODIGO. DESCRIPCION is capped at 40 characters and CANTIDAD
        ' is FLOAT, and those are the limits the INSERT and UPDATE parameters below must fit.
        Dim cn As String = "CREATE TABLE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, LEGAJO BIGINT NOT NULL, " & _
                                                                                                " CODIGO INT NOT NULL, " & _
                                                                                                " DESCRIPCION NVARCHAR(40), " & _
                                                                                                "CANTIDAD FLOAT, " & _
                                                                                                "COMENTARIOS NVARCHAR(255), " & _
                                                                                                "F_ALTA DATETIME, " & _
                                                                                                "F_MODI DATETIME, " & _
                                                                                                "USUARIO NVARCHAR(40), " & _
                                                                                                "CONSTRAINT PK_SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO))"

        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            Using cms As New SqlClient.SqlCommand(cn, trs.Connection, trs)
                cms.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns True when a row with this full key exists for the current REGISTRO_CUIT. It opens
    ''' its own connection and takes no transaction, so it runs apart from any trs that INSERT or
    ''' UPDATE are using.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32) As Boolean
        Dim Resultado As Boolean
        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            ' Every key column is matched, so under the primary key COUNT(*) can only be 0 or 1.
            Using cms As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", db)
                ' REGISTRO_CUIT is not a parameter of this method; its value at call time picks
                ' which set of rows is searched.
                cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cms.Parameters.AddWithValue("@ANIO", anio)
                cms.Parameters.AddWithValue("@MES", mes)
                cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cms.Parameters.AddWithValue("@LEGAJO", legajo)
                cms.Parameters.AddWithValue("@CODIGO", codigo)
                ' ExecuteScalar returns the count as a boxed Int32: a count of 1 gives True and 0
                ' gives False.
                Resultado = CInt(cms.ExecuteScalar) > 0
            End Using
        End Using
        Return Resultado
    End Function

    ''' <summary>
    ''' Adds one row inside the caller's transaction, so nothing is kept until the caller commits
    ''' trs. If the key already exists, SQL Server rejects the insert with a primary key violation,
    ''' which surfaces as a SqlException. F_MODI stays NULL until an UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32, ByVal descripcion As String, ByVal cantidad As Decimal, ByVal comentarios As String)
        Using cms As New SqlClient.SqlCommand("INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cms.Parameters.AddWithValue("@ANIO", anio)
            cms.Parameters.AddWithValue("@MES", mes)
            cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cms.Parameters.AddWithValue("@LEGAJO", legajo)
            cms.Parameters.AddWithValue("@CODIGO", codigo)
            ' DESCRIPCION is NVARCHAR(40) and COMENTARIOS is NVARCHAR(255). Under SQL Server's
            ' default settings, a longer string makes the statement fail instead of being
            ' shortened.
            cms.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' The Decimal is sent as a decimal parameter and the server converts it into the FLOAT
            ' column, so a value such as 0.1 is stored as the nearest binary double, not exactly.
            cms.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cms.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' Now() takes the client machine's local clock, not the server's.
            cms.Parameters.AddWithValue("@F_ALTA", Now())
            ' USUARIO, like REGISTRO_CUIT, is read when the call runs rather than passed in.
            cms.Parameters.AddWithValue("@USUARIO", USUARIO)
            cms.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Overwrites DESCRIPCION, CANTIDAD and COMENTARIOS for an existing key within trs and stamps
    ''' F_MODI and USUARIO, leaving F_ALTA as it was first written. A key with no row updates
    ''' nothing and raises no error, so this call does not reveal whether the row existed.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32, ByVal descripcion As String, ByVal cantidad As Decimal, ByVal comentarios As String)
        Using cms As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD SET DESCRIPCION = @DESCRIPCION, CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO =  @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            ' These parameters are added in a different order from the SQL text; SqlClient binds
            ' them by name, so the order does not matter.
            cms.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cms.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cms.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cms.Parameters.AddWithValue("@F_MODI", Now())
            cms.Parameters.AddWithValue("@USUARIO", USUARIO)
            cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cms.Parameters.AddWithValue("@ANIO", anio)
            cms.Parameters.AddWithValue("@MES", mes)
            cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cms.Parameters.AddWithValue("@LEGAJO", legajo)
            cms.Parameters.AddWithValue("@CODIGO", codigo)
            cms.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the row with this key on a fresh connection with no transaction, so the delete is
    ''' committed at once and a rollback of a caller's trs cannot undo it. A key with no row is a
    ''' no-op.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32)
        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            ' DELETE without FROM is valid T-SQL; the WHERE covers the whole key, so at most one
            ' row is removed.
            Using cms As New SqlClient.SqlCommand("DELETE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", db)
                cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cms.Parameters.AddWithValue("@ANIO", anio)
                cms.Parameters.AddWithValue("@MES", mes)
                cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cms.Parameters.AddWithValue("@LEGAJO", legajo)
                cms.Parameters.AddWithValue("@CODIGO", codigo)
                cms.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class

''' <summary>
''' Same layout and methods as the CANTIDAD class, for a table whose value column is IMPORTE; the
''' key, join, transaction use and the read-at-call-time REGISTRO_CUIT and USUARIO work the same
''' way.
''' </summary>
Public Class oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE
    ''' <summary>
    ''' The inner join on REGISTRO_CUIT and LEGAJO drops any IMPORTE row with no matching entry in
    ''' SJ_TABLA_LEGAJOS.
    ''' </summary>
    Public Shared SQL_SELECT As String = "SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE.LEGAJO"

    ''' <summary>
    ''' Runs once per database on trs's connection and inside that transaction; a second run fails
    ''' because the table is already there. IMPORTE is FLOAT, so amounts are held as binary doubles.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        Dim cn As String = "CREATE TABLE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, LEGAJO BIGINT NOT NULL, " & _
                                                                                                " CODIGO INT NOT NULL, " & _
                                                                                                " DESCRIPCION NVARCHAR(40), " & _
                                                                                                "IMPORTE FLOAT, " & _
                                                                                                "COMENTARIOS NVARCHAR(255), " & _
                                                                                                "F_ALTA DATETIME, " & _
                                                                                                "F_MODI DATETIME, " & _
                                                                                                "USUARIO NVARCHAR(40), " & _
                                                                                                "CONSTRAINT PK_SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO))"

        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            Using cms As New SqlClient.SqlCommand(cn, trs.Connection, trs)
                cms.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Works like the CANTIDAD version: a full-key COUNT(*) on a separate connection outside any
    ''' transaction, True only when the count is above zero.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32) As Boolean
        Dim Resultado As Boolean
        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            Using cms As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", db)
                cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cms.Parameters.AddWithValue("@ANIO", anio)
                cms.Parameters.AddWithValue("@MES", mes)
                cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cms.Parameters.AddWithValue("@LEGAJO", legajo)
                cms.Parameters.AddWithValue("@CODIGO", codigo)
                Resultado = CInt(cms.ExecuteScalar) > 0
            End Using
        End Using
        Return Resultado
    End Function

    ''' <summary>
    ''' Adds one IMPORTE row within trs. A duplicate key raises a primary key violation, F_ALTA is
    ''' set from the local clock, and F_MODI stays NULL.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32, ByVal descripcion As String, ByVal importe As Decimal, ByVal comentarios As String)
        Using cms As New SqlClient.SqlCommand("INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @IMPORTE, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cms.Parameters.AddWithValue("@ANIO", anio)
            cms.Parameters.AddWithValue("@MES", mes)
            cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cms.Parameters.AddWithValue("@LEGAJO", legajo)
            cms.Parameters.AddWithValue("@CODIGO", codigo)
            cms.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' importe is a Decimal written into a FLOAT column, so a value such as 1234.56 is
            ' stored as the nearest double rather than the exact decimal.
            cms.Parameters.AddWithValue("@IMPORTE", importe)
            cms.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cms.Parameters.AddWithValue("@F_ALTA", Now())
            cms.Parameters.AddWithValue("@USUARIO", USUARIO)
            cms.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Rewrites DESCRIPCION, IMPORTE and COMENTARIOS and stamps F_MODI and USUARIO within trs.
    ''' F_ALTA is left unchanged, and a missing key changes zero rows without an error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32, ByVal descripcion As String, ByVal importe As Decimal, ByVal comentarios As String)
        Using cms As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE SET DESCRIPCION = @DESCRIPCION, IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO =  @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cms.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cms.Parameters.AddWithValue("@IMPORTE", importe)
            cms.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cms.Parameters.AddWithValue("@F_MODI", Now())
            cms.Parameters.AddWithValue("@USUARIO", USUARIO)
            cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cms.Parameters.AddWithValue("@ANIO", anio)
            cms.Parameters.AddWithValue("@MES", mes)
            cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cms.Parameters.AddWithValue("@LEGAJO", legajo)
            cms.Parameters.AddWithValue("@CODIGO", codigo)
            cms.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Deletes on a new connection outside any transaction, committing at once regardless of any
    ''' open trs; a key with no row changes nothing.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32)
        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            Using cms As New SqlClient.SqlCommand("DELETE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", db)
                cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cms.Parameters.AddWithValue("@ANIO", anio)
                cms.Parameters.AddWithValue("@MES", mes)
                cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cms.Parameters.AddWithValue("@LEGAJO", legajo)
                cms.Parameters.AddWithValue("@CODIGO", codigo)
                cms.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class

''' <summary>
''' Third table of the set, whose value column INCLUIR is a BIT flag rather than a number; the key,
''' the other columns and the method shapes match the two classes above.
''' </summary>
Public Class oSJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR

    ''' <summary>
    ''' As with the other two select strings, the inner join on REGISTRO_CUIT and LEGAJO hides rows
    ''' whose LEGAJO has no match in SJ_TABLA_LEGAJOS.
    ''' </summary>
    Public Shared SQL_SELECT As String = "SELECT *, SJ_TABLA_LEGAJOS.NOMBRE FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR.LEGAJO"

    ''' <summary>
    ''' Issues the CREATE TABLE on trs's connection and inside that transaction; it fails if the
    ''' table already exists.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)
        ' INCLUIR BIT allows NULL, but rows written by the INSERT and UPDATE in this class always
        ' get 1 or 0, because their parameter is a non-nullable Boolean.
        Dim cn As String = "CREATE TABLE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR (REGISTRO_CUIT INT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, LIQUIDACION SMALLINT NOT NULL, LEGAJO BIGINT NOT NULL, " & _
                                                                                                " CODIGO INT NOT NULL, " & _
                                                                                                " DESCRIPCION NVARCHAR(40), " & _
                                                                                                "INCLUIR BIT, " & _
                                                                                                "COMENTARIOS NVARCHAR(255), " & _
                                                                                                "F_ALTA DATETIME, " & _
                                                                                                "F_MODI DATETIME, " & _
                                                                                                "USUARIO NVARCHAR(40), " & _
                                                                                                "CONSTRAINT PK_SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO))"

        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            Using cms As New SqlClient.SqlCommand(cn, trs.Connection, trs)
                cms.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Full-key existence test with the same 0-or-1 count, on a separate connection and without
    ''' trs.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32) As Boolean
        Dim Resultado As Boolean
        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            Using cms As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", db)
                cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cms.Parameters.AddWithValue("@ANIO", anio)
                cms.Parameters.AddWithValue("@MES", mes)
                cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cms.Parameters.AddWithValue("@LEGAJO", legajo)
                cms.Parameters.AddWithValue("@CODIGO", codigo)
                Resultado = CInt(cms.ExecuteScalar) > 0
            End Using
        End Using
        Return Resultado
    End Function

    ''' <summary>
    ''' Adds one row inside trs. The primary key rejects a second row for the same key, so changing
    ''' a flag that is already recorded has to go through UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32, ByVal descripcion As String, ByVal incluir As Boolean, ByVal comentarios As String)
        Using cms As New SqlClient.SqlCommand("INSERT INTO SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, INCLUIR, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @INCLUIR, @COMENTARIOS, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cms.Parameters.AddWithValue("@ANIO", anio)
            cms.Parameters.AddWithValue("@MES", mes)
            cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cms.Parameters.AddWithValue("@LEGAJO", legajo)
            cms.Parameters.AddWithValue("@CODIGO", codigo)
            cms.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' A Boolean parameter maps to BIT, so True is stored as 1 and False as 0.
            cms.Parameters.AddWithValue("@INCLUIR", incluir)
            cms.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cms.Parameters.AddWithValue("@F_ALTA", Now())
            cms.Parameters.AddWithValue("@USUARIO", USUARIO)
            cms.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Changes DESCRIPCION, INCLUIR and COMENTARIOS and sets F_MODI and USUARIO within trs. When no
    ''' row matches the key, nothing changes and no error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32, ByVal descripcion As String, ByVal incluir As Boolean, ByVal comentarios As String)
        Using cms As New SqlClient.SqlCommand("UPDATE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR SET DESCRIPCION = @DESCRIPCION, INCLUIR = @INCLUIR, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO =  @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", trs.Connection, trs)
            cms.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cms.Parameters.AddWithValue("@INCLUIR", incluir)
            cms.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cms.Parameters.AddWithValue("@F_MODI", Now())
            cms.Parameters.AddWithValue("@USUARIO", USUARIO)
            cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cms.Parameters.AddWithValue("@ANIO", anio)
            cms.Parameters.AddWithValue("@MES", mes)
            cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cms.Parameters.AddWithValue("@LEGAJO", legajo)
            cms.Parameters.AddWithValue("@CODIGO", codigo)
            cms.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs outside any transaction on a new connection, so the delete takes effect at once and a
    ''' later rollback of a caller's trs does not bring the row back.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, ByVal legajo As Int64, ByVal codigo As Int32)
        Using db As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            db.Open()
            Using cms As New SqlClient.SqlCommand("DELETE SJ_LIQUIDACIONES_LEGAJOS_CONCEPTOS_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", db)
                cms.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cms.Parameters.AddWithValue("@ANIO", anio)
                cms.Parameters.AddWithValue("@MES", mes)
                cms.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cms.Parameters.AddWithValue("@LEGAJO", legajo)
                cms.Parameters.AddWithValue("@CODIGO", codigo)
                cms.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
