' Stores a per-employee list of family members and keeps it up to date in a SQL Server table, with
' methods to add, change, remove and look up rows. CREATE builds the table and its index inside a
' transaction the caller supplies. Each other method opens its own connection from
' CADENA_CONEXION_SQLSERVER, runs one command and closes it. Every query and write filters or
' stamps rows with the shared REGISTRO_CUIT value, so rows from different REGISTRO_CUIT values
' never mix. UPDATE, DELETE and EXISTE find a row by employee, year, DNI and the
' FECHA_ALTA/FECHA_BAJA pair, while EXISTE_POR_FECHA checks whether two date ranges overlap.
Imports System.Data.SqlClient

Public Class oSJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA

    ''' <summary>
    ''' Both commands run on the caller's connection and inside the caller's transaction, so the
    ''' table and its index are committed or rolled back together with the rest of that transaction.
    ''' The table has no primary key or unique constraint, and only LEGAJO is NOT NULL, so the
    ''' schema allows duplicate rows.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)

        Dim _sql As String = "CREATE TABLE SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA " & _
                             "(" & _
                             "REGISTRO_CUIT INT, " & _
                             "LEGAJO BIGINT NOT NULL, " & _
                             "ANIO SMALLINT, " & _
                             "MES SMALLINT, " & _
                             "FECHA DATETIME, " & _
                             "NOMBRE NVARCHAR(50), " & _
                             "DNI NVARCHAR(8), " & _
                             "NACIMIENTO DATETIME, " & _
                             "PARENTESCO NVARCHAR(20), " & _
                             "INCAPACITADO BIT, " & _
                             "FECHA_ALTA DATETIME, " & _
                             "FECHA_BAJA DATETIME, " & _
                             "COMENTARIOS NVARCHAR(50)" & _
                             ")"

        Using cmd_create_table = New SqlCommand(_sql, trs.Connection, trs)
            cmd_create_table.ExecuteNonQuery()
        End Using

        ' The index leads with REGISTRO_CUIT, LEGAJO, ANIO and MES, the columns every lookup in
        ' this class filters on first.
        Using cmd_create_index = New SqlCommand("CREATE INDEX IX_SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA ON SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA (REGISTRO_CUIT, LEGAJO, ANIO, MES)", trs.Connection, trs)
            cmd_create_index.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Adds one row and stamps it with the current REGISTRO_CUIT. Nothing here checks for an
    ''' existing row first, so EXISTE is the check to call beforehand if duplicates are unwanted.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Short, _
                             ByVal mes As Short, _
                             ByVal legajo As Int64, _
                             ByVal fecha As Date, _
                             ByVal nombre As String, _
                             ByVal dni As String, _
                             ByVal nacimiento As Date, _
                             ByVal parentesco As String, _
                             ByVal incapacitado As Boolean, _
                             ByVal fecha_alta As Date, _
                             ByVal fecha_baja As Date, _
                             ByVal comentarios As String)

        ' Each call opens and disposes its own connection, so the insert is not part of the
        ' transaction used by CREATE or of any other call.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA " & _
                                                  "(REGISTRO_CUIT, " & _
                                                  "LEGAJO, " & _
                                                  "ANIO, " & _
                                                  "MES, " & _
                                                  "FECHA, " & _
                                                  "NOMBRE, " & _
                                                  "DNI, " & _
                                                  "NACIMIENTO, " & _
                                                  "PARENTESCO, " & _
                                                  "INCAPACITADO, " & _
                                                  "FECHA_ALTA, " & _
                                                  "FECHA_BAJA, " & _
                                                  "COMENTARIOS) " & _
                                                  "VALUES " & _
                                                  "(@REGISTRO_CUIT, " & _
                                                  "@LEGAJO, " & _
                                                  "@ANIO, " & _
                                                  "@MES, " & _
                                                  "@FECHA, " & _
                                                  "@NOMBRE, " & _
                                                  "@DNI, " & _
                                                  "@NACIMIENTO, " & _
                                                  "@PARENTESCO, " & _
                                                  "@INCAPACITADO, " & _
                                                  "@FECHA_ALTA, " & _
                                                  "@FECHA_BAJA, " & _
                                                  "@COMENTARIOS)", cn)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@FECHA", fecha)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                cmd.Parameters.AddWithValue("@DNI", dni)
                cmd.Parameters.AddWithValue("@NACIMIENTO", nacimiento)
                cmd.Parameters.AddWithValue("@PARENTESCO", parentesco)
                cmd.Parameters.AddWithValue("@INCAPACITADO", incapacitado)
                cmd.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)
                cmd.Parameters.AddWithValue("@FECHA_BAJA", fecha_baja)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' The row is found by REGISTRO_CUIT, LEGAJO, ANIO, DNI, FECHA_ALTA and FECHA_BAJA. Those key
    ''' columns are not changed here, so changing a DNI or a date range takes a DELETE followed by
    ''' an INSERT.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Short, _
                             ByVal mes As Short, _
                             ByVal legajo As Int64, _
                             ByVal fecha As Date, _
                             ByVal nombre As String, _
                             ByVal dni As String, _
                             ByVal nacimiento As Date, _
                             ByVal parentesco As String, _
                             ByVal incapacitado As Boolean, _
                             ByVal fecha_alta As Date, _
                             ByVal fecha_baja As Date, _
                             ByVal comentarios As String)


        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' MES is set here but is not part of the WHERE clause. Every row matching the key,
            ' whatever its month, is rewritten and gets the new MES. If no row matches, the
            ' statement changes nothing and raises no error, because the affected-row count is
            ' ignored.
            Dim sql As String = "UPDATE SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA " & _
                                                   "SET " & _
                                                   "MES = @MES, " & _
                                                   "FECHA = @FECHA, " & _
                                                   "NOMBRE = @NOMBRE, " & _
                                                   "NACIMIENTO = @NACIMIENTO, " & _
                                                   "PARENTESCO = @PARENTESCO, " & _
                                                   "INCAPACITADO = @INCAPACITADO, " & _
                                                   "COMENTARIOS = @COMENTARIOS " & _
                                                   "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                   "LEGAJO = @LEGAJO AND " & _
                                                   "ANIO = @ANIO AND " & _
                                                   "DNI = @DNI AND " & _
                                                   "FECHA_ALTA = @FECHA_ALTA AND " & _
                                                   "FECHA_BAJA = @FECHA_BAJA"

            Using cmd As New SqlClient.SqlCommand(sql, cn)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@FECHA", fecha)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                cmd.Parameters.AddWithValue("@DNI", dni)
                cmd.Parameters.AddWithValue("@NACIMIENTO", nacimiento)
                cmd.Parameters.AddWithValue("@PARENTESCO", parentesco)
                cmd.Parameters.AddWithValue("@INCAPACITADO", incapacitado)
                cmd.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)
                cmd.Parameters.AddWithValue("@FECHA_BAJA", fecha_baja)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Removes every row that matches the same six-column key UPDATE uses. desde and hasta must
    ''' equal the stored FECHA_ALTA and FECHA_BAJA exactly, because this is an equality match and
    ''' not a range.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Short, _
                                 ByVal legajo As Int64, _
                                 ByVal dni As String, _
                                 ByVal desde As Date, _
                                 ByVal hasta As Date
                                 )

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim sql As String = "DELETE FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE " & _
                                                   "REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                   "LEGAJO = @LEGAJO AND " & _
                                                   "ANIO = @ANIO AND " & _
                                                   "DNI = @DNI AND " & _
                                                   "FECHA_ALTA = @FECHA_ALTA AND " & _
                                                   "FECHA_BAJA = @FECHA_BAJA"

            Using cmd As New SqlClient.SqlCommand(sql, cn)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                ' A Nothing dni is replaced with an empty string, so the parameter always carries
                ' a value.
                cmd.Parameters.AddWithValue("@DNI", If(dni, ""))
                cmd.Parameters.AddWithValue("@FECHA_ALTA", desde)
                cmd.Parameters.AddWithValue("@FECHA_BAJA", hasta)

                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Reports whether at least one row matches the exact key. ejercicio is a String, and SQL
    ''' Server converts it when comparing it with the SMALLINT ANIO column.
    ''' </summary>
    Public Shared Function EXISTE(ByVal ejercicio As String, _
                                  ByVal legajo As Int64, _
                                  ByVal dni As String, _
                                  ByVal fecha_alta As Date, _
                                  ByVal fecha_baja As Date _
                                 ) As Boolean

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' Here REGISTRO_CUIT is written into the SQL text as a literal, while the other values
            ' go in as parameters.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE " & _
                                                  "REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                                                  "LEGAJO = @LEGAJO AND " & _
                                                  "ANIO = @ANIO AND " & _
                                                  "DNI = @DNI AND " & _
                                                  "FECHA_ALTA = @FECHA_ALTA AND " & _
                                                  "FECHA_BAJA = @FECHA_BAJA", cn)

                cmd.Parameters.AddWithValue("@ANIO", ejercicio)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@DNI", dni)
                cmd.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)
                cmd.Parameters.AddWithValue("@FECHA_BAJA", fecha_baja)

                ' COUNT(*) comes back as an integer, and CLng widens it before the test. For
                ' example, two matching rows give a count of 2, which returns True, and no
                ' matching rows give 0, which returns False.
                EXISTE = (CLng(cmd.ExecuteScalar) > 0)

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Reports whether any row for the same employee, year and DNI has a date range that overlaps
    ''' the range passed in, instead of requiring the dates to be equal.
    ''' </summary>
    Public Shared Function EXISTE_POR_FECHA(ByVal anio As Short, _
                                            ByVal legajo As Int64, _
                                            ByVal dni As String, _
                                  ByVal fecha_alta As Date, _
                                  ByVal fecha_baja As Date _
                                 ) As Boolean

        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' Two ranges overlap when each one starts on or before the day the other ends. For a
            ' stored range running from day 10 to day 20, a query for days 15 to 25 is counted
            ' because 25 >= 10 and 15 <= 20. A query for days 21 to 25 is not counted because 21
            ' <= 20 fails. Both ends are inclusive, so ranges that only touch still count. A row
            ' with a NULL FECHA_ALTA or FECHA_BAJA makes its comparison unknown in SQL, so that
            ' row is never counted.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE " & _
                                                  "REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                                                  "LEGAJO = @LEGAJO AND " & _
                                                  "ANIO = @ANIO AND " & _
                                                  "DNI = @DNI AND " & _
                                                  "@FECHA_BAJA >= FECHA_ALTA AND " & _
                                                  "@FECHA_ALTA <= FECHA_BAJA", cn)

                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd.Parameters.AddWithValue("@DNI", dni)
                cmd.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)
                cmd.Parameters.AddWithValue("@FECHA_BAJA", fecha_baja)

                EXISTE_POR_FECHA = (CLng(cmd.ExecuteScalar) > 0)

            End Using

        End Using

    End Function

End Class
