' Manages the LI_TABLA_CONCEPTOS SQL Server table: it creates the table and its foreign keys,
' inserts, updates and deletes rows, and reads single columns or all rows. Every row operation is
' scoped by the shared REGISTRO_CUIT value together with a CODIGO, which matches the table's
' composite primary key. Schema and write methods run on the caller's SqlTransaction and its
' connection, so the caller decides whether to commit or roll back. The read methods open their
' own connection from CADENA_CONEXION_SQLSERVER. CREATE must run before CREATE_RELATIONS. Optional
' columns use sentinels in both directions: Integer.MinValue for the activity record and the Nulo
' enum members for the fiscal types stand for SQL NULL.
Imports System.Data.SqlClient

Public Class oLI_TABLA_CONCEPTOS

    ''' <summary>
    ''' Adds the description of each referenced lookup row. The LEFT JOINs keep concepts whose type
    ''' or activity is NULL or unmatched, with NULL in the matching DESCRIPCION_ column. The
    ''' activity join matches on both REGISTRO_CUIT and REGISTRO, like the composite foreign key, so
    ''' an activity number resolves only within the same CUIT. The text has no WHERE clause, so rows
    ''' of every REGISTRO_CUIT come back unless a caller appends one.
    ''' </summary>
    Public Shared SQL As String = "SELECT LI_TABLA_CONCEPTOS.*, LI_TABLA_ACTIVIDADES.DESCRIPCION AS DESCRIPCION_ACTIVIDAD, LI_TIPOS_DEBITO_FISCAL_IVA.DESCRIPCION AS DESCRIPCION_TIPO_DEBITO_FISCAL_IVA, LI_TIPOS_CREDITO_FISCAL_IVA.DESCRIPCION AS DESCRIPCION_TIPO_CREDITO_FISCAL_IVA, LI_TIPOS_PORCENTAJE_IVA.DESCRIPCION AS DESCRIPCION_TIPO_PORCENTAJE_IVA FROM LI_TABLA_CONCEPTOS LEFT JOIN LI_TIPOS_PORCENTAJE_IVA ON LI_TIPOS_PORCENTAJE_IVA.TIPO = LI_TABLA_CONCEPTOS.TIPO_PORCENTAJE_IVA LEFT JOIN LI_TIPOS_DEBITO_FISCAL_IVA ON LI_TIPOS_DEBITO_FISCAL_IVA.TIPO = LI_TABLA_CONCEPTOS.TIPO_DEBITO_FISCAL_IVA LEFT JOIN LI_TIPOS_CREDITO_FISCAL_IVA ON LI_TIPOS_CREDITO_FISCAL_IVA.TIPO = LI_TABLA_CONCEPTOS.TIPO_CREDITO_FISCAL_IVA LEFT JOIN LI_TABLA_ACTIVIDADES ON LI_TABLA_ACTIVIDADES.REGISTRO_CUIT = LI_TABLA_CONCEPTOS.REGISTRO_CUIT AND LI_TABLA_ACTIVIDADES.REGISTRO = LI_TABLA_CONCEPTOS.REGISTRO_ACTIVIDAD"

    ''' <summary>
    ''' Creates the table inside the caller's transaction. The clustered primary key (REGISTRO_CUIT,
    ''' CODIGO) makes a code unique only per CUIT, so the same code can exist under different CUITs.
    ''' Foreign keys are added separately by CREATE_RELATIONS. If the table already exists, the
    ''' server raises a SqlException.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)

        Dim sql As String = "CREATE TABLE LI_TABLA_CONCEPTOS (REGISTRO_CUIT INTEGER NOT NULL, CODIGO NVARCHAR(12) NOT NULL, DESCRIPCION NVARCHAR(100), TIPO_PORCENTAJE_IVA TINYINT, REGISTRO_ACTIVIDAD INT, TIPO_DEBITO_FISCAL_IVA TINYINT, TIPO_CREDITO_FISCAL_IVA TINYINT, CUENTA_COMPRAS NVARCHAR(14), CUENTA_VENTAS NVARCHAR(14), F_ALTA DATETIME, F_MODI DATETIME, USUARIO NVARCHAR(30), CONSTRAINT PK_LI_TABLA_CONCEPTOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, CODIGO))"

        Using cmd As New SqlCommand(sql, trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Recreates the four foreign keys. DELETE_RELATIONS runs first so that a repeated call does
    ''' not fail on constraint names that already exist. WITH NOCHECK adds each constraint without
    ''' validating rows already in the table, so existing unmatched values stay, while later inserts
    ''' and updates are checked. The referenced lookup and activity tables must already exist with
    ''' the referenced keys.
    ''' </summary>
    Public Shared Sub CREATE_RELATIONS(ByVal trs As SqlTransaction)

        DELETE_RELATIONS(trs)

        'FK_LI_TABLA_CONCEPTOS_LI_TIPOS_DEBITO_FISCAL
        Using cmd As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS WITH NOCHECK ADD CONSTRAINT FK_LI_TABLA_CONCEPTOS_LI_TIPOS_DEBITO_FISCAL FOREIGN KEY(TIPO_DEBITO_FISCAL_IVA) REFERENCES LI_TIPOS_DEBITO_FISCAL_IVA (TIPO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'FK_LI_TABLA_CONCEPTOS_LI_TIPOS_CREDITO_FISCAL
        Using cmd As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS WITH NOCHECK ADD CONSTRAINT [FK_LI_TABLA_CONCEPTOS_LI_TIPOS_CREDITO_FISCAL] FOREIGN KEY([TIPO_CREDITO_FISCAL_IVA])REFERENCES LI_TIPOS_CREDITO_FISCAL_IVA (TIPO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'FK_LI_TABLA_CONCEPTOS_LI_TIPOS_PORCENTAJE_IVA
        Using cmd As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS WITH NOCHECK ADD CONSTRAINT FK_LI_TABLA_CONCEPTOS_LI_TIPOS_PORCENTAJE_IVA FOREIGN KEY(TIPO_PORCENTAJE_IVA)REFERENCES LI_TIPOS_PORCENTAJE_IVA(TIPO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

        'FK_LI_TABLA_CONCEPTOS_LI_TABLA_ACTIVIDADES
        Using cmd As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS WITH NOCHECK ADD CONSTRAINT FK_LI_TABLA_CONCEPTOS_LI_TABLA_ACTIVIDADES FOREIGN KEY(REGISTRO_CUIT, REGISTRO_ACTIVIDAD)REFERENCES LI_TABLA_ACTIVIDADES(REGISTRO_CUIT, REGISTRO)", trs.Connection, trs)
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Drops each of the four foreign keys only when oSQLServerManagement.FOREIGN_KEY_EXISTE
    ''' reports it, so the method works whether none, some or all of them exist. An exception from a
    ''' drop is caught and discarded, and the method moves on to the next constraint.
    ''' </summary>
    Public Shared Sub DELETE_RELATIONS(ByVal trs As SqlTransaction)

        'FK_LI_TABLA_CONCEPTOS_LI_TIPOS_CREDITO_FISCAL
        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_CONCEPTOS_LI_TIPOS_CREDITO_FISCAL") Then
            Try
                Using cmd As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS DROP CONSTRAINT FK_LI_TABLA_CONCEPTOS_LI_TIPOS_CREDITO_FISCAL", trs.Connection, trs)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception

            End Try
        End If

        'FK_LI_TABLA_CONCEPTOS_LI_TIPOS_DEBITO_FISCAL
        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_CONCEPTOS_LI_TIPOS_DEBITO_FISCAL") Then
            Try
                Using cmd As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS DROP CONSTRAINT FK_LI_TABLA_CONCEPTOS_LI_TIPOS_DEBITO_FISCAL", trs.Connection, trs)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception

            End Try
        End If

        'FK_LI_TABLA_CONCEPTOS_LI_TIPOS_PORCENTAJE_IVA
        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_CONCEPTOS_LI_TIPOS_PORCENTAJE_IVA") Then
            Try
                Using cmd As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS DROP CONSTRAINT FK_LI_TABLA_CONCEPTOS_LI_TIPOS_PORCENTAJE_IVA", trs.Connection, trs)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception

            End Try
        End If


        'FK_LI_TABLA_CONCEPTOS_LI_TABLA_ACTIVIDADES
        If oSQLServerManagement.FOREIGN_KEY_EXISTE(trs, "FK_LI_TABLA_CONCEPTOS_LI_TABLA_ACTIVIDADES") Then
            Try
                Using cmd As New SqlCommand("ALTER TABLE LI_TABLA_CONCEPTOS DROP CONSTRAINT FK_LI_TABLA_CONCEPTOS_LI_TABLA_ACTIVIDADES", trs.Connection, trs)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Inserts one concept for the shared REGISTRO_CUIT. It stamps F_ALTA with the local Date.Now
    ''' and takes USUARIO from the shared value; F_MODI stays NULL until UPDATE sets it.
    ''' tipo_porcentaje_iva is always written, while the activity and the two fiscal types turn
    ''' their sentinels into NULL. A duplicate codigo under the same CUIT breaks the primary key and
    ''' throws a SqlException.
    ''' </summary>
    Public Shared Sub INSERT(ByVal trs As SqlTransaction, ByVal codigo As String, ByVal descripcion As String, ByVal tipo_porcentaje_iva As LI_TiposPorcentajeIVAENUM, ByVal registro_actividad As Integer, ByVal tipo_debito_fiscal_iva As LI_TiposDebitoFiscalIVAENUM, ByVal tipo_credito_fiscal_iva As LI_TiposCreditoFiscalIVAENUM, ByVal cuenta_compras As String, ByVal cuenta_ventas As String)

        Dim sql As String = "INSERT INTO LI_TABLA_CONCEPTOS (REGISTRO_CUIT, CODIGO, DESCRIPCION, TIPO_PORCENTAJE_IVA, REGISTRO_ACTIVIDAD, TIPO_DEBITO_FISCAL_IVA, TIPO_CREDITO_FISCAL_IVA, CUENTA_COMPRAS, CUENTA_VENTAS, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @CODIGO, @DESCRIPCION, @TIPO_PORCENTAJE_IVA, @REGISTRO_ACTIVIDAD, @TIPO_DEBITO_FISCAL_IVA, @TIPO_CREDITO_FISCAL_IVA, @CUENTA_COMPRAS, @CUENTA_VENTAS, @F_ALTA, @USUARIO)"

        Using cmd As New SqlCommand(sql, trs.Connection, trs)

            ' REGISTRO_CUIT comes from the shared value, not from an argument, so the new concept
            ' is filed under the current CUIT.
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' codigo, descripcion and the account strings are passed as given. A parameter whose
            ' value is Nothing is not sent, and the command then fails, so callers must pass
            ' strings, even empty ones.
            cmd.Parameters.AddWithValue("@CODIGO", codigo)
            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@TIPO_PORCENTAJE_IVA", tipo_porcentaje_iva)

            ' Integer.MinValue (-2147483648) means no activity and is written as NULL.
            ' SELECT_REGISTRO_ACTIVIDAD turns NULL back into Integer.MinValue, so the sentinel
            ' survives a round trip.
            If registro_actividad <> Integer.MinValue Then
                cmd.Parameters.AddWithValue("@REGISTRO_ACTIVIDAD", registro_actividad)
            Else
                cmd.Parameters.AddWithValue("@REGISTRO_ACTIVIDAD", DBNull.Value)
            End If

            ' Nulo stands for no debit type and is stored as NULL; any other member is stored as
            ' its value. SELECT_TIPO_DEBITO_FISCAL_IVA turns NULL back into Nulo.
            If tipo_debito_fiscal_iva <> LI_TiposDebitoFiscalIVAENUM.Nulo Then
                cmd.Parameters.AddWithValue("@TIPO_DEBITO_FISCAL_IVA", tipo_debito_fiscal_iva)
            Else
                cmd.Parameters.AddWithValue("@TIPO_DEBITO_FISCAL_IVA", DBNull.Value)
            End If

            ' Uses the same mapping for the credit type. On the way back,
            ' SELECT_TIPO_CREDITO_FISCAL_IVA returns a Byte and turns NULL into 0, not Nulo.
            If tipo_credito_fiscal_iva <> LI_TiposCreditoFiscalIVAENUM.Nulo Then
                cmd.Parameters.AddWithValue("@TIPO_CREDITO_FISCAL_IVA", tipo_credito_fiscal_iva)
            Else
                cmd.Parameters.AddWithValue("@TIPO_CREDITO_FISCAL_IVA", DBNull.Value)
            End If

            cmd.Parameters.AddWithValue("@CUENTA_COMPRAS", cuenta_compras)
            cmd.Parameters.AddWithValue("@CUENTA_VENTAS", cuenta_ventas)
            cmd.Parameters.AddWithValue("@F_ALTA", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)

            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Overwrites every editable column of the row keyed by the shared REGISTRO_CUIT and codigo. It
    ''' stamps F_MODI, replaces USUARIO and leaves F_ALTA as it was. Here tipo_porcentaje_iva is a
    ''' Byte, while INSERT takes the enum. If no row matches, nothing changes and no error is
    ''' raised, because the affected-row count from ExecuteNonQuery is discarded.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal trs As SqlTransaction, ByVal codigo As String, ByVal descripcion As String, ByVal tipo_porcentaje_iva As Byte, ByVal registro_actividad As Integer, ByVal tipo_debito_fiscal_iva As LI_TiposDebitoFiscalIVAENUM, ByVal tipo_credito_fiscal_iva As LI_TiposCreditoFiscalIVAENUM, ByVal cuenta_compras As String, ByVal cuenta_ventas As String)

        Using cmd As New SqlCommand("UPDATE LI_TABLA_CONCEPTOS SET DESCRIPCION = @DESCRIPCION, TIPO_PORCENTAJE_IVA = @TIPO_PORCENTAJE_IVA, REGISTRO_ACTIVIDAD = @REGISTRO_ACTIVIDAD, TIPO_DEBITO_FISCAL_IVA = @TIPO_DEBITO_FISCAL_IVA, TIPO_CREDITO_FISCAL_IVA = @TIPO_CREDITO_FISCAL_IVA, CUENTA_COMPRAS = @CUENTA_COMPRAS, CUENTA_VENTAS = @CUENTA_VENTAS, F_MODI = @F_MODI, USUARIO = @USUARIO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", trs.Connection, trs)

            cmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            cmd.Parameters.AddWithValue("@TIPO_PORCENTAJE_IVA", tipo_porcentaje_iva)

            ' Uses the same sentinel mapping as INSERT, so an edit can clear the activity and the
            ' fiscal types back to NULL.
            If registro_actividad <> Integer.MinValue Then
                cmd.Parameters.AddWithValue("@REGISTRO_ACTIVIDAD", registro_actividad)
            Else
                cmd.Parameters.AddWithValue("@REGISTRO_ACTIVIDAD", DBNull.Value)
            End If

            If tipo_debito_fiscal_iva <> LI_TiposDebitoFiscalIVAENUM.Nulo Then
                cmd.Parameters.AddWithValue("@TIPO_DEBITO_FISCAL_IVA", tipo_debito_fiscal_iva)
            Else
                cmd.Parameters.AddWithValue("@TIPO_DEBITO_FISCAL_IVA", DBNull.Value)
            End If

            If tipo_credito_fiscal_iva <> LI_TiposCreditoFiscalIVAENUM.Nulo Then
                cmd.Parameters.AddWithValue("@TIPO_CREDITO_FISCAL_IVA", tipo_credito_fiscal_iva)
            Else
                cmd.Parameters.AddWithValue("@TIPO_CREDITO_FISCAL_IVA", DBNull.Value)
            End If

            cmd.Parameters.AddWithValue("@CUENTA_COMPRAS", cuenta_compras)
            cmd.Parameters.AddWithValue("@CUENTA_VENTAS", cuenta_ventas)
            cmd.Parameters.AddWithValue("@F_MODI", Date.Now)
            cmd.Parameters.AddWithValue("@USUARIO", USUARIO)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            ' A Nothing codigo becomes an empty string so that the parameter is still sent. It
            ' then matches only a row whose CODIGO is empty.
            cmd.Parameters.AddWithValue("@CODIGO", If(codigo, ""))

            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Deletes the concept keyed by the shared REGISTRO_CUIT and codigo. When no row matches,
    ''' nothing is deleted and no error is raised. A Nothing codigo is sent as an empty string.
    ''' </summary>
    Public Shared Sub DELETE(ByVal trs As SqlTransaction, ByVal codigo As String)

        Using cmd As New SqlCommand("DELETE FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@CODIGO", If(codigo, ""))
            cmd.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Opens its own connection, outside any transaction the caller holds, and counts the rows for
    ''' the key. Because of the composite primary key the count is 0 or 1. A Nothing codigo is sent
    ''' as an empty string.
    ''' </summary>
    Public Shared Function EXISTE(ByVal codigo As String) As Boolean

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            Using cmd As New SqlCommand("SELECT COUNT(*) FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", con)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", If(codigo, ""))

                If CInt(cmd.ExecuteScalar) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using

        End Using

    End Function

    ''' <summary>
    ''' Reads one column by key on a new connection. A missing row gives an empty string. A NULL
    ''' DESCRIPCION also gives an empty string, because DBNull.ToString returns one, so the result
    ''' cannot tell the two cases apart; EXISTE can.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal codigo As String) As String

        Dim result As String

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            Using cmd As New SqlCommand("SELECT DESCRIPCION FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", con)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", If(codigo, ""))

                Dim dr As SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    result = dr.Item(0).ToString
                Else
                    result = ""
                End If
                ' The reader is not in a Using block, so it is closed here before the command and
                ' the connection are disposed.
                dr.Close()

            End Using

        End Using

        Return result

    End Function

    ''' <summary>
    ''' Follows the SELECT_DESCRIPCION pattern: an empty string comes back both for a missing row
    ''' and for a NULL CUENTA_VENTAS.
    ''' </summary>
    Public Shared Function SELECT_CUENTA_VENTAS(ByVal codigo As String) As String

        Dim result As String

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            Using cmd As New SqlCommand("SELECT CUENTA_VENTAS FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", con)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", If(codigo, ""))

                Dim dr As SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    result = dr.Item(0).ToString
                Else
                    result = ""
                End If
                dr.Close()

            End Using

        End Using

        Return result

    End Function

    ''' <summary>
    ''' Follows the same pattern for CUENTA_COMPRAS: an empty string means either no row or a NULL
    ''' account.
    ''' </summary>
    Public Shared Function SELECT_CUENTA_COMPRAS(ByVal codigo As String) As String

        Dim result As String

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            Using cmd As New SqlCommand("SELECT CUENTA_COMPRAS FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", con)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", If(codigo, ""))

                Dim dr As SqlDataReader = cmd.ExecuteReader
                If dr.Read Then
                    result = dr.Item(0).ToString
                Else
                    result = ""
                End If
                dr.Close()

            End Using

        End Using

        Return result

    End Function

    ''' <summary>
    ''' Needs an existing row with a non-NULL value. With no row, dr.Item(0) throws after Read
    ''' returns False, and with NULL, CByte of DBNull throws an InvalidCastException. The stored
    ''' byte is cast straight to the enum, with no check that it names a defined member.
    ''' </summary>
    Public Shared Function SELECT_TIPO_PORCENTAJE_IVA(ByVal codigo As String) As LI_TiposPorcentajeIVAENUM

        Dim result As LI_TiposPorcentajeIVAENUM

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            Using cmd As New SqlCommand("SELECT TIPO_PORCENTAJE_IVA FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", con)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", If(codigo, ""))

                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()
                result = CType(CByte(dr.Item(0)), LI_TiposPorcentajeIVAENUM)
                dr.Close()

            End Using

        End Using

        Return result

    End Function

    ''' <summary>
    ''' ExecuteScalar gives Nothing when no row matches and DBNull.Value when the column is NULL.
    ''' Both become Integer.MinValue, the same sentinel that INSERT and UPDATE write as NULL. codigo
    ''' is sent as given, without the empty-string substitution that the other readers use.
    ''' </summary>
    Public Shared Function SELECT_REGISTRO_ACTIVIDAD(ByVal codigo As String) As Integer

        Dim result As Object

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            Using cmd As New SqlCommand("SELECT REGISTRO_ACTIVIDAD FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", con)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)

                result = cmd.ExecuteScalar()

            End Using

        End Using

        ' For example, a concept inserted with registro_actividad = Integer.MinValue stores NULL,
        ' ExecuteScalar returns DBNull.Value, and the caller gets Integer.MinValue back; a stored
        ' 7 comes back as 7.
        If result Is DBNull.Value Or result Is Nothing Then
            Return Integer.MinValue
        Else
            Return CInt(result)
        End If

    End Function

    Public Shared Function SELECT_TIPO_DEBITO_FISCAL_IVA(ByVal codigo As String) As LI_TiposDebitoFiscalIVAENUM

        Dim result As Object

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            Using cmd As New SqlCommand("SELECT TIPO_DEBITO_FISCAL_IVA FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", con)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)

                result = cmd.ExecuteScalar()

            End Using

        End Using

        ' NULL becomes Nulo. When no row matches, ExecuteScalar returns Nothing, which passes this
        ' DBNull test, and CByte(Nothing) yields 0, so the result is the enum value 0 rather than
        ' Nulo.
        If result IsNot DBNull.Value Then
            Return CType(CByte(result), LI_TiposDebitoFiscalIVAENUM)
        Else
            Return LI_TiposDebitoFiscalIVAENUM.Nulo
        End If

    End Function

    ''' <summary>
    ''' Returns the raw Byte rather than the enum. NULL gives 0, and a missing row also gives 0
    ''' because CByte(Nothing) is 0, so 0 covers both cases. codigo is sent as given.
    ''' </summary>
    Public Shared Function SELECT_TIPO_CREDITO_FISCAL_IVA(ByVal codigo As String) As Byte

        Dim result As Object

        Using con As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            con.Open()

            Using cmd As New SqlCommand("SELECT TIPO_CREDITO_FISCAL_IVA FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND CODIGO = @CODIGO", con)

                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@CODIGO", codigo)

                result = cmd.ExecuteScalar()

            End Using

        End Using

        If result IsNot DBNull.Value Then
            Return CByte(result)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Fills a DataTable with the raw columns of every concept under the shared REGISTRO_CUIT,
    ''' without the lookup descriptions of the shared SQL query. The adapter opens and closes its
    ''' own connection during Fill. With no rows, the table comes back empty but with its columns
    ''' defined.
    ''' </summary>
    Public Shared Function SELECT_ALL() As DataTable

        Dim result As New DataTable

        Using da As New SqlDataAdapter("SELECT * FROM LI_TABLA_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT", CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)

            da.Fill(result)

        End Using

        Return result
    End Function

End Class
