''' <summary>
''' Keeps one monthly amount per employee and code in SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE,
''' with shared methods to create the table, list it, test for a key, add, change and remove a row,
''' and count how often a code is used. No method takes the registration number: each one takes it
''' from the shared REGISTRO_CUIT value, so callers pass only employee, year, month and code. CREATE
''' and UPDATE run inside a transaction the caller owns and must commit. EXISTE, INSERT, DELETE and
''' COUNT_CODIGO each open their own connection from CADENA_CONEXION_SQLSERVER and commit at once.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE

    Public Shared ReadOnly Property SQL() As String
        Get
            ' PERIODO pads the month to two digits. STR(3) is right-aligned with spaces, LTRIM
            ' leaves '3', '00' + '3' is '003', and RIGHT(..., 2) gives '03'. MES 12 gives '0012'
            ' and then '12'. There is no WHERE clause, so rows of every REGISTRO_CUIT come back
            ' unless the caller adds a filter.
            Return "SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE"
        End Get
    End Property

    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)

        Dim cSQL As String
        ' One row per registration, employee, year, month and code, and a duplicate INSERT raises
        ' a SqlException. IMPORTE is MONEY and keeps four decimal places of the Decimal passed in.
        cSQL = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE ( " &
            "REGISTRO_CUIT INT NOT NULL, " &
            "LEGAJO BIGINT NOT NULL, " &
            "ANIO SMALLINT NOT NULL, " &
            "MES SMALLINT NOT NULL, " &
            "CODIGO INT NOT NULL, " &
            "DESCRIPCION NVARCHAR(40), " &
            "IMPORTE MONEY NOT NULL, " &
            "COMENTARIOS NVARCHAR(255) NULL, " &
            "F_ALTA DATETIME NOT NULL, " &
            "F_MODI DATETIME NULL, " &
            "USUARIO NVARCHAR(40) NULL, " &
            "CONSTRAINT PK_SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO)" &
            ")"
        ' The command joins the caller's transaction, so the table appears only when that
        ' transaction commits and is gone again on rollback. If the table already exists, SQL
        ' Server raises a SqlException.
        Using cmd As New SqlClient.SqlCommand(cSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Shared Function EXISTE(legajo As Long, anio As Short, mes As Short, codigo As Integer) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            ' COUNT(*) comes back as a boxed Integer and is converted to Boolean on return, so any
            ' nonzero count gives True. The primary key covers all five filtered columns, so the
            ' count is only 0 or 1.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Shared Sub INSERT(
                                   legajo As Long, anio As Short, mes As Short, codigo As Integer,
                                   descripcion As String, cantidad As Decimal, comentarios As String
                            )

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' This runs on its own connection and commits at once, outside any transaction the
            ' caller holds open for UPDATE. F_MODI is not in the column list, so a new row starts
            ' with it NULL.
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, IMPORTE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @IMPORTE, @COMENTARIOS, @F_ALTA, @USUARIO)", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmd.Parameters.AddWithValue("@IMPORTE", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_ALTA takes the clock of the machine running this code, not the database
                ' server's clock.
                cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    Public Shared Sub UPDATE(
                                   trs As SqlClient.SqlTransaction,
                                   legajo As Long, anio As Short, mes As Short, codigo As Integer,
                                   descripcion As String, cantidad As Decimal, comentarios As String
                            )

        ' Only the non-key columns change; the five key values just pick the row. If no row
        ' matches, zero rows are affected and nothing is raised, because the count returned by
        ' ExecuteNonQuery is ignored.
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE SET DESCRIPCION = @DESCRIPCION, IMPORTE = @IMPORTE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@IMPORTE", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' F_MODI is stamped with the local time, while F_ALTA keeps the value written by
            ' INSERT. USUARIO is replaced by the current user.
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub [DELETE](legajo As Long, anio As Short, mes As Short, codigo As Integer)

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' Deleting a key that is not there affects no rows and raises no error, so a repeated
            ' call does nothing.
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    Shared Function COUNT_CODIGO(codigo As Integer) As Integer
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' Counts rows with this code across every employee, year and month of the current
            ' REGISTRO_CUIT, so any result above zero means the code is in use somewhere in this
            ' table.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_IMPORTE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function
End Class
