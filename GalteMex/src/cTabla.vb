' Maintains three SQL Server tables of monthly entries per LEGAJO and concept code, one class per
' table, and each class offers the same shared members: a listing query, table creation, insert,
' update, delete, an existence check and a per-code count. Each table is keyed by REGISTRO_CUIT,
' LEGAJO, ANIO, MES and CODIGO. REGISTRO_CUIT always comes from the shared REGISTRO_CUIT value,
' not from a parameter, so every read and write is confined to the registro that is current when
' the call runs. Writes also stamp the shared USUARIO value and the client's Date.Now. CREATE,
' UPDATE and the ACTIVO INSERT run on the caller's SqlTransaction; the other members open their
' own connection from CADENA_CONEXION_SQLSERVER, so they commit by themselves and are not part of
' any transaction the caller holds.
Imports System.Data.SqlClient

''' <summary>
''' Wraps the only one of the three tables that stores a numeric CANTIDAD for each key.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD
    Public Shared ReadOnly Property SQL As String
        Get
            ' PERIODO is built as two-digit month, a slash, then the year. STR right-pads the
            ' number into a fixed-width field, so LTRIM is needed before the '00' prefix. MES 3
            ' gives '003', and RIGHT keeps '03'. MES 11 gives '0011', and RIGHT keeps '11'.
            ' PERIODO is listed ahead of *, so it is the first column of the result.
            Return "SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD"
        End Get
    End Property
    ''' <summary>
    ''' Runs inside the caller's transaction, so a rollback also undoes the CREATE TABLE. There is
    ''' no existence test, so calling it when the table already exists raises a SqlException.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim CREATE_SQL As String

        ' The clustered key order stores one registro's rows together by LEGAJO, then by period,
        ' then by code. Neither the schema nor the code limits MES to 1 through 12. DESCRIPCION is
        ' limited to 40 characters, and under default SQL Server settings longer values make the
        ' INSERT or UPDATE fail.
        CREATE_SQL = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD ( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, CODIGO INT NOT NULL, DESCRIPCION NVARCHAR(40), CANTIDAD FLOAT NOT NULL, COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, CONSTRAINT PK_SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO))"
        Using cmdCREATE As New SqlCommand(CREATE_SQL, trs.Connection, trs)
            cmdCREATE.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Returns whether a row exists for the full key within the current REGISTRO_CUIT. Because the
    ''' five columns form the primary key, the count can only be 0 or 1.
    ''' </summary>
    Public Shared Function EXISTE(legajo As Long, anio As Short, mes As Short, codigo As Integer) As Boolean
        Dim blnEXISTE As Boolean

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim cmdEXISTE As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)
            cmdEXISTE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmdEXISTE.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdEXISTE.Parameters.AddWithValue("@ANIO", anio)
            cmdEXISTE.Parameters.AddWithValue("@MES", mes)
            cmdEXISTE.Parameters.AddWithValue("@CODIGO", codigo)
            ' ExecuteScalar returns the COUNT(*) integer, and CBool maps 0 to False and any other
            ' value to True.
            blnEXISTE = CBool(cmdEXISTE.ExecuteScalar())
        End Using

        Return blnEXISTE
    End Function

    ''' <summary>
    ''' Opens a fresh connection, so the insert commits on its own. Inserting a key that already
    ''' exists breaks the primary key and raises a SqlException, so callers check EXISTE first or
    ''' handle the error. F_MODI is left NULL until UPDATE sets it.
    ''' </summary>
    Public Shared Sub INSERT(legajo As Long, anio As Short, mes As Short, codigo As Integer, descripcion As String, cantidad As Decimal, comentarios As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim INSERT_SQL = "INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, CANTIDAD, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @CANTIDAD, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using cmdINSERT As New SqlCommand(INSERT_SQL, cnn)
                cmdINSERT.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdINSERT.Parameters.AddWithValue("@LEGAJO", legajo)
                cmdINSERT.Parameters.AddWithValue("@ANIO", anio)
                cmdINSERT.Parameters.AddWithValue("@MES", mes)
                cmdINSERT.Parameters.AddWithValue("@CODIGO", codigo)
                ' AddWithValue with a Nothing string sends the parameter with no value, which
                ' SqlClient rejects. Callers therefore pass a string, and an empty string is
                ' stored as empty, not as NULL.
                cmdINSERT.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' The Decimal is sent as a decimal parameter, and SQL Server converts it into the
                ' FLOAT column. A value such as 0.1 is stored as the nearest binary approximation
                ' and may not read back as exactly the same decimal.
                cmdINSERT.Parameters.AddWithValue("@CANTIDAD", cantidad)
                cmdINSERT.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' The time is taken from the client clock, not from the server.
                cmdINSERT.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmdINSERT.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmdINSERT.ExecuteNonQuery()
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Changes only the descriptive columns and CANTIDAD. The five key columns are used to find the
    ''' row and are never rewritten, so moving an entry to another period or code needs DELETE plus
    ''' INSERT. If no row matches, zero rows are affected and nothing signals it. F_ALTA is left as
    ''' set by INSERT.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, anio As Short, mes As Short, codigo As Integer, descripcion As String, cantidad As Decimal, comentarios As String)
        Dim UPDATE_SQL As String

        UPDATE_SQL = "UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD SET DESCRIPCION = @DESCRIPCION, CANTIDAD = @CANTIDAD, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO"
        Using cmdUPDATE As New SqlCommand(UPDATE_SQL, trs.Connection, trs)
            cmdUPDATE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmdUPDATE.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdUPDATE.Parameters.AddWithValue("@ANIO", anio)
            cmdUPDATE.Parameters.AddWithValue("@MES", mes)
            cmdUPDATE.Parameters.AddWithValue("@CODIGO", codigo)
            cmdUPDATE.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmdUPDATE.Parameters.AddWithValue("@CANTIDAD", cantidad)
            cmdUPDATE.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmdUPDATE.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmdUPDATE.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmdUPDATE.ExecuteNonQuery()
        End Using
    End Sub


    ''' <summary>
    ''' Runs on its own connection rather than a transaction. Deleting a key that does not exist
    ''' affects no rows and raises nothing.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, anio As Short, mes As Short, codigo As Integer)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim DELETE_SQL = "DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO"
            Using cmdDELETE As New SqlCommand(DELETE_SQL, cnn)
                cmdDELETE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdDELETE.Parameters.AddWithValue("@LEGAJO", legajo)
                cmdDELETE.Parameters.AddWithValue("@ANIO", anio)
                cmdDELETE.Parameters.AddWithValue("@MES", mes)
                cmdDELETE.Parameters.AddWithValue("@CODIGO", codigo)
                cmdDELETE.ExecuteNonQuery()
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Counts the rows that use the code across every LEGAJO and period of the current
    ''' REGISTRO_CUIT, giving 0 when none do.
    ''' </summary>
    Public Shared Function COUNT_CODIGO(codigo As Integer) As Integer
        Dim intCOUNT As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmdCOUNT_CODIGO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_CANTIDAD WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmdCOUNT_CODIGO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdCOUNT_CODIGO.Parameters.AddWithValue("@CODIGO", codigo)
                intCOUNT = CInt(cmdCOUNT_CODIGO.ExecuteScalar())
            End Using
        End Using
        Return intCOUNT
    End Function


