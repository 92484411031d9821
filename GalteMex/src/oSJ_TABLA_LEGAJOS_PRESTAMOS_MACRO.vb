''' <summary>
''' Manages loan records per legajo in SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO, where each loan number
''' names the legajo that owes it and optionally a legajo that pays it. CREATE builds the table
''' inside a caller's transaction; the other methods each open their own connection from
''' CADENA_CONEXION_SQLSERVER. Writes address a row by REGISTRO_CUIT, legajo and loan number, which
''' is the table's primary key. The lookups SELECT_LEGAJO_DEUDOR, SELECT_LEGAJO_PAGADOR and EXISTE
''' search by loan number alone within the current registro. Long.MinValue as payer, and in INSERT
''' an unset Date, are written as NULL, and missing values read back as 0.
''' </summary>
Public Class oSJ_TABLA_LEGAJOS_PRESTAMOS_MACRO


#Region "CONSTRUCTOR DE INSTANCIA"

    ''' <summary>
    ''' The clustered primary key on (REGISTRO_CUIT, LEGAJO, NUMERO_PRESTAMO) makes a second insert
    ''' of the same loan number for the same legajo fail with a SqlException. The same number under
    ''' another legajo is still accepted.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlClient.SqlTransaction)

        Dim SQL_CREAR_TABLA_TEMPORAL As String = "CREATE TABLE SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " & _
                                                  "(REGISTRO_CUIT INTEGER, " & _
                                                   "LEGAJO BIGINT, " & _
                                                   "NUMERO_PRESTAMO NVARCHAR(10), " & _
                                                   "FECHA_ALTA DATETIME, " & _
                                                   "LEGAJO_PAGADOR BIGINT, " & _
                                                   "COMENTARIOS NVARCHAR(50), " & _
                                                   "ACTIVO BIT, " & _
                                                   "F_ALTA DATETIME, " & _
                                                   "F_MODI DATETIME, " & _
                                                   "USUARIO NVARCHAR(40), " & _
                                                   "CONSTRAINT PK_SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO PRIMARY KEY CLUSTERED (REGISTRO_CUIT, LEGAJO, NUMERO_PRESTAMO))"

        ' Table and index are both created inside trs, so they appear together only on commit.
        Using CREAR_TABLA_TEMPORAL = New SqlClient.SqlCommand(SQL_CREAR_TABLA_TEMPORAL, trs.Connection, trs)
            CREAR_TABLA_TEMPORAL.ExecuteNonQuery()
        End Using

        Using cmd_index = New SqlClient.SqlCommand("CREATE INDEX IX_SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO_LEGAJO ON SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO (REGISTRO_CUIT, LEGAJO)", trs.Connection, trs)
            cmd_index.ExecuteNonQuery()
        End Using

    End Sub

    Public Shared Sub INSERT(ByVal legajo As Int64, ByVal numero_prestamo As String, ByVal fecha_alta As Date, ByVal legajo_pagador As Int64, ByVal activo As Boolean, ByVal comentarios As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_insert = New SqlClient.SqlCommand("INSERT INTO " & _
                                                         "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " & _
                                                         "(REGISTRO_CUIT, " & _
                                                         "LEGAJO, " & _
                                                         "NUMERO_PRESTAMO, " & _
                                                         "FECHA_ALTA, " & _
                                                         "LEGAJO_PAGADOR, " & _
                                                         "ACTIVO, " & _
                                                         "COMENTARIOS, " & _
                                                         "F_ALTA, " & _
                                                         "USUARIO) " & _
                                                         "VALUES " & _
                                                         "(@REGISTRO_CUIT, " & _
                                                         "@LEGAJO, " & _
                                                         "@NUMERO_PRESTAMO, " & _
                                                         "@FECHA_ALTA, " & _
                                                         "@LEGAJO_PAGADOR, " & _
                                                         "@ACTIVO, " & _
                                                         "@COMENTARIOS, " & _
                                                         "@F_ALTA, " & _
                                                         "@USUARIO)", cnn)

                cmd_insert.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_insert.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_insert.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)

                ' Comparing a Date with Nothing tests it against the default Date (year 1, January
                ' 1), which DATETIME cannot hold. Such an unset date is stored as NULL instead.
                If fecha_alta <> Nothing Then
                    cmd_insert.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)
                Else
                    cmd_insert.Parameters.AddWithValue("@FECHA_ALTA", DBNull.Value)
                End If

                ' Long.MinValue marks "no paying legajo" and becomes NULL; any other value, 0
                ' included, is stored as it is.
                If Not legajo_pagador = Long.MinValue Then
                    cmd_insert.Parameters.AddWithValue("@LEGAJO_PAGADOR", legajo_pagador)
                Else
                    cmd_insert.Parameters.AddWithValue("@LEGAJO_PAGADOR", DBNull.Value)
                End If

                cmd_insert.Parameters.AddWithValue("@ACTIVO", activo)
                cmd_insert.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_ALTA takes the insert time; F_MODI stays NULL until UPDATE fills it.
                cmd_insert.Parameters.AddWithValue("@F_ALTA", Date.Now)
                cmd_insert.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd_insert.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Overwrites the non-key columns of the loan identified by legajo and numero_prestamo. The key
    ''' columns cannot be changed here, and when no row matches, nothing changes and no error is
    ''' raised.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal legajo As Int64, ByVal numero_prestamo As String, ByVal fecha_alta As Date, ByVal legajo_pagador As Int64, ByVal activo As Boolean, ByVal comentarios As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_update = New SqlClient.SqlCommand("UPDATE " & _
                                                         "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " & _
                                                         "SET FECHA_ALTA = @FECHA_ALTA, " & _
                                                         "LEGAJO_PAGADOR = @LEGAJO_PAGADOR, " & _
                                                         "ACTIVO = @ACTIVO, " & _
                                                         "COMENTARIOS = @COMENTARIOS, " & _
                                                         "F_MODI = @F_MODI, " & _
                                                         "USUARIO = @USUARIO " & _
                                                         "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                         "AND LEGAJO = @LEGAJO " & _
                                                         "AND NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnn)

                cmd_update.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_update.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_update.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                ' Unlike INSERT, an unset Date is not turned into NULL here, so fecha_alta is
                ' bound exactly as passed.
                cmd_update.Parameters.AddWithValue("@FECHA_ALTA", fecha_alta)

                ' Same Long.MinValue-to-NULL rule as INSERT, so passing Long.MinValue clears a
                ' stored payer.
                If Not legajo_pagador = Long.MinValue Then
                    cmd_update.Parameters.AddWithValue("@LEGAJO_PAGADOR", legajo_pagador)
                Else
                    cmd_update.Parameters.AddWithValue("@LEGAJO_PAGADOR", DBNull.Value)
                End If

                cmd_update.Parameters.AddWithValue("ACTIVO", activo)
                cmd_update.Parameters.AddWithValue("@COMENTARIOS", comentarios)
                ' F_MODI keeps the full time of the change.
                cmd_update.Parameters.AddWithValue("@F_MODI", Date.Now)
                cmd_update.Parameters.AddWithValue("@USUARIO", USUARIO)
                cmd_update.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Removes the single row the primary key allows for this legajo and loan number. SQL Server
    ''' accepts DELETE followed directly by the table name, without FROM.
    ''' </summary>
    Public Shared Sub DELETE(ByVal legajo As Int64, ByVal numero_prestamo As String)

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()
            Using cmd_delete = New SqlClient.SqlCommand("DELETE SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " & _
                                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                        "AND LEGAJO = @LEGAJO " & _
                                                        "AND NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnn)
                cmd_delete.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_delete.Parameters.AddWithValue("@LEGAJO", legajo)
                cmd_delete.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                cmd_delete.ExecuteNonQuery()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Returns the LEGAJO of a row holding this loan number in the current registro. The search
    ''' ignores legajo, so when several legajos share the number, whichever row is read first wins,
    ''' in no guaranteed order. With no match, Nothing converts to 0 for Int64, so callers cannot
    ''' tell a missing loan from a stored legajo 0.
    ''' </summary>
    Public Shared Function SELECT_LEGAJO_DEUDOR(ByVal numero_prestamo As String) As Int64

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd_lista = New SqlClient.SqlCommand("SELECT * " & _
                                                       "FROM " & _
                                                       "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " & _
                                                       "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                       "AND NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnn)

                cmd_lista.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_lista.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                Dim reader As SqlClient.SqlDataReader = cmd_lista.ExecuteReader
                ' Only the first row is read; any further rows with the same number are ignored.
                If reader.Read Then
                    SELECT_LEGAJO_DEUDOR = CType(reader.Item("legajo"), Int64)
                Else
                    SELECT_LEGAJO_DEUDOR = Nothing
                End If
                reader.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Runs the same search as SELECT_LEGAJO_DEUDOR but returns LEGAJO_PAGADOR. A missing row and a
    ''' NULL payer (stored from Long.MinValue) both yield 0, so the two cases look the same to
    ''' callers.
    ''' </summary>
    Public Shared Function SELECT_LEGAJO_PAGADOR(ByVal numero_prestamo As String) As Int64

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using cmd_lista = New SqlClient.SqlCommand("SELECT * " & _
                                                       "FROM " & _
                                                       "SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " & _
                                                       "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                       "AND NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnn)

                cmd_lista.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd_lista.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                Dim reader As SqlClient.SqlDataReader = cmd_lista.ExecuteReader
                If reader.Read Then
                    ' The DBNull check is needed because converting DBNull to Int64 with CType
                    ' throws InvalidCastException.
                    If Not IsDBNull(reader.Item("legajo_pagador")) Then
                        SELECT_LEGAJO_PAGADOR = CType(reader.Item("legajo_pagador"), Int64)
                    Else
                        SELECT_LEGAJO_PAGADOR = Nothing
                    End If
                Else
                    SELECT_LEGAJO_PAGADOR = Nothing
                End If
                reader.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' True when any legajo in the current registro holds this loan number. That is a wider scope
    ''' than the primary key, so a number EXISTE reports as taken can still be inserted for a
    ''' different legajo.
    ''' </summary>
    Public Shared Function EXISTE(ByVal numero_prestamo As String) As Boolean

        Using cnn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cnn.Open()

            Using Cmd_insert = New SqlClient.SqlCommand("SELECT COUNT(*) " & _
                                                    "FROM SJ_TABLA_LEGAJOS_PRESTAMOS_MACRO " & _
                                                    "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " & _
                                                    "AND NUMERO_PRESTAMO = @NUMERO_PRESTAMO", cnn)
                Cmd_insert.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                Cmd_insert.Parameters.AddWithValue("@NUMERO_PRESTAMO", numero_prestamo)
                ' COUNT(*) comes back as a boxed Integer, and CType widens it to Int64.
                Dim i As Int64 = CType(Cmd_insert.ExecuteScalar, Int64)
                If i > 0 Then
                    EXISTE = True
                Else
                    EXISTE = False
                End If

            End Using
        End Using

    End Function


#End Region

End Class
