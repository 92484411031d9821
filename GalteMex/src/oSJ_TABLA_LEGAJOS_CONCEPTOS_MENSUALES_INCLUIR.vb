''' <summary>
''' Keeps an INCLUIR flag with a description and comments for each REGISTRO_CUIT, LEGAJO, month and
''' CODIGO, and supplies a SELECT text that lists all rows with a formatted PERIODO column.
''' REGISTRO_CUIT is never passed in: every query takes it from the value in scope, so reads and
''' writes touch only that one registry. CREATE and UPDATE run on the caller's transaction. INSERT,
''' DELETE, EXISTE and COUNT_CODIGO each open their own connection from CADENA_CONEXION_SQLSERVER
''' and commit on their own. EXISTE decides between INSERT for a new key and UPDATE for an existing
''' one.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR


    Public Shared ReadOnly Property SQL As String
        Get
            ' Builds PERIODO as a two-digit month, a slash, then the year. STR pads a number to
            ' ten characters, LTRIM strips the padding, and RIGHT('00' + ..., 2) keeps the last
            ' two characters. So MES = 3 gives '3', then '003', then '03', while MES = 11 gives
            ' '0011', then '11'. The text has no WHERE, so rows of every REGISTRO_CUIT come back.
            Return "SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR"
        End Get
    End Property


    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

        Dim SQL As String
        ' The five-column clustered primary key allows one row per REGISTRO_CUIT, LEGAJO, ANIO,
        ' MES and CODIGO. INCLUIR and F_ALTA must always be given, while DESCRIPCION, COMENTARIOS,
        ' F_MODI and USUARIO may be NULL.
        SQL = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR ( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, CODIGO INT NOT NULL, DESCRIPCION NVARCHAR(40), INCLUIR BIT NOT NULL, COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, CONSTRAINT PK_SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO))"

        Using cmd = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Adds a row on its own connection outside any transaction, so it commits at once. Inserting a
    ''' key that already exists breaks the primary key and throws SqlException. The argument inlcuir
    ''' is what is stored in INCLUIR.
    ''' </summary>
    Public Shared Sub INSERT(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal descripcion As String, ByVal inlcuir As Boolean, ByVal comentarios As String)

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, INCLUIR, COMENTARIOS, F_ALTA, USUARIO) VALUES " & "(@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @INCLUIR, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                ' AddWithValue with a Nothing description or comment leaves the parameter without
                ' a value and the insert fails, so both must be strings.
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmd.Parameters.AddWithValue("@INCLUIR", inlcuir)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' Date.Now keeps the time of day in F_ALTA.
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using

        End Using

    End Sub


    ''' <summary>
    ''' Within the caller's transaction, changes DESCRIPCION, INCLUIR and COMENTARIOS of an existing
    ''' key and restamps F_MODI and USUARIO. The key columns and F_ALTA stay as they were. A key
    ''' with no row changes nothing and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal descripcion As String, ByVal incluir As Boolean, ByVal comentarios As String)

        Using cmd = New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR SET DESCRIPCION = @DESCRIPCION, INCLUIR = @INCLUIR, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@INCLUIR", incluir)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Removes the row for the key, if there is one, and commits at once on its own connection; a
    ''' missing key deletes nothing and raises nothing. DELETE without FROM is valid T-SQL.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer)

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using

        End Using

    End Sub


    ''' <summary>
    ''' Returns the COUNT(*) of matching rows, which the implicit conversion to Boolean turns into
    ''' True when nonzero. The primary key keeps that count at 0 or 1.
    ''' </summary>
    Public Shared Function EXISTE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer) As Boolean

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)

            Return cmd.ExecuteScalar

        End Using

    End Function


    ''' <summary>
    ''' Counts rows that use CODIGO in the current REGISTRO_CUIT across every LEGAJO, ANIO and MES.
    ''' A result of 0 means no row of this registry refers to that code.
    ''' </summary>
    Public Shared Function COUNT_CODIGO(ByVal codigo As Integer) As Integer

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return cmd.ExecuteScalar
            End Using

        End Using

    End Function


End Class