End Class

''' <summary>
''' Same key and audit columns as the CANTIDAD table but with no CANTIDAD column, so a row records
''' only that the code applies to that LEGAJO and period.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO
    Public Shared ReadOnly Property SQL As String
        Get
            ' PERIODO is formatted the same way as in the CANTIDAD class, for example MES 7
            ' becomes '07'.
            Return "SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO"
        End Get
    End Property

    ''' <summary>
    ''' Joins the caller's transaction and fails if the table already exists, matching the CANTIDAD
    ''' CREATE.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim CREATE_SQL As String

        CREATE_SQL = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO ( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, CODIGO INT NOT NULL, DESCRIPCION NVARCHAR(40), COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, CONSTRAINT PK_SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO))"
        Using cmdCREATE As New SqlCommand(CREATE_SQL, trs.Connection, trs)
            cmdCREATE.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Commits on its own connection. A repeated key raises a primary key violation, and
    ''' DESCRIPCION and COMENTARIOS must not be Nothing.
    ''' </summary>
    Public Shared Sub INSERT(legajo As Long, anio As Short, mes As Short, codigo As Integer, descripcion As String, comentarios As String)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim INSERT_SQL = "INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @COMENTARIOS, @F_ALTA, @USUARIO)"
            Using cmdINSERT As New SqlCommand(INSERT_SQL, cnn)
                cmdINSERT.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdINSERT.Parameters.AddWithValue("@LEGAJO", legajo)
                cmdINSERT.Parameters.AddWithValue("@ANIO", anio)
                cmdINSERT.Parameters.AddWithValue("@MES", mes)
                cmdINSERT.Parameters.AddWithValue("@CODIGO", codigo)
                cmdINSERT.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmdINSERT.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                cmdINSERT.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmdINSERT.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmdINSERT.ExecuteNonQuery()
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Updates DESCRIPCION, COMENTARIOS, F_MODI and USUARIO for one key inside the caller's
    ''' transaction. A missing row is silently left unchanged.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, anio As Short, mes As Short, codigo As Integer, descripcion As String, comentarios As String)
        Dim UPDATE_SQL As String

        UPDATE_SQL = "UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO SET DESCRIPCION = @DESCRIPCION, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO"
        Using cmdUPDATE As New SqlCommand(UPDATE_SQL, trs.Connection, trs)
            cmdUPDATE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmdUPDATE.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdUPDATE.Parameters.AddWithValue("@ANIO", anio)
            cmdUPDATE.Parameters.AddWithValue("@MES", mes)
            cmdUPDATE.Parameters.AddWithValue("@CODIGO", codigo)
            cmdUPDATE.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmdUPDATE.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmdUPDATE.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmdUPDATE.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmdUPDATE.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Removes at most one row, since the WHERE clause covers the whole primary key. It runs
    ''' outside any caller transaction.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, anio As Short, mes As Short, codigo As Integer)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim DELETE_SQL = "DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO"
            Using cmdDELETE As New SqlCommand(DELETE_SQL, cnn)
                cmdDELETE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdDELETE.Parameters.AddWithValue("@LEGAJO", legajo)
                cmdDELETE.Parameters.AddWithValue("@ANIO", anio)
                cmdDELETE.Parameters.AddWithValue("@MES", mes)
                cmdDELETE.Parameters.AddWithValue("@CODIGO", codigo)
                cmdDELETE.ExecuteNonQuery()
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Returns True when the key row exists for the current REGISTRO_CUIT. COUNT(*) can only be 0
    ''' or 1 here, and CBool turns it into the result.
    ''' </summary>
    Public Shared Function EXISTE(legajo As Long, anio As Short, mes As Short, codigo As Integer) As Boolean
        Dim blnEXISTE As Boolean

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim cmdEXISTE As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)
            cmdEXISTE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmdEXISTE.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdEXISTE.Parameters.AddWithValue("@ANIO", anio)
            cmdEXISTE.Parameters.AddWithValue("@MES", mes)
            cmdEXISTE.Parameters.AddWithValue("@CODIGO", codigo)
            blnEXISTE = CBool(cmdEXISTE.ExecuteScalar())
        End Using

        Return blnEXISTE
    End Function

    ''' <summary>
    ''' Returns how many rows of the current REGISTRO_CUIT use the code, across all LEGAJO values
    ''' and periods.
    ''' </summary>
    Public Shared Function COUNT_CODIGO(codigo As Integer) As Integer
        Dim intCOUNT As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmdCOUNT_CODIGO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_VALIDO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmdCOUNT_CODIGO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdCOUNT_CODIGO.Parameters.AddWithValue("@CODIGO", codigo)
                intCOUNT = CInt(cmdCOUNT_CODIGO.ExecuteScalar())
            End Using
        End Using
        Return intCOUNT
    End Function

