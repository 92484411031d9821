''' <summary>
''' Stores one row of deduction ceilings per PERIODO and reads each ceiling back by period. CREATE,
''' INSERT and UPDATE run on the caller's SqlTransaction and its connection, so they commit or roll
''' back with the caller's other work. EXISTE and the SELECT_ readers each open and close their own
''' connection from CADENA_CONEXION_SQLSERVER, so they run outside that transaction. PERIODO is the
''' primary key, so a period is written once with INSERT and changed afterwards with UPDATE, and
''' EXISTE tells which of the two applies. Both writers stamp the current USUARIO value and today's
''' date.
''' </summary>
Public Class oSJ_GANANCIAS_TOPES_DEDUCCIONES


    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

        Dim SQL As String
        ' CUOTAS_MEDICAS and DONACIONES are REAL, a floating-point type, while the other four
        ' amounts are MONEY. A Decimal written to a REAL column is stored as an approximation, so
        ' reading it back may not give exactly the value passed in. PERIODO holds at most seven
        ' characters and, as the clustered primary key, allows one row per period.
        SQL = "CREATE TABLE SJ_GANANCIAS_TOPES_DEDUCCIONES (PERIODO NVARCHAR(7), CUOTAS_MEDICAS REAL, DONACIONES REAL, SEGURO_VIDA MONEY, GASTOS_SEPELIO MONEY, INTERESES_HIPOTECARIOS MONEY, PERSONAL_DOMESTICO MONEY, F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(30), CONSTRAINT PK_SJ_GANANCIAS_TOPES_DEDUCCIONES PRIMARY KEY CLUSTERED (PERIODO))"

        ' Runs on the transaction's connection; if the table already exists, SQL Server raises an
        ' error that surfaces here as an SqlException.
        Using cmd = New SqlClient.SqlCommand(SQL, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Adds the row for a new period. A second INSERT for the same PERIODO breaks the primary key
    ''' and throws, so use UPDATE once EXISTE returns True. F_MODI stays NULL until the first
    ''' UPDATE.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlClient.SqlTransaction, ByVal periodo As String, ByVal cuotas_medicas As Decimal, ByVal donaciones As Decimal, ByVal seguro_vida As Decimal, ByVal gastos_sepelio As Decimal, ByVal intereses_hipotecarios As Decimal, ByVal personal_domestico As Decimal)

        Using cmd = New SqlClient.SqlCommand("INSERT INTO SJ_GANANCIAS_TOPES_DEDUCCIONES (PERIODO, CUOTAS_MEDICAS, DONACIONES, SEGURO_VIDA, GASTOS_SEPELIO, INTERESES_HIPOTECARIOS, PERSONAL_DOMESTICO, F_ALTA, USUARIO) VALUES (@PERIODO, @CUOTAS_MEDICAS, @DONACIONES, @SEGURO_VIDA, @GASTOS_SEPELIO, @INTERESES_HIPOTECARIOS, @PERSONAL_DOMESTICO, @F_ALTA, @USUARIO)", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@PERIODO", periodo)
            cmd.Parameters.AddWithValue("@CUOTAS_MEDICAS", cuotas_medicas)
            cmd.Parameters.AddWithValue("@DONACIONES", donaciones)
            cmd.Parameters.AddWithValue("@SEGURO_VIDA", seguro_vida)
            cmd.Parameters.AddWithValue("@GASTOS_SEPELIO", gastos_sepelio)
            cmd.Parameters.AddWithValue("@INTERESES_HIPOTECARIOS", intereses_hipotecarios)
            cmd.Parameters.AddWithValue("@PERSONAL_DOMESTICO", personal_domestico)
            ' Date.Today carries no time of day, so F_ALTA records only the day of creation.
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Today)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Overwrites all six amounts of an existing period and restamps F_MODI and USUARIO, leaving
    ''' F_ALTA as it was. If no row has that PERIODO, nothing changes and no error is raised,
    ''' because the affected-row count from ExecuteNonQuery is discarded.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlClient.SqlTransaction, ByVal periodo As String, ByVal cuotas_medicas As Decimal, ByVal donaciones As Decimal, ByVal seguro_vida As Decimal, ByVal gastos_sepelio As Decimal, ByVal intereses_hipotecarios As Decimal, ByVal personal_domestico As Decimal)

        Using cmd = New SqlClient.SqlCommand("UPDATE SJ_GANANCIAS_TOPES_DEDUCCIONES SET CUOTAS_MEDICAS = @CUOTAS_MEDICAS, DONACIONES = @DONACIONES, SEGURO_VIDA = @SEGURO_VIDA, GASTOS_SEPELIO = @GASTOS_SEPELIO, INTERESES_HIPOTECARIOS = @INTERESES_HIPOTECARIOS, PERSONAL_DOMESTICO = @PERSONAL_DOMESTICO, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE PERIODO = @PERIODO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@CUOTAS_MEDICAS", cuotas_medicas)
            cmd.Parameters.AddWithValue("@DONACIONES", donaciones)
            cmd.Parameters.AddWithValue("@SEGURO_VIDA", seguro_vida)
            cmd.Parameters.AddWithValue("@GASTOS_SEPELIO", gastos_sepelio)
            cmd.Parameters.AddWithValue("@INTERESES_HIPOTECARIOS", intereses_hipotecarios)
            cmd.Parameters.AddWithValue("@PERSONAL_DOMESTICO", personal_domestico)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Today)
            ' USUARIO is overwritten, so after an update it holds the value current at
            ' modification time, not the one written by INSERT.
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            ' If(periodo, "") sends a Nothing period as an empty string. Passing Nothing to
            ' AddWithValue would leave the parameter without a value, and the command would fail.
            cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
            cmd.ExecuteNonQuery()
        End Using

    End Sub


    ''' <summary>
    ''' Counts rows with the given PERIODO on a fresh connection. Because PERIODO is the primary
    ''' key, the count is 0 or 1, so True means the period is already stored and UPDATE, not INSERT,
    ''' applies.
    ''' </summary>
    Public Shared Function EXISTE(ByVal periodo As String) As Boolean

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cnn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))

                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If

            End Using

        End Using

    End Function


    ''' <summary>
    ''' Returns the CUOTAS_MEDICAS ceiling for the period. ExecuteScalar gives Nothing when no row
    ''' matches, and the implicit conversion to Decimal turns that into 0. A stored NULL comes back
    ''' as DBNull instead, and the conversion throws InvalidCastException. The REAL value arrives as
    ''' a Single before it is widened to Decimal.
    ''' </summary>
    Public Shared Function SELECT_CUOTAS_MEDICAS(ByVal periodo As String) As Decimal

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT CUOTAS_MEDICAS FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cnn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                ' Returning inside the Using blocks still disposes the command and closes the
                ' connection.
                Return cmd.ExecuteScalar
            End Using

        End Using

    End Function


    ''' <summary>
    ''' Same lookup as SELECT_CUOTAS_MEDICAS, applied to DONACIONES, which is also REAL: a missing
    ''' period yields 0 and a NULL value throws.
    ''' </summary>
    Public Shared Function SELECT_DONACIONES(ByVal periodo As String) As Decimal

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT DONACIONES FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cnn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar
            End Using

        End Using

    End Function


    ''' <summary>
    ''' Reads SEGURO_VIDA, a MONEY column that arrives as a Decimal. A missing period yields 0 and a
    ''' NULL value throws on conversion.
    ''' </summary>
    Public Shared Function SELECT_SEGURO_VIDA(ByVal periodo As String) As Decimal

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT SEGURO_VIDA FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cnn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar
            End Using

        End Using

    End Function


    ''' <summary>
    ''' Reads GASTOS_SEPELIO with the same rules: no row gives 0, and a NULL value throws.
    ''' </summary>
    Public Shared Function SELECT_SEPELIO(ByVal periodo As String) As Decimal

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT GASTOS_SEPELIO FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cnn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar
            End Using

        End Using

    End Function


    ''' <summary>
    ''' Reads INTERESES_HIPOTECARIOS with the same rules: no row gives 0, and a NULL value throws.
    ''' </summary>
    Public Shared Function SELECT_HIPOTECARIOS(ByVal periodo As String) As Decimal

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT INTERESES_HIPOTECARIOS FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cnn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar
            End Using

        End Using

    End Function


    ''' <summary>
    ''' Reads PERSONAL_DOMESTICO with the same rules: no row gives 0, and a NULL value throws.
    ''' </summary>
    Public Shared Function SELECT_DOMESTICO(ByVal periodo As String) As Decimal

        Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cnn.Open()

            Using cmd = New SqlClient.SqlCommand("SELECT PERSONAL_DOMESTICO FROM SJ_GANANCIAS_TOPES_DEDUCCIONES WHERE PERIODO = @PERIODO", cnn)
                cmd.Parameters.AddWithValue("@PERIODO", If(periodo, ""))
                Return cmd.ExecuteScalar
            End Using

        End Using

    End Function


End Class
