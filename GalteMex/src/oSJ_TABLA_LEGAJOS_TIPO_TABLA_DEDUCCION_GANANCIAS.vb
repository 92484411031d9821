''' <summary>
''' Records which deductions table applies for ganancias per legajo and fiscal year (EJERCICIO) in
''' SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS. CREATE and INICIALIZA work inside a caller's
''' transaction, and INICIALIZA needs the table that CREATE builds. The remaining methods open their
''' own connection. The year travels as a String but is stored as SMALLINT. SELECT_TIPO_TABLA
''' carries a value forward from the latest year at or before the one asked for, so a year without
''' its own row inherits that earlier value.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS

    ''' <summary>
    ''' The primary key on (REGISTRO_CUIT, LEGAJO, EJERCICIO) allows one row per legajo and year, so
    ''' a second INSERT for the same year raises a SqlException.
    ''' EXISTE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS tells whether INSERT or UDPATE applies.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

        Dim SQL_CREAR_TABLA_TEMPORAL As String = "CREATE TABLE SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS " & _
                                                 "(REGISTRO_CUIT INT, " & _
                                                 "LEGAJO BIGINT, " & _
                                                 "EJERCICIO SMALLINT NOT NULL, " & _
                                                 "TIPO_TABLA SMALLINT, " & _
                                                 "F_ALTA DATETIME, " & _
                                                 "F_MODI DATETIME, " & _
                                                 "USUARIO NVARCHAR(30), " & _
                                                 "CONSTRAINT PK_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, EJERCICIO))"

        Using CREAR_TABLA_TEMPORAL = New SqlClient.SqlCommand(SQL_CREAR_TABLA_TEMPORAL, trs.Connection, trs)
            CREAR_TABLA_TEMPORAL.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' ejercicio arrives as a String and SQL Server converts it to the SMALLINT column on insert.
    ''' For example, "2015" is stored as 2015, while a non-numeric string makes the insert fail.
    ''' </summary>
    Public Shared Sub INSERT(ByVal legajo As Int64, ByVal ejercicio As String, ByVal tabla As Int16)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_update = New SqlClient.SqlCommand("INSERT INTO SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS" & _
                                                        " (REGISTRO_CUIT, LEGAJO, EJERCICIO, TIPO_TABLA, F_ALTA, USUARIO)" & _
                                                        " VALUES" & _
                                                        " (@REGISTRO_CUIT, @LEGAJO, @EJERCICIO, @TIPO_TABLA, @F_ALTA, @USUARIO)", cnn)
                cmd_update.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_update.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_update.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cmd_update.Parameters.AddWithValue("@TIPO_TABLA", tabla)
                cmd_update.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd_update.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd_update.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Changes only TIPO_TABLA and the audit columns of an existing year. When no row exists for
    ''' that legajo and ejercicio, nothing is written and no error is raised, so a missing year is
    ''' never created here.
    ''' </summary>
    Public Shared Sub UDPATE(ByVal legajo As Int64, ByVal ejercicio As String, ByVal tipo_tabla As Int16)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_update = New SqlClient.SqlCommand("UPDATE SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS" & _
                                                        " SET TIPO_TABLA = @TIPO_TABLA, F_MODI = @F_MODI, USUARIO = @USUARIO" & _
                                                        " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND" & _
                                                        " LEGAJO = @LEGAJO AND" & _
                                                        " EJERCICIO = @EJERCICIO", cnn)

                cmd_update.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_update.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_update.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cmd_update.Parameters.AddWithValue("@TIPO_TABLA", tipo_tabla)
                cmd_update.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd_update.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd_update.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Deletes at most the one key row for that year. Afterwards SELECT_TIPO_TABLA falls back to
    ''' the latest earlier year, or to 1 if there is none.
    ''' </summary>
    Public Shared Sub DELET(ByVal legajo As Int64, ByVal ejercicio As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_update = New SqlClient.SqlCommand("DELETE FROM SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS" & _
                                                        " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND" & _
                                                        " LEGAJO = @LEGAJO AND" & _
                                                        " EJERCICIO = @EJERCICIO", cnn)

                cmd_update.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_update.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_update.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                cmd_update.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Because of the primary key, the count here is always 0 or 1.
    ''' </summary>
    Public Shared Function EXISTE_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS(ByVal legajo As Int64, ByVal ejercicio As String) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_exist = New SqlClient.SqlCommand("SELECT COUNT(*)" & _
                                                       " FROM SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS" & _
                                                       " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND" & _
                                                       " LEGAJO = @LEGAJO AND" & _
                                                       " EJERCICIO = @EJERCICIO", cnn)

                cmd_exist.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_exist.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_exist.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                If CType(cmd_exist.ExecuteScalar(), Integer) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using

    End Function
    ''' <summary>
    ''' Seeds the table from SJ_TABLA_LEGAJOS, copying each legajo's GANANCIAS_TABLA_DEDUCCIONES
    ''' into two rows, for years 2013 and 2014. No REGISTRO_CUIT filter applies, so every registro
    ''' is seeded at once. Legajos with a value of 1 or less get no row, which SELECT_TIPO_TABLA
    ''' reads as 1 for years from 2004. F_ALTA and USUARIO stay NULL. Both inserts share trs, so
    ''' they commit or roll back together. Running this on a table that already holds these years
    ''' fails on the primary key.
    ''' </summary>
    Public Shared Sub INICIALIZA(trs As SqlClient.SqlTransaction)

        Using cmd_update = New SqlClient.SqlCommand("INSERT SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS" & _
                                                        " (REGISTRO_CUIT, LEGAJO, EJERCICIO, TIPO_TABLA)" & _
                                                        " SELECT REGISTRO_CUIT, LEGAJO, '2013', GANANCIAS_TABLA_DEDUCCIONES" & _
                                                        " FROM SJ_TABLA_LEGAJOS" & _
                                                        " WHERE GANANCIAS_TABLA_DEDUCCIONES > 1", trs.Connection, trs)
            cmd_update.ExecuteNonQuery()
        End Using
        Using cmd_update = New SqlClient.SqlCommand("INSERT SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS" & _
                                                        " (REGISTRO_CUIT, LEGAJO, EJERCICIO, TIPO_TABLA)" & _
                                                        " SELECT REGISTRO_CUIT, LEGAJO, '2014', GANANCIAS_TABLA_DEDUCCIONES" & _
                                                        " FROM SJ_TABLA_LEGAJOS" & _
                                                        " WHERE GANANCIAS_TABLA_DEDUCCIONES > 1", trs.Connection, trs)
            cmd_update.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Takes the row with the highest EJERCICIO not above the requested one. Example: with rows
    ''' 2013→2 and 2014→3, asking for "2015" returns 3, "2013" returns 2, and "2010" finds no row
    ''' and returns 1.
    ''' </summary>
    Public Shared Function SELECT_TIPO_TABLA(ByVal legajo As Int64, ByVal ejercicio As String) As Int16

        ' This is a string comparison made before any query. With four-digit years, "2003" sorts
        ' below "2004" and yields 0, but a shorter string such as "999" sorts above "2004" and
        ' goes on to the query.
        If ejercicio < "2004" Then
            Return 0
        End If

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            ' In SQL the SMALLINT column has higher type precedence than the NVARCHAR parameter.
            ' The parameter is therefore converted, and EJERCICIO is compared as a number, not as
            ' text.
            Using cmd_update = New SqlClient.SqlCommand("SELECT TOP 1 TIPO_TABLA" & _
                                                        " FROM SJ_TABLA_LEGAJOS_TIPO_TABLA_DEDUCCION_GANANCIAS" & _
                                                        " WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND" & _
                                                        " LEGAJO = @LEGAJO AND" & _
                                                        " EJERCICIO <= @EJERCICIO ORDER BY EJERCICIO DESC", cnn)
                cmd_update.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_update.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_update.Parameters.AddWithValue("@EJERCICIO", ejercicio)
                Dim reader As SqlClient.SqlDataReader = cmd_update.ExecuteReader
                If reader.Read Then
                    ' The first column is read as Int16 to match its SMALLINT storage.
                    Return CType(reader.Item(0), Int16)
                Else
                    Return 1
                End If

            End Using

        End Using

    End Function

End Class