End Class

''' <summary>
''' Same columns and key as the VALIDO table. Unlike the other two classes, its INSERT takes the
''' caller's transaction.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO
    Public Shared ReadOnly Property SQL As String
        Get
            ' PERIODO uses the same zero-padded month and year format as the other two listing
            ' queries.
            Return "SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO"
        End Get
    End Property

    ''' <summary>
    ''' Executes the DDL within trs, so it is undone if the caller rolls back, and it raises an
    ''' error if the table is already present.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim CREATE_SQL As String

        CREATE_SQL = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO ( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, CODIGO INT NOT NULL, DESCRIPCION NVARCHAR(40), COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, CONSTRAINT PK_SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO))"
        Using cmdCREATE As New SqlCommand(CREATE_SQL, trs.Connection, trs)
            cmdCREATE.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs on trs.Connection inside trs, so the new row is committed or rolled back together with
    ''' the caller's other work. It stays invisible to this class's own-connection members until the
    ''' caller commits. A duplicate key raises a SqlException inside the transaction.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, legajo As Long, anio As Short, mes As Short, codigo As Integer, descripcion As String, comentarios As String)
        Dim INSERT_SQL As String

        INSERT_SQL = "INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @COMENTARIOS, @F_ALTA, @USUARIO)"
        Using cmdINSERT As New SqlCommand(INSERT_SQL, trs.Connection, trs)
            cmdINSERT.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmdINSERT.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdINSERT.Parameters.AddWithValue("@ANIO", anio)
            cmdINSERT.Parameters.AddWithValue("@MES", mes)
            cmdINSERT.Parameters.AddWithValue("@CODIGO", codigo)
            cmdINSERT.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmdINSERT.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' The insert time comes from the client clock, and F_MODI stays NULL until UPDATE.
            cmdINSERT.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmdINSERT.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmdINSERT.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Uses the full key only to find the row and never changes it. ExecuteNonQuery's row count is
    ''' ignored, so updating a key that is absent does nothing.
    ''' </summary>
    Public Shared Sub UPDATE(trs As SqlTransaction, legajo As Long, anio As Short, mes As Short, codigo As Integer, descripcion As String, comentarios As String)
        Dim UPDATE_SQL As String

        UPDATE_SQL = "UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO SET DESCRIPCION = @DESCRIPCION, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO"
        Using cmdUPDATE As New SqlCommand(UPDATE_SQL, trs.Connection, trs)
            cmdUPDATE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmdUPDATE.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdUPDATE.Parameters.AddWithValue("@ANIO", anio)
            cmdUPDATE.Parameters.AddWithValue("@MES", mes)
            cmdUPDATE.Parameters.AddWithValue("@CODIGO", codigo)
            cmdUPDATE.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmdUPDATE.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmdUPDATE.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmdUPDATE.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmdUPDATE.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Opens its own connection, so the delete commits at once even when a transaction from INSERT
    ''' or UPDATE is still open elsewhere.
    ''' </summary>
    Public Shared Sub DELETE(legajo As Long, anio As Short, mes As Short, codigo As Integer)
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Dim DELETE_SQL = "DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO"
            Using cmdDELETE As New SqlCommand(DELETE_SQL, cnn)
                cmdDELETE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdDELETE.Parameters.AddWithValue("@LEGAJO", legajo)
                cmdDELETE.Parameters.AddWithValue("@ANIO", anio)
                cmdDELETE.Parameters.AddWithValue("@MES", mes)
                cmdDELETE.Parameters.AddWithValue("@CODIGO", codigo)
                cmdDELETE.ExecuteNonQuery()
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Checks the full key within the current REGISTRO_CUIT on a separate connection. A row
    ''' inserted through a still-open transaction is not part of this query's connection.
    ''' </summary>
    Public Shared Function EXISTE(legajo As Long, anio As Short, mes As Short, codigo As Integer) As Boolean
        Dim blnEXISTE As Boolean

        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Dim cmdEXISTE As New SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)
            cmdEXISTE.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmdEXISTE.Parameters.AddWithValue("@LEGAJO", legajo)
            cmdEXISTE.Parameters.AddWithValue("@ANIO", anio)
            cmdEXISTE.Parameters.AddWithValue("@MES", mes)
            cmdEXISTE.Parameters.AddWithValue("@CODIGO", codigo)
            blnEXISTE = CBool(cmdEXISTE.ExecuteScalar())
        End Using

        Return blnEXISTE
    End Function

    ''' <summary>
    ''' Counts the rows with this code for the current REGISTRO_CUIT over every LEGAJO and period,
    ''' and returns 0 when the code is unused.
    ''' </summary>
    Public Shared Function COUNT_CODIGO(codigo As Integer) As Integer
        Dim intCOUNT As Integer
        Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmdCOUNT_CODIGO As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_ACTIVO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmdCOUNT_CODIGO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmdCOUNT_CODIGO.Parameters.AddWithValue("@CODIGO", codigo)
                intCOUNT = CInt(cmdCOUNT_CODIGO.ExecuteScalar())
            End Using
        End Using
        Return intCOUNT
    End Function

End Class
