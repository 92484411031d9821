''' <summary>
''' Follows the same pattern as the IMPORTE class, but against
''' SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO, whose value column is MONTO. Rows are keyed by
''' registration, employee, year, month and code, and every query fills the registration from the
''' shared REGISTRO_CUIT. Table creation and updates use the connection and transaction the caller
''' passes in. Lookups, inserts, deletes and code counts each open a short-lived connection of their
''' own from CADENA_CONEXION_SQLSERVER. A caller that wraps work in a transaction therefore gets
''' only UPDATE rolled back with it.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO

    Public Shared ReadOnly Property SQL() As String
        Get
            ' The month is left-padded to two digits before the slash, so MES 7 becomes '07' and
            ' MES 11 stays '11'. PERIODO is the first column, followed by every table column. No
            ' registration filter is applied.
            Return "SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO"
        End Get
    End Property

    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)

        Dim cSQL As String
        ' One row per registration, employee, year, month and code, and a duplicate INSERT raises
        ' a SqlException. MONTO is MONEY, so an amount keeps four decimal places: 123456789.12 is
        ' stored as it is.
        cSQL = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO ( " &
            "REGISTRO_CUIT INT NOT NULL, " &
            "LEGAJO BIGINT NOT NULL, " &
            "ANIO SMALLINT NOT NULL, " &
            "MES SMALLINT NOT NULL, " &
            "CODIGO INT NOT NULL, " &
            "DESCRIPCION NVARCHAR(40), " &
            "MONTO MONEY NOT NULL, " &
            "COMENTARIOS NVARCHAR(255) NULL, " &
            "F_ALTA DATETIME NOT NULL, " &
            "F_MODI DATETIME NULL, " &
            "USUARIO NVARCHAR(40) NULL, " &
            "CONSTRAINT PK_SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO)" &
            ")"
        ' DDL inside the caller's transaction: the new table becomes visible to other connections
        ' only after commit. A second call for an existing table fails with a SqlException.
        Using cmd As New SqlClient.SqlCommand(cSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using


    End Sub

    Shared Function EXISTE(legajo As Long, anio As Short, mes As Short, codigo As Integer) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            ' ExecuteScalar returns the count as Object, which becomes False for 0 and True for 1.
            ' No higher count is possible under the five-column primary key.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Shared Sub INSERT(
                                   legajo As Long, anio As Short, mes As Short, codigo As Integer,
                                   descripcion As String, cantidad As Decimal, comentarios As String
                            )

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' The parameter cantidad is written into the MONTO column. The insert opens its own
            ' connection and commits when the statement ends, and F_MODI is left NULL.
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, MONTO, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @MONTO, @COMENTARIOS, @F_ALTA, @USUARIO)", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                ' With SQL Server's default settings, a DESCRIPCION over 40 characters makes the
                ' insert fail instead of being cut to fit.
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                cmd.Parameters.AddWithValue("@MONTO", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' The creation date comes from Date.Now on the client, so it follows that
                ' machine's clock and time zone.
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

        ' The WHERE clause uses the full key, so at most one row changes. A key with no row is
        ' skipped silently, since the affected-row count is discarded.
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO SET DESCRIPCION = @DESCRIPCION, MONTO = @MONTO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@MONTO", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' Each update overwrites F_MODI and USUARIO with the current time and user, leaving
            ' F_ALTA as first written.
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub [DELETE](legajo As Long, anio As Short, mes As Short, codigo As Integer)

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' A missing key deletes nothing and reports nothing.
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cn)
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

            ' The count spans all employees and periods of the current REGISTRO_CUIT for one code,
            ' and ExecuteScalar's Object result is converted to Integer on return.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_MONTO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function
End Class
