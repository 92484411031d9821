''' <summary>
''' Manages per-employee monthly percentages in SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE, in
''' the same shape as the IMPORTE and MONTO classes. The one difference is that the value column is
''' REAL rather than MONEY. The registration part of every key comes from the shared REGISTRO_CUIT,
''' never from a parameter. CREATE and UPDATE need an open transaction from the caller. EXISTE,
''' INSERT, DELETE and COUNT_CODIGO each open and close their own connection, so their effects are
''' committed regardless of the caller's transaction.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE

    Public Shared ReadOnly Property SQL() As String
        Get
            ' Month 5 shows as '05' and month 10 as '10' in PERIODO, ahead of all table columns.
            ' Rows of every registration are returned.
            Return "SELECT RIGHT('00' + LTRIM(STR(MES)),2) + '/' + LTRIM(STR(ANIO)) AS PERIODO, * FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE"
        End Get
    End Property

    Public Shared Sub CREATE(trs As SqlClient.SqlTransaction)

        Dim cSQL As String
        ' The primary key allows one percentage per registration, employee, year, month and code,
        ' so a duplicate INSERT raises a SqlException. PORCENTAJE is REAL, a single-precision
        ' float of about seven significant digits, and reads back as Single rather than Decimal.
        cSQL = "CREATE TABLE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE ( " &
                "REGISTRO_CUIT INT NOT NULL, " &
                "LEGAJO BIGINT NOT NULL, " &
                "ANIO SMALLINT NOT NULL, " &
                "MES SMALLINT NOT NULL, " &
                "CODIGO INT NOT NULL, " &
                "DESCRIPCION NVARCHAR(40), " &
                "PORCENTAJE REAL NOT NULL, " &
                "COMENTARIOS NVARCHAR(255) NULL, " &
                "F_ALTA DATETIME NOT NULL, " &
                "F_MODI DATETIME NULL, " &
                "USUARIO NVARCHAR(40) NULL, " &
                "CONSTRAINT PK_SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO)" &
                ")"

        ' Runs in the caller's transaction; the caller decides whether the new table survives by
        ' committing or rolling back.
        Using cmd As New SqlClient.SqlCommand(cSQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Shared Function EXISTE(legajo As Long, anio As Short, mes As Short, codigo As Integer) As Boolean
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cn)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            ' A count of 1 converts to True and 0 to False. The key guarantees no other result.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Shared Sub INSERT(
                                   legajo As Long, anio As Short, mes As Short, codigo As Integer,
                                   descripcion As String, cantidad As Decimal, comentarios As String
                            )

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' A separate connection that commits immediately. F_MODI is not set here and stays
            ' NULL until an UPDATE.
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE (REGISTRO_CUIT, LEGAJO, ANIO, MES, CODIGO, DESCRIPCION, PORCENTAJE, COMENTARIOS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @LEGAJO, @ANIO, @MES, @CODIGO, @DESCRIPCION, @PORCENTAJE, @COMENTARIOS, @F_ALTA, @USUARIO)", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
                ' The Decimal cantidad is stored in the REAL column, so digits beyond single
                ' precision are rounded away. For example, 12.3456789 keeps only about seven
                ' significant digits.
                cmd.Parameters.AddWithValue("@PORCENTAJE", cantidad)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_ALTA records the local clock of the machine running this code.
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

        ' Updates the non-key columns of the one row matching the full key. If there is no such
        ' row, nothing changes and no error is raised.
        Using cmd As New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE SET DESCRIPCION = @DESCRIPCION, PORCENTAJE = @PORCENTAJE, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@LEGAJO", legajo)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' The same Decimal-to-REAL rounding as in INSERT applies to the new percentage.
            cmd.Parameters.AddWithValue("@PORCENTAJE", cantidad)
            cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            ' Only F_MODI is refreshed with the local time; F_ALTA keeps the original insert time.
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub [DELETE](legajo As Long, anio As Short, mes As Short, codigo As Integer)

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' Removes at most one row, and quietly does nothing when the key is absent.
            Using cmd As New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", cn)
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

            ' Counts uses of the code over all employees and periods of the current REGISTRO_CUIT;
            ' the Object result becomes Integer on return.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_CONCEPTOS_MENSUALES_PORCENTAJE WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function
End Class
