Imports System.Data.SqlClient

''' <summary>
''' Data access for earnings and withholdings from other employers. UPDATE, DELETE and the existence
''' check match rows by company, file number, year, month and employer CUIT.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES

    ''' <summary>
    ''' Creates the table and index on the caller's transaction, so both are committed or rolled
    ''' back together. The statement fails if the table already exists.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)

        ' The table has no primary key, and LEGAJO is its only NOT NULL column. NVARCHAR widths
        ' are enforced on write, so a NOMBRE or DOMICILIO over 50 characters, or a CUIT over 11,
        ' makes INSERT or UPDATE fail under default server settings. SAC is the only column with a
        ' default.
        Dim _sql As String = "CREATE TABLE SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES " & _
                             "(" & _
                             "REGISTRO_CUIT INT, " & _
                             "LEGAJO BIGINT NOT NULL, " & _
                             "ANIO SMALLINT, " & _
                             "MES SMALLINT, " & _
                             "FECHA DATETIME, " & _
                             "NOMBRE NVARCHAR(50), " & _
                             "CUIT NVARCHAR(11), " & _
                             "DOMICILIO NVARCHAR(50), " & _
                             "BRUTO1 MONEY, " & _
                             "BRUTO2 MONEY, " & _
                             "RETENCION_JU1 MONEY, " & _
                             "RETENCION_JU2 MONEY, " & _
                             "RETENCION_OS1 MONEY, " & _
                             "RETENCION_OS2 MONEY, " & _
                             "RETENCION_SV1 MONEY, " & _
                             "RETENCION_SV2 MONEY, " & _
                             "RETENCION_GR1 MONEY, " & _
                             "RETENCION_GR2 MONEY, " & _
                             "RETENCION_GA MONEY, " & _
                             "SAC MONEY DEFAULT 0, " & _
                             "COMENTARIOS NVARCHAR(50)" & _
                             ")"

        ' The table is created first because the index below refers to it. If this statement
        ' fails, the exception leaves the method before the index is tried, and the caller decides
        ' on the transaction.
        Using cmd_create_table = New SqlCommand(_sql, trs.Connection, trs)
            cmd_create_table.ExecuteNonQuery()
        End Using

        ' The column order follows the leading equality filters of the queries below. The index is
        ' not unique, so duplicate rows for one key are accepted.
        Using cmd_create_index = New SqlCommand("CREATE INDEX IX_SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES ON SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES (REGISTRO_CUIT, LEGAJO, ANIO, MES)", trs.Connection, trs)
            ' If the index fails after the table was created, the new table remains only until the
            ' caller rolls back. CUIT is not an index column, so queries seek on the first four
            ' columns and then compare CUIT row by row.
            cmd_create_index.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Adds one row on its own connection, committed at once, with no duplicate check.
    ''' </summary>
    Public Shared Sub INSERT(ByVal anio As Short, _
                             ByVal periodo As String, _
                             ByVal legajo As Int64, _
                             ByVal fecha As Date, _
                             ByVal nombre As String, _
                             ByVal cuit As String, _
                             ByVal domicilio As String, _
                             ByVal bruto1 As Decimal, _
                             ByVal bruto2 As Decimal, _
                             ByVal retencion_ju1 As Decimal, _
                             ByVal retencion_ju2 As Decimal, _
                             ByVal retencion_os1 As Decimal, _
                             ByVal retencion_os2 As Decimal, _
                             ByVal retencion_sv1 As Decimal, _
                             ByVal retencion_sv2 As Decimal, _
                             ByVal retencion_gr1 As Decimal, _
                             ByVal retencion_gr2 As Decimal, _
                             ByVal retencion_ga As Decimal, _
                             ByVal comentarios As String)

        ' Each call opens and closes its own connection. The Using block closes it even when a
        ' later step throws, and no transaction links this write with UPDATE or DELETE.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            ' If Open throws, for example because the server cannot be reached, the method exits
            ' before any command is built and nothing is written.
            cn.Open()

            ' Twenty columns are listed, one fewer than the table holds. SAC is left out, so each
            ' new row gets its default of 0, and no method here writes SAC afterwards.
            Using cmd As New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES " & _
                                                  "(REGISTRO_CUIT, " & _
                                                  "LEGAJO, " & _
                                                  "ANIO, " & _
                                                  "MES, " & _
                                                  "FECHA, " & _
                                                  "NOMBRE, " & _
                                                  "CUIT, " & _
                                                  "DOMICILIO, " & _
                                                  "BRUTO1, " & _
                                                  "BRUTO2, " & _
                                                  "RETENCION_JU1, " & _
                                                  "RETENCION_JU2, " & _
                                                  "RETENCION_OS1, " & _
                                                  "RETENCION_OS2, " & _
                                                  "RETENCION_SV1, " & _
                                                  "RETENCION_SV2, " & _
                                                  "RETENCION_GR1, " & _
                                                  "RETENCION_GR2, " & _
                                                  "RETENCION_GA, " & _
                                                  "COMENTARIOS) " & _
                                                  "VALUES " & _
                                                  "(@REGISTRO_CUIT, " & _
                                                  "@LEGAJO, " & _
                                                  "@ANIO, " & _
                                                  "@MES, " & _
                                                  "@FECHA, " & _
                                                  "@NOMBRE, " & _
                                                  "@CUIT, " & _
                                                  "@DOMICILIO, " & _
                                                  "@BRUTO1, " & _
                                                  "@BRUTO2, " & _
                                                  "@RETENCION_JU1, " & _
                                                  "@RETENCION_JU2, " & _
                                                  "@RETENCION_OS1, " & _
                                                  "@RETENCION_OS2, " & _
                                                  "@RETENCION_SV1, " & _
                                                  "@RETENCION_SV2, " & _
                                                  "@RETENCION_GR1, " & _
                                                  "@RETENCION_GR2, " & _
                                                  "@RETENCION_GA, " & _
                                                  "@COMENTARIOS" & _
                                                  ")", cn)

                ' The registration is read at call time, so the row is filed under whichever
                ' REGISTRO_CUIT is current at that moment. Later lookups under another
                ' registration will not find it.
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' A Short maps directly to the SMALLINT column, so the year needs no server-side
                ' conversion, unlike the month that follows.
                cmd.Parameters.AddWithValue("@ANIO", anio)
                ' periodo is text but is stored in MES, a SMALLINT column. SQL Server converts it,
                ' so it must hold a whole number within SMALLINT range or the INSERT fails.
                cmd.Parameters.AddWithValue("@MES", periodo)
                ' DATETIME cannot hold dates before the year 1753. An unset Date, which defaults
                ' to its minimum value, therefore fails when the parameter is sent.
                cmd.Parameters.AddWithValue("@FECHA", fecha)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                ' The CUIT is stored exactly as given. UPDATE, DELETE and the existence check all
                ' match it by text equality, so later calls must pass it in the same written form.
                cmd.Parameters.AddWithValue("@CUIT", cuit)
                cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
                ' Decimal amounts go into MONEY columns, which keep four decimal places. Extra
                ' digits are rounded by the server rather than rejected.
                cmd.Parameters.AddWithValue("@BRUTO1", bruto1)
                cmd.Parameters.AddWithValue("@BRUTO2", bruto2)
                cmd.Parameters.AddWithValue("@RETENCION_JU1", retencion_ju1)
                cmd.Parameters.AddWithValue("@RETENCION_JU2", retencion_ju2)
                cmd.Parameters.AddWithValue("@RETENCION_OS1", retencion_os1)
                cmd.Parameters.AddWithValue("@RETENCION_OS2", retencion_os2)
                cmd.Parameters.AddWithValue("@RETENCION_SV1", retencion_sv1)
                cmd.Parameters.AddWithValue("@RETENCION_SV2", retencion_sv2)
                cmd.Parameters.AddWithValue("@RETENCION_GR1", retencion_gr1)
                cmd.Parameters.AddWithValue("@RETENCION_GR2", retencion_gr2)
                ' RETENCION_GA is the only withholding column without a paired 1 and 2 variant.
                ' Every amount is written, so pass zero for an empty field rather than leaving it
                ' out.
                cmd.Parameters.AddWithValue("@RETENCION_GA", retencion_ga)
                ' A comment longer than 50 characters exceeds the column and makes the INSERT
                ' fail.
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)

                ' The affected-row count returned here is discarded. Success means the statement
                ' ran; the method does not check that exactly one row was added.
                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Rewrites date, name, address, every amount and comments of the rows matching company, file
    ''' number, year, month and CUIT. The employer CUIT is only matched, so changing it takes a
    ''' DELETE and an INSERT.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Short, _
                             ByVal periodo As String, _
                             ByVal legajo As Int64, _
                             ByVal fecha As Date, _
                             ByVal nombre As String, _
                             ByVal cuit As String, _
                             ByVal domicilio As String, _
                             ByVal bruto1 As Decimal, _
                             ByVal bruto2 As Decimal, _
                             ByVal retencion_ju1 As Decimal, _
                             ByVal retencion_ju2 As Decimal, _
                             ByVal retencion_os1 As Decimal, _
                             ByVal retencion_os2 As Decimal, _
                             ByVal retencion_sv1 As Decimal, _
                             ByVal retencion_sv2 As Decimal, _
                             ByVal retencion_gr1 As Decimal, _
                             ByVal retencion_gr2 As Decimal, _
                             ByVal retencion_ga As Decimal, _
                             ByVal comentarios As String)

        ' The update runs on its own short-lived connection and is committed immediately. A
        ' failure partway through a caller's sequence of calls leaves earlier calls in place.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' The SET list leaves REGISTRO_CUIT, LEGAJO, ANIO, MES, CUIT and SAC untouched. Key
            ' columns keep their stored values, and SAC keeps whatever it already held.
            Dim sql As String = "UPDATE SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES " & _
                                                   "SET " & _
                                                   "FECHA = @FECHA, " & _
                                                   "NOMBRE = @NOMBRE, " & _
                                                   "DOMICILIO = @DOMICILIO, " & _
                                                   "BRUTO1 = @BRUTO1, " & _
                                                   "BRUTO2 = @BRUTO2, " & _
                                                   "RETENCION_JU1 = @RETENCION_JU1, " & _
                                                   "RETENCION_JU2 = @RETENCION_JU2, " & _
                                                   "RETENCION_OS1 = @RETENCION_OS1, " & _
                                                   "RETENCION_OS2 = @RETENCION_OS2, " & _
                                                   "RETENCION_SV1 = @RETENCION_SV1, " & _
                                                   "RETENCION_SV2 = @RETENCION_SV2, " & _
                                                   "RETENCION_GR1 = @RETENCION_GR1, " & _
                                                   "RETENCION_GR2 = @RETENCION_GR2, " & _
                                                   "RETENCION_GA = @RETENCION_GA, " & _
                                                   "COMENTARIOS = @COMENTARIOS " & _
                                                   "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                   "LEGAJO = @LEGAJO AND " & _
                                                   "ANIO = @ANIO AND " & _
                                                   "MES = @MES AND " & _
                                                   "CUIT = @CUIT"

            Using cmd As New SqlClient.SqlCommand(sql, cn)


                ' The registration filter limits the update to the current company. Rows with the
                ' same file number under another registration are not changed.
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' ANIO takes part only in the match, so a row cannot be moved to another year
                ' through this method.
                cmd.Parameters.AddWithValue("@ANIO", anio)
                ' The month is text here, converted by SQL Server as in INSERT. A value that does
                ' not convert makes the UPDATE fail.
                cmd.Parameters.AddWithValue("@MES", periodo)
                ' FECHA is overwritten, not matched, so calling this on a row replaces its stored
                ' date with the one given.
                cmd.Parameters.AddWithValue("@FECHA", fecha)
                cmd.Parameters.AddWithValue("@NOMBRE", nombre)
                ' CUIT is passed as given, with no empty-string substitution, so a Nothing value
                ' makes the command fail.
                cmd.Parameters.AddWithValue("@CUIT", cuit)
                cmd.Parameters.AddWithValue("@DOMICILIO", domicilio)
                ' Every amount is replaced on each call. Callers must pass all stored values, not
                ' only the changed ones, or the omitted amounts are overwritten with what was
                ' passed.
                cmd.Parameters.AddWithValue("@BRUTO1", bruto1)
                cmd.Parameters.AddWithValue("@BRUTO2", bruto2)
                cmd.Parameters.AddWithValue("@RETENCION_JU1", retencion_ju1)
                cmd.Parameters.AddWithValue("@RETENCION_JU2", retencion_ju2)
                cmd.Parameters.AddWithValue("@RETENCION_OS1", retencion_os1)
                cmd.Parameters.AddWithValue("@RETENCION_OS2", retencion_os2)
                cmd.Parameters.AddWithValue("@RETENCION_SV1", retencion_sv1)
                cmd.Parameters.AddWithValue("@RETENCION_SV2", retencion_sv2)
                cmd.Parameters.AddWithValue("@RETENCION_GR1", retencion_gr1)
                cmd.Parameters.AddWithValue("@RETENCION_GR2", retencion_gr2)
                cmd.Parameters.AddWithValue("@RETENCION_GA", retencion_ga)
                cmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)

                ' The affected-row count is ignored. No match passes silently, and if duplicate
                ' rows share the key, all of them receive the same new values.
                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Deletes every row for this key. Here the month is a Short, while INSERT and UPDATE take it
    ''' as text. When no row matches, no error is raised.
    ''' </summary>
    Public Shared Sub DELETE(ByVal anio As Short, _
                                 ByVal mes As Short, _
                                 ByVal legajo As Int64, _
                                 ByVal cuit As String
                                 )

        ' As with INSERT and UPDATE, the delete is committed on its own connection as soon as it
        ' runs.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' The filters are the same five as in UPDATE, listed in a different order. SQL Server
            ' does not depend on the written order of ANDed predicates, so the index is still
            ' usable.
            Dim sql As String = "DELETE FROM SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES WHERE " & _
                                                   "REGISTRO_CUIT = @REGISTRO_CUIT AND " & _
                                                   "ANIO = @ANIO AND " & _
                                                   "MES = @MES AND " & _
                                                   "LEGAJO = @LEGAJO AND " & _
                                                   "CUIT = @CUIT"

            Using cmd As New SqlClient.SqlCommand(sql, cn)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                ' Because INSERT stores the text month after conversion, a row written with
                ' periodo "07" holds MES 7. Passing mes 7 here matches that row.
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' Nothing is not replaced here, so a missing CUIT makes the DELETE fail instead of
                ' matching empty values.
                cmd.Parameters.AddWithValue("@CUIT", cuit)

                ' Every row matching all five filters is removed, so duplicates of one employer
                ' entry for the same month are deleted together.
                cmd.ExecuteNonQuery()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Unlike the Shared members above, this is an instance function, so it needs an object of this
    ''' class. Year and month arrive as text and are converted to SMALLINT by SQL Server, so
    ''' non-numeric text raises an error. Any match, duplicates included, gives True.
    ''' </summary>
    Public Function EXISTE_LEGAJOS_F572_OTROS_EMPLEADORES(ByVal ejercicio As String, _
                                                          ByVal periodo As String, _
                                                          ByVal legajo As Int64, _
                                                          ByVal cuit As String) As Boolean

        ' A new connection is opened for each check. Calling this once per row in a loop opens one
        ' connection per call.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            ' The registration value is placed into the statement as text, while the other four
            ' filters are bound as parameters.
            Using cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM SJ_TABLA_LEGAJOS_F572_OTROS_EMPLEADORES WHERE " & _
                                                  "REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & _
                                                  "ANIO = @ANIO AND " & _
                                                  "MES = @MES AND " & _
                                                  "LEGAJO = @LEGAJO AND " & _
                                                  "CUIT = @CUIT", cn)

                ' The year text is converted by the server, so " 2" and "02" both become 2. Text
                ' with letters fails instead of returning False.
                cmd.Parameters.AddWithValue("@ANIO", ejercicio)
                ' As in INSERT, "07" becomes 7, so this check finds rows written with either "7"
                ' or "07".
                cmd.Parameters.AddWithValue("@MES", periodo)
                cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                ' The CUIT is compared as text under the column's collation. Trailing spaces are
                ' ignored by SQL Server's equality test, but other differences in form prevent a
                ' match.
                cmd.Parameters.AddWithValue("@CUIT", cuit)

                ' COUNT(*) returns an int, which CLng widens. Any count above zero gives True.
                EXISTE_LEGAJOS_F572_OTROS_EMPLEADORES = (CLng(cmd.ExecuteScalar) > 0)

            End Using

        End Using

    End Function

End Class
