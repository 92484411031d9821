''' <summary>
''' Keeps a PRECIO amount with a description and comments for each REGISTRO_CUIT, LEGAJO, month and
''' CODIGO, and supplies a SELECT text listing all rows with a formatted PERIODO column.
''' REGISTRO_CUIT is never a parameter: every query uses the value in scope, so reads and writes
''' touch only that registry. CREATE and UPDATE join the caller's SqlTransaction. EXISTE, INSERT,
''' DELETE and COUNT_CODIGO open their own connection from CADENA_CONEXION_SQLSERVER and commit on
''' their own. The key layout and methods match oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_INCLUIR, with
''' PRECIO in place of the INCLUIR flag.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO


    Public Shared ReadOnly Property SQL As String
        Get
            ' PERIODO is the month padded to two digits, then '/', then the year with STR's
            ' leading blanks trimmed; for example, MES = 7 gives RIGHT('007', 2) = '07'. The text
            ' has no WHERE, so rows of every REGISTRO_CUIT value come back.
            Return "SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO"
        End Get
    End Property


    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

        Dim SQL As String
        ' PRECIO is MONEY NOT NULL, so every row needs a price, and the price keeps four decimal
        ' places.
        SQL = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO ( REGISTRO_CUIT INT NOT NULL, LEGAJO BIGINT NOT NULL, ANIO SMALLINT NOT NULL, MES SMALLINT NOT NULL, CODIGO INT NOT NULL, DESCRIPCION NVARCHAR(40), PRECIO MONEY NOT NULL, COMENTARIOS NVARCHAR(255) NULL, F_ALTA DATETIME NOT NULL, F_MODI DATETIME NULL, USUARIO NVARCHAR(40) NULL, CONSTRAINT PK_SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO))"

        ' Executes on the transaction's connection, so the table creation commits or rolls back
        ' with the rest of the caller's work.
        Using cmd = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Returns True when a row exists for the key in the current REGISTRO_CUIT. The primary key
    ''' keeps COUNT(*) at 0 or 1, and a nonzero count converts to True. This tells whether INSERT or
    ''' UPDATE applies to the key.
    ''' </summary>
    Public Shared Function EXISTE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer) As Boolean

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)

            Return cmd.ExecuteScalar

        End Using

    End Function


    ''' <summary>
    ''' Adds a price row on a separate connection that commits immediately, so a rollback of the
    ''' caller's transaction does not undo it. A duplicate key throws SqlException. The argument
    ''' cantidad is what lands in PRECIO.
    ''' </summary>
    Public Shared Sub INSERT(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal descripcion As String, ByVal cantidad As Decimal, ByVal comentarios As String)

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, PRECIO, COMENTARIOS, F_ALTA, USUARIO) VALUES " & "(@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @PRECIO, @COMENTARIOS, @F_ALTA, @USUARIO)", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' cantidad is a Decimal and so is never Nothing, which keeps the NOT NULL PRECIO
                ' column satisfied.
                cmd.Parameters.AddWithValue("@PRECIO", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_ALTA takes Date.Now, time included; F_MODI stays NULL until an UPDATE.
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using

        End Using

    End Sub


    ''' <summary>
    ''' Within the caller's transaction, replaces DESCRIPCION, PRECIO and COMENTARIOS for an
    ''' existing key and restamps F_MODI and USUARIO. If no row has the key, nothing changes and no
    ''' error is raised.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer, ByVal descripcion As String, ByVal cantidad As Decimal, ByVal comentarios As String)

        Using cmd = New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO SET DESCRIPCION = @DESCRIPCION, PRECIO = @PRECIO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@PRECIO", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Deletes the row for the key on its own connection, committing immediately; a missing key
    ''' removes nothing and raises nothing.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short, ByVal codigo As Integer)

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cnn)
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
    ''' Counts price rows that use CODIGO in the current REGISTRO_CUIT across all LEGAJO, ANIO and
    ''' MES values. A result of 0 shows that no price row of this registry refers to the code.
    ''' </summary>
    Public Shared Function COUNT_CODIGO(ByVal codigo As Integer) As Integer

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PRECIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cnn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return cmd.ExecuteScalar
            End Using

        End Using

    End Function


End Class
