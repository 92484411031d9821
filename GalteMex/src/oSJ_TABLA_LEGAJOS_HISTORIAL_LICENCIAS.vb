''' <summary>
''' Keeps licence periods per legajo in SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS. CREATE builds the
''' table and its index inside a transaction the caller supplies. INSERT, UPDATE and
''' DELETE_LICENCIAS each open their own connection from CADENA_CONEXION_SQLSERVER, so each of them
''' stands alone. All three scope their rows to the shared REGISTRO_CUIT value. A period is found by
''' legajo plus its exact DESDE and HASTA, so callers must pass back the stored dates unchanged to
''' reach a row again.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS

    ''' <summary>
    ''' Both statements run on trs.Connection within trs, so the table and its index exist only once
    ''' the caller commits. The table has no primary key, so nothing stops two rows with the same
    ''' legajo and dates.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

        Dim SQL_CREAR_TABLA_TEMPORAL As String = "CREATE TABLE SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS " & _
                                                    "(REGISTRO_CUIT INTEGER, " & _
                                                     "LEGAJO BIGINT, " & _
                                                     "DESDE DATETIME, " & _
                                                     "HASTA DATETIME, " & _
                                                     "TIPO SMALLINT, " & _
                                                     "PRESENTISMO BIT, " & _
                                                     "COMENTARIOS NVARCHAR(255), " & _
                                                     "CAUSAL SMALLINT, " & _
                                                     "F_ALTA DATETIME, " & _
                                                     "F_MODI DATETIME, " & _
                                                     "USUARIO NVARCHAR(30))"

        Using CREAR_TABLA_TEMPORAL = New SqlClient.SqlCommand(SQL_CREAR_TABLA_TEMPORAL, trs.Connection, trs)
            CREAR_TABLA_TEMPORAL.ExecuteNonQuery()
        End Using

        ' The index leads with REGISTRO_CUIT and LEGAJO, the same columns that open the filters
        ' used by UPDATE and DELETE_LICENCIAS.
        Using cmd_index = New SqlClient.SqlCommand("CREATE INDEX IX_SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS_LEGAJO ON SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS (REGISTRO_CUIT, LEGAJO)", trs.Connection, trs)
            cmd_index.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Adds one period row for the current registro. F_MODI is left NULL until UPDATE sets it.
    ''' causal is an enum, which AddWithValue binds as its underlying numeric value into the
    ''' SMALLINT CAUSAL column.
    ''' </summary>
    Public Shared Sub INSERT(ByVal legajo As Long, ByVal causal As mSJ_TIPOS.TiposSJCaulsalLicenciaENUM, ByVal desde As Date, ByVal hasta As Date, ByVal tipo As Int16, ByVal presentismo As Boolean, ByVal comentarios As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_insert = New SqlClient.SqlCommand("INSERT INTO " & _
                                                            "SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS " & _
                                                            "(REGISTRO_CUIT, " & _
                                                            "LEGAJO, " & _
                                                            "CAUSAL, " & _
                                                            "DESDE, " & _
                                                            "HASTA, " & _
                                                            "TIPO, " & _
                                                            "PRESENTISMO, " & _
                                                            "COMENTARIOS, " & _
                                                            "F_ALTA, " & _
                                                            "USUARIO) " & _
                                                        "VALUES " & _
                                                            "(@REGISTRO_CUIT, " & _
                                                            "@LEGAJO, " & _
                                                            "@CAUSAL, " & _
                                                            "@DESDE, " & _
                                                            "@HASTA, " & _
                                                            "@TIPO, " & _
                                                            "@PRESENTISMO, " & _
                                                            "@COMENTARIOS, " & _
                                                            "@F_ALTA, " & _
                                                            "@USUARIO)", cnn)

                ' REGISTRO_CUIT and USUARIO are not arguments but shared values read at call time,
                ' so the row is stamped with whichever registro and user are current then.
                cmd_insert.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_insert.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_insert.Parameters.AddWithValue("@CAUSAL", causal)
                cmd_insert.Parameters.AddWithValue("@DESDE", desde)
                cmd_insert.Parameters.AddWithValue("@HASTA", hasta)
                cmd_insert.Parameters.AddWithValue("@TIPO", tipo)
                cmd_insert.Parameters.AddWithValue("@PRESENTISMO", presentismo)
                cmd_insert.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_ALTA keeps the full clock time of the insert.
                cmd_insert.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd_insert.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd_insert.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Rewrites a period in place: the WHERE clause finds rows by the old pair
    ''' desdeantes/hastaantes and SET writes the new pair. For example, a period from day 1 to day
    ''' 10 can become day 1 to day 15. If no row has exactly the old dates, nothing changes and no
    ''' error is raised. If several rows share them, all are rewritten. USUARIO is overwritten, so
    ''' only the last editor is kept.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal legajo As Long, ByVal causal As mSJ_TIPOS.TiposSJCaulsalLicenciaENUM, ByVal desdeantes As Date, ByVal hastaantes As Date, ByVal desdenuevo As Date, ByVal hastanuevo As Date, ByVal tipo As Int16, ByVal presentismo As Boolean, ByVal comentarios As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_insert = New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS SET CAUSAL = @CAUSAL, DESDE = @DESDE_NUEVO, HASTA = @HASTA_NUEVO" & _
                                                        ", TIPO = @TIPO, PRESENTISMO = @PRESENTISMO, COMENTARIOS = @COMENTARIOS, F_MODI = @F_MODI, USUARIO = @USUARIO " & _
                                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" & _
                                                        " AND LEGAJO = @LEGAJO" & _
                                                        " AND DESDE = @DESDE" & _
                                                        " AND HASTA = @HASTA", cnn)

                ' @DESDE/@HASTA carry the old dates for the filter and @DESDE_NUEVO/@HASTA_NUEVO
                ' carry the new ones. SqlClient binds by name, so the order of these calls does
                ' not matter.
                cmd_insert.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_insert.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_insert.Parameters.AddWithValue("@DESDE", desdeantes)
                cmd_insert.Parameters.AddWithValue("@HASTA", hastaantes)
                cmd_insert.Parameters.AddWithValue("@CAUSAL", causal)
                cmd_insert.Parameters.AddWithValue("@DESDE_NUEVO", desdenuevo)
                cmd_insert.Parameters.AddWithValue("@HASTA_NUEVO", hastanuevo)
                cmd_insert.Parameters.AddWithValue("@TIPO", tipo)
                cmd_insert.Parameters.AddWithValue("@PRESENTISMO", presentismo)
                cmd_insert.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' Date.Today has no time part, so F_MODI records only the day of the change, while
                ' F_ALTA in INSERT keeps the time.
                cmd_insert.Parameters.AddWithValue("@F_MODI", Date.Today)
                cmd_insert.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd_insert.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Removes every row of the legajo whose DESDE and HASTA equal the given values exactly, time
    ''' part included. No match deletes nothing and raises no error. Unlike UPDATE, the causal plays
    ''' no part in the match.
    ''' </summary>
    Public Shared Sub DELETE_LICENCIAS(ByVal legajo As Long, ByVal desde As Date, ByVal hasta As Date)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_insert = New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND DESDE = @DESDE AND HASTA = @HASTA", cnn)
                cmd_insert.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_insert.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_insert.Parameters.AddWithValue("@DESDE", desde)
                cmd_insert.Parameters.AddWithValue("@HASTA", hasta)
                cmd_insert.ExecuteNonQuery()
            End Using
        End Using

    End Sub


End Class
