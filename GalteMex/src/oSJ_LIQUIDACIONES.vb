' Keeps the SJ_LIQUIDACIONES table, whose rows are keyed by REGISTRO_CUIT, year, month and a
' sequence number within that month. CREATE and INSERT run inside a SqlTransaction the caller
' owns, and INSERT returns the sequence number it assigned through its ByRef argument. The other
' members each open their own connection from CADENA_CONEXION_SQLSERVER and run one statement.
' Every statement after CREATE filters or fills REGISTRO_CUIT from the shared value of that name,
' so all reads and writes stay inside the current registro. The default Date value (#12:00:00 AM#)
' stands for "no date": it is written as NULL, and the date readers turn NULL back into it.
Imports System.Data.SqlClient
Imports Melrilia_Encripta_Lib

Public Class oSJ_LIQUIDACIONES

    ''' <summary>
    ''' Runs the DDL on the transaction's own connection, so the new table commits or rolls back
    ''' with the rest of the caller's work. SQL Server raises an error if the table already exists.
    ''' </summary>
    Public Shared Sub CREATE(ByVal trs As SqlTransaction)
        Dim sentencia As String

        ' The clustered primary key on the four columns makes LIQUIDACION a counter inside one
        ' registro, year and month, not a global id. INSERT numbers new rows to fit this key.
        sentencia = "CREATE TABLE SJ_LIQUIDACIONES (REGISTRO_CUIT INT NOT NULL, " _
            & "ANIO SMALLINT NOT NULL, " _
            & "MES SMALLINT NOT NULL, " _
            & "LIQUIDACION SMALLINT NOT NULL, " _
            & "DESCRIPCION NVARCHAR(40), " _
            & "TIPO_LIQUIDACION NVARCHAR(50), " _
            & "GRUPO_LEGAJOS NVARCHAR(50), " _
            & "COMENTARIOS NVARCHAR(MAX), " _
            & "FECHA_RETENCION DATETIME, " _
            & "LUGAR_RETENCION NVARCHAR(40), " _
            & "FECHA_DESDE DATETIME, " _
            & "FECHA_HASTA DATETIME, " _
            & "CLASE SMALLINT, " _
            & "FECHA_LIQUIDACION DATETIME, " _
            & "FECHA_PAGO DATETIME, " _
            & "CERRADO BIT, " _
            & "F_ALTA DATETIME, " _
            & "F_MODI DATETIME, " _
            & "USUARIO NVARCHAR(30), " _
            & "CONSTRAINT PK_SJ_LIQUIDACIONES PRIMARY KEY CLUSTERED " _
              & "(REGISTRO_CUIT, ANIO, MES, LIQUIDACION))"

        Using cmmd As SqlCommand = New SqlCommand(sentencia, trs.Connection, trs)
            cmmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' trs must be open and uncommitted. Any value passed in liquidacion is ignored and replaced by
    ''' the number the new row received, so callers read it back after the call.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction,
    ByVal anio As Int16, ByVal mes As Int16, ByRef liquidacion As Int16,
    ByVal descripcion As String,
    ByVal fecha_liquidacion As Date,
    ByVal tipo_liquidacion As String,
    ByVal grupo_legajos As String,
    ByVal fecha_retencion As Date, ByVal lugar_retencion As String,
    ByVal comentarios As String,
    ByVal cerrado As Boolean,
    ByVal clase As Int16,
    ByVal fecha_desde As Date, ByVal fecha_hasta As Date, ByVal fecha_pago As Date)

        Dim sentencia As String

        ' UPDLOCK with HOLDLOCK keeps the scanned key range locked until trs ends. A second INSERT
        ' for the same registro and month then waits here instead of reading the same MAX and
        ' colliding on the primary key.
        Using cm As SqlCommand = New SqlCommand("SELECT MAX(LIQUIDACION) FROM SJ_LIQUIDACIONES WITH (UPDLOCK, HOLDLOCK) WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES", trs.Connection, trs)
            cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cm.Parameters.AddWithValue("@ANIO", anio)
            cm.Parameters.AddWithValue("@MES", mes)
            Dim dr As SqlDataReader = cm.ExecuteReader
            ' An aggregate with no GROUP BY returns exactly one row, so Read succeeds even when
            ' the month is empty; in that case the MAX value is NULL.
            dr.Read()
            ' Example: rows 1 and 2 already exist, so MAX is 2 and the new row gets 3; an empty
            ' month gets 1. A MAX of 32767 cannot fit in the Int16 once 1 is added, so the
            ' assignment throws.
            If Not IsDBNull(dr(0)) Then
                liquidacion = Convert.ToInt16(dr(0)) + 1
            Else
                liquidacion = 1
            End If
            ' The reader is closed before the INSERT command runs on the same connection, because
            ' one connection without MARS allows only one open reader at a time.
            dr.Close()
        End Using

        ' F_ALTA and USUARIO are set only here. F_MODI is not in the column list, so new rows keep
        ' it NULL.
        sentencia = "INSERT INTO SJ_LIQUIDACIONES (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, DESCRIPCION, FECHA_LIQUIDACION, TIPO_LIQUIDACION, GRUPO_LEGAJOS, FECHA_RETENCION, LUGAR_RETENCION, COMENTARIOS, CERRADO, CLASE, FECHA_DESDE, FECHA_HASTA, FECHA_PAGO, F_ALTA, USUARIO) VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @DESCRIPCION, @FECHA_LIQUIDACION, @TIPO_LIQUIDACION, @GRUPO_LEGAJOS, @FECHA_RETENCION, @LUGAR_RETENCION, @COMENTARIOS, @CERRADO, @CLASE, @FECHA_DESDE, @FECHA_HASTA, @FECHA_PAGO, @F_ALTA, @USUARIO)"

        Using cmmd As SqlCommand = New SqlCommand(sentencia, trs.Connection, trs)

            cmmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmmd.Parameters.AddWithValue("@ANIO", anio)
            cmmd.Parameters.AddWithValue("@MES", mes)
            cmmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

            cmmd.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            ' The default Date becomes NULL instead of the year 1, which SQL Server's DATETIME
            ' cannot hold because its range starts in 1753.
            If fecha_liquidacion <> #12:00:00 AM# Then
                cmmd.Parameters.AddWithValue("@FECHA_LIQUIDACION", fecha_liquidacion)
            Else
                cmmd.Parameters.AddWithValue("@FECHA_LIQUIDACION", DBNull.Value)
            End If
            cmmd.Parameters.AddWithValue("@TIPO_LIQUIDACION", tipo_liquidacion)
            cmmd.Parameters.AddWithValue("@GRUPO_LEGAJOS", grupo_legajos)
            cmmd.Parameters.AddWithValue("@COMENTARIOS", comentarios)
            cmmd.Parameters.AddWithValue("@CERRADO", cerrado)
            If fecha_retencion <> #12:00:00 AM# Then
                cmmd.Parameters.AddWithValue("@FECHA_RETENCION", fecha_retencion)
            Else
                cmmd.Parameters.AddWithValue("@FECHA_RETENCION", DBNull.Value)
            End If
            cmmd.Parameters.AddWithValue("@LUGAR_RETENCION", lugar_retencion)

            cmmd.Parameters.AddWithValue("@CLASE", clase)

            ' FECHA_DESDE and FECHA_HASTA are stored only when fecha_liquidacion is set. Otherwise
            ' both are written as NULL, whatever values were passed in.
            If fecha_liquidacion <> #12:00:00 AM# Then
                cmmd.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
                cmmd.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
            Else
                cmmd.Parameters.AddWithValue("@FECHA_DESDE", DBNull.Value)
                cmmd.Parameters.AddWithValue("@FECHA_HASTA", DBNull.Value)
            End If
            If fecha_pago <> #12:00:00 AM# Then
                cmmd.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
            Else
                cmmd.Parameters.AddWithValue("@FECHA_PAGO", DBNull.Value)
            End If

            ' The insert time comes from the client machine's local clock, not from the server.
            cmmd.Parameters.AddWithValue("@F_ALTA", DateTime.Now)
            cmmd.Parameters.AddWithValue("@USUARIO", USUARIO)

            cmmd.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Rewrites every editable column of one row on a fresh connection, outside any transaction.
    ''' The key columns, F_ALTA, F_MODI and USUARIO are left unchanged. A key with no matching row
    ''' affects nothing and raises no error.
    ''' </summary>
    Public Shared Sub UPDATE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16,
                        ByVal descripcion As String,
                        ByVal fecha_liquidacion As Date,
                        ByVal tipo_liquidacion As String,
                        ByVal grupo_legajos As String,
                        ByVal fecha_retencion As Date, ByVal lugar_retencion As String,
                        ByVal comentarios As String,
                        ByVal cerrado As Boolean,
                        ByVal clase As Int32,
                        ByVal fecha_desde As Date, ByVal fecha_hasta As Date, ByVal fecha_pago As Date)

        Dim sentencia As String

        Dim cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

        sentencia = "UPDATE SJ_LIQUIDACIONES SET DESCRIPCION = @DESCRIPCION, " _
                                               & "FECHA_LIQUIDACION = @FECHA_LIQUIDACION, " _
                                               & "TIPO_LIQUIDACION = @TIPO_LIQUIDACION, " _
                                               & "GRUPO_LEGAJOS = @GRUPO_LEGAJOS, " _
                                               & "FECHA_RETENCION = @FECHA_RETENCION, " _
                                               & "LUGAR_RETENCION = @LUGAR_RETENCION, " _
                                               & "COMENTARIOS = @COMENTARIOS, " _
                                               & "CERRADO = @CERRADO, " _
                                               & "CLASE = @CLASE, " _
                                               & "FECHA_DESDE = @FECHA_DESDE, " _
                                               & "FECHA_HASTA = @FECHA_HASTA, " _
                                               & "FECHA_PAGO = @FECHA_PAGO " _
                                               & "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @anio AND MES = @mes AND LIQUIDACION = @liquidacion"

        Dim cm As SqlCommand = New SqlCommand(sentencia, cn)

        cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cm.Parameters.AddWithValue("@anio", anio)
        cm.Parameters.AddWithValue("@mes", mes)
        cm.Parameters.AddWithValue("@liquidacion", liquidacion)
        cm.Parameters.AddWithValue("@descripcion", descripcion)
        If fecha_liquidacion <> #12:00:00 AM# Then
            cm.Parameters.AddWithValue("@fecha_liquidacion", fecha_liquidacion)
        Else
            cm.Parameters.AddWithValue("@fecha_liquidacion", DBNull.Value)
        End If
        cm.Parameters.AddWithValue("@TIPO_LIQUIDACION", tipo_liquidacion)
        cm.Parameters.AddWithValue("@GRUPO_LEGAJOS", grupo_legajos)

        If fecha_retencion <> #12:00:00 AM# Then
            cm.Parameters.AddWithValue("@FECHA_RETENCION", fecha_retencion)
        Else
            cm.Parameters.AddWithValue("@FECHA_RETENCION", DBNull.Value)
        End If

        cm.Parameters.AddWithValue("@lugar_retencion", lugar_retencion)
        cm.Parameters.AddWithValue("@comentarios", comentarios)
        cm.Parameters.AddWithValue("@cerrado", cerrado)
        ' clase arrives as Int32 but the column is SMALLINT. Values outside -32768..32767 are
        ' rejected by SQL Server when the statement runs.
        cm.Parameters.AddWithValue("@clase", clase)

        ' Unlike in INSERT, each range date here is checked against its own value, so either end
        ' can be NULL on its own.
        If fecha_desde <> #12:00:00 AM# Then
            cm.Parameters.AddWithValue("@FECHA_DESDE", fecha_desde)
        Else
            cm.Parameters.AddWithValue("@FECHA_DESDE", DBNull.Value)
        End If
        If fecha_hasta <> #12:00:00 AM# Then
            cm.Parameters.AddWithValue("@FECHA_HASTA", fecha_hasta)
        Else
            cm.Parameters.AddWithValue("@FECHA_HASTA", DBNull.Value)
        End If
        If fecha_pago <> #12:00:00 AM# Then
            cm.Parameters.AddWithValue("@FECHA_PAGO", fecha_pago)
        Else
            cm.Parameters.AddWithValue("@FECHA_PAGO", DBNull.Value)
        End If

        ' Finally closes the connection even when ExecuteNonQuery throws, and the exception still
        ' reaches the caller.
        Try
            cn.Open()
            cm.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Removes one row by its full key. A missing key deletes nothing without error. CERRADO is not
    ''' checked, so rows marked in CERRADO are deleted too.
    ''' </summary>
    Public Shared Sub DELETE(anio As Int16, mes As Int16, liquidacion As Int16)

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim cm As SqlCommand = New SqlCommand("DELETE FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
            cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cm.Parameters.AddWithValue("@ANIO", anio)
            cm.Parameters.AddWithValue("@MES", mes)
            cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cm.ExecuteNonQuery()

        End Using

    End Sub

    ''' <summary>
    ''' Writes bloqueado into CERRADO and leaves every other column, including the range dates, as
    ''' it was. Unlike UPDATE, nothing else has to be re-sent.
    ''' </summary>
    Public Shared Sub UPDATE_BLOQUEAR(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16, bloqueado As Boolean)

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("UPDATE SJ_LIQUIDACIONES SET CERRADO = @CERRADO WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cm.Parameters.AddWithValue("@CERRADO", bloqueado)
                cm.ExecuteNonQuery()
            End Using

        End Using

    End Sub


    ''' <summary>
    ''' ExecuteScalar yields Nothing when no row has this key, and the function then returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function SELECT_COMENTARIOS(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As String

        Dim revistas As String

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT COMENTARIOS FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                revistas = cm.ExecuteScalar()

            End Using

        End Using

        Return revistas

    End Function

    ''' <summary>
    ''' Same lookup pattern as SELECT_COMENTARIOS, but reads TIPO_LIQUIDACION. A missing key gives
    ''' Nothing.
    ''' </summary>
    Public Shared Function SELECT_TIPO_LIQUIDACION(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As String

        Dim revistas As String

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT TIPO_LIQUIDACION FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                revistas = cm.ExecuteScalar()

            End Using

        End Using

        Return revistas

    End Function


    ''' <summary>
    ''' Works as an existence test that returns the key itself. A matching row echoes liquidacion
    ''' back. With no row, ExecuteScalar returns Nothing, which converts to 0, so 0 means the key is
    ''' absent (INSERT numbers rows from 1).
    ''' </summary>
    Public Shared Function SELECT_LIQUIDACION(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As Int16

        Dim liq As Int16

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT LIQUIDACION FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)

                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                liq = cm.ExecuteScalar()

            End Using

        End Using

        Return liq

    End Function

    ''' <summary>
    ''' Runs the same query as GRUPO_LEGAJOS below. Both return Nothing when the key has no row.
    ''' </summary>
    Public Shared Function SELECT_GRUPO_LEGAJOS(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As String

        Dim grupo As String

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT GRUPO_LEGAJOS FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                grupo = cm.ExecuteScalar()

            End Using

        End Using

        Return grupo

    End Function

    ''' <summary>
    ''' COUNT(*) over the full primary key can only give 0 or 1. The Int32 that ExecuteScalar
    ''' returns widens into cantidad without loss.
    ''' </summary>
    Public Shared Function EXISTE(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As Boolean
        'devuelve true si existe la liquidacion

        Dim cantidad As Int64

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Dim sql As String = "SELECT COUNT(*) FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION"

            Using cm As SqlCommand = New SqlCommand(sql, cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cantidad = cm.ExecuteScalar()
            End Using

        End Using

        Return cantidad > 0

    End Function

    ''' <summary>
    ''' Each read of this parameterized property runs a query on a new connection. Nothing is
    ''' cached, so callers that read it in a loop hit the database every time.
    ''' </summary>
    Public Shared ReadOnly Property SELECT_DESCRIPCION(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As String

        Get

            Dim descripcion As String

            Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

                cn.Open()

                Using cm As SqlCommand = New SqlCommand("SELECT DESCRIPCION FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                    cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cm.Parameters.AddWithValue("@ANIO", anio)
                    cm.Parameters.AddWithValue("@MES", mes)
                    cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                    descripcion = cm.ExecuteScalar()

                End Using

            End Using

            Return descripcion

        End Get

    End Property

    ''' <summary>
    ''' Builds the period label with no database access. Example: mes 7, anio 12, liquidacion 4 give
    ''' "07/0012-04". The zero padding only sets a minimum width, so liquidacion 100 prints as
    ''' "100".
    ''' </summary>
    Public Shared ReadOnly Property PERIODO_LIQUIDACION(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As String
        Get
            Return Format(mes, "00") & "/" & Format(anio, "0000") & "-" & Format(liquidacion, "00")

        End Get
    End Property

    ''' <summary>
    ''' The row must exist: when no row matches, Read returns False and reading the column throws. A
    ''' NULL date comes back as the default Date, matching how INSERT and UPDATE store it, so
    ''' callers compare with #12:00:00 AM# to detect it.
    ''' </summary>
    Public Shared Function FECHA_LIQUIDACION(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As Date

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT FECHA_LIQUIDACION FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                Dim dr As SqlDataReader = cm.ExecuteReader

                dr.Read()

                ' The reader's name lookup falls back to a case-insensitive match, so the
                ' lowercase name finds the FECHA_LIQUIDACION column.
                If Not IsDBNull(dr("fecha_liquidacion")) Then
                    ' Returning from inside the Using blocks still disposes the command and the
                    ' connection, and disposing the connection closes the open reader.
                    Return dr("fecha_liquidacion")
                Else
                    Return #12:00:00 AM#
                End If

            End Using

        End Using

    End Function

    ''' <summary>
    ''' Devuelve 0 si no encuentra fecha pago.
    ''' </summary>
    Public Shared Function FECHA_PAGO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As Date

        ' Same shape and precondition as FECHA_LIQUIDACION. The "0" in the summary is the default
        ' Date value returned for NULL.
        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT FECHA_PAGO FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                Dim dr As SqlDataReader = cm.ExecuteReader

                dr.Read()

                If Not IsDBNull(dr("FECHA_PAGO")) Then
                    Return dr("FECHA_PAGO")
                Else
                    Return #12:00:00 AM#
                End If

            End Using

        End Using

    End Function

    ''' <summary>
    ''' The Object from ExecuteScalar converts to String on return. A missing key gives Nothing.
    ''' Leaving the Using blocks through Return still disposes both objects.
    ''' </summary>
    Public Shared Function GRUPO_LEGAJOS(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As String

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT GRUPO_LEGAJOS FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                Return cm.ExecuteScalar()

            End Using

        End Using

    End Function

    ''' <summary>
    ''' The scalar converts to Boolean on return. A missing key gives Nothing, which converts to
    ''' False, so an absent row reads the same as one with CERRADO cleared.
    ''' </summary>
    Public Shared Function SELECT_CERRADO(ByVal anio As Int16, ByVal mes As Int16, ByVal liquidacion As Int16) As Boolean

        Using cn As SqlConnection = New SqlConnection(CADENA_CONEXION_SQLSERVER)

            cn.Open()

            Using cm As SqlCommand = New SqlCommand("SELECT CERRADO FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", cn)
                cm.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cm.Parameters.AddWithValue("@ANIO", anio)
                cm.Parameters.AddWithValue("@MES", mes)
                cm.Parameters.AddWithValue("@LIQUIDACION", liquidacion)

                Return cm.ExecuteScalar()

            End Using

        End Using

    End Function

End Class
