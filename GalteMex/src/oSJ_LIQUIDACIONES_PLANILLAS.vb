' Records the planilla number assigned to each CODIGO_AREA within a year, month and liquidation,
' always scoped to the shared REGISTRO_CUIT value. CALCULAR_MAX_NUMERO_PLANILLA and INSERT both
' work on the caller's transaction. A caller that reads the maximum, adds one and inserts within
' one transaction keeps that transaction's range locks until it commits or rolls back. EXISTE,
' NUMERO_PLANILLA and LIQUIDACIONES_PLANILLAS_NUMERO each open their own connection. The last two
' run the same query; one reads the column by name and the other by ordinal.
Imports System.Data.SqlClient


Public Class oSJ_LIQUIDACIONES_PLANILLAS

    Public Shared Sub CREATE(trs As SqlTransaction)
        Dim sql As String = "CREATE TABLE SJ_LIQUIDACIONES_PLANILLAS " &
                                "(REGISTRO_CUIT INT NOT NULL, " &
                                "ANIO SMALLINT NOT NULL, " &
                                "MES SMALLINT NOT NULL, " &
                                "LIQUIDACION SMALLINT NOT NULL, " &
                                "CODIGO_AREA SMALLINT NOT NULL, " &
                                "NUMERO_PLANILLA INT NOT NULL, " &
                                    "CONSTRAINT PK_SJ_LIQUIDACIONES_PLANILLAS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO_AREA, NUMERO_PLANILLA))"

        ' Runs on the caller's transaction, so the table exists for other connections only after
        ' that transaction commits.
        Using cmd2 As New SqlCommand(sql, trs.Connection, trs)
            cmd2.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' The primary key includes NUMERO_PLANILLA, so one area can hold more than one number for the
    ''' same liquidation. Inserting the exact same six values twice fails.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction, anio As Int16, mes As Int16, liquidacion As Int16,
                                codigo_area As Int16, planilla As Int32)

        Dim cn = trs.Connection
        Using cmd As New SqlCommand("INSERT INTO SJ_LIQUIDACIONES_PLANILLAS " &
                                        "(REGISTRO_CUIT, ANIO, MES, LIQUIDACION, CODIGO_AREA, NUMERO_PLANILLA) " &
                                        "VALUES (@REGISTRO_CUIT, @ANIO, @MES, @LIQUIDACION, @CODIGO_AREA, @NUMERO_PLANILLA)", cn)

            ' The transaction is set after the command is built. SqlCommand refuses to execute on
            ' a connection that has a pending local transaction unless the command is enlisted in
            ' it.
            cmd.Transaction = trs
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio)
            cmd.Parameters.AddWithValue("@MES", mes)
            cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            cmd.Parameters.AddWithValue("@CODIGO_AREA", codigo_area)
            cmd.Parameters.AddWithValue("@NUMERO_PLANILLA", planilla)
            cmd.ExecuteNonQuery()
        End Using


    End Sub

    ''' <summary>
    ''' Matches on every key column except NUMERO_PLANILLA. It returns True when the area has any
    ''' planilla for that liquidation, whatever its number.
    ''' </summary>
    Public Shared Function EXISTE(anio As Int16, mes As Int16, liquidacion As Int16, codigo_area As Int16) As Boolean

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT COUNT(*) FROM SJ_LIQUIDACIONES_PLANILLAS " &
                                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                " AND ANIO = @ANIO" &
                                                " AND MES = @MES" &
                                                " AND LIQUIDACION = @LIQUIDACION" &
                                                " AND CODIGO_AREA = @CODIGO_AREA", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO_AREA", codigo_area)
                If CLng(cmd.ExecuteScalar()) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Expects at least one matching row. If there is none, dr.Read returns False and reading the
    ''' column throws. If the area has several numbers, it returns whichever row the server sends
    ''' first.
    ''' </summary>
    Public Shared Function NUMERO_PLANILLA(anio As Int16, mes As Int16, liquidacion As Int16, codigo_area As Int16) As Int32

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT NUMERO_PLANILLA FROM SJ_LIQUIDACIONES_PLANILLAS " &
                                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                " AND ANIO = @ANIO" &
                                                " AND MES = @MES" &
                                                " AND LIQUIDACION = @LIQUIDACION" &
                                                " AND CODIGO_AREA = @CODIGO_AREA", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO_AREA", codigo_area)

                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()
                Dim numero As Int32 = CInt(dr("numero_planilla"))
                dr.Close()
                Return numero

            End Using
        End Using

    End Function

    ''' <summary>
    ''' Numbering is per year: the maximum spans every month and liquidation of that year for the
    ''' current REGISTRO_CUIT. For example, rows numbered 3 and 7 in the year give 7. UPDLOCK with
    ''' HOLDLOCK keeps a range lock on the matching rows until the caller's transaction ends, so a
    ''' second caller running the same read waits for it.
    ''' </summary>
    Public Shared Function CALCULAR_MAX_NUMERO_PLANILLA(trs As SqlTransaction, anio_periodo As Int16) As Int32
        Using cmd As New SqlCommand("SELECT MAX(NUMERO_PLANILLA) FROM SJ_LIQUIDACIONES_PLANILLAS WITH (UPDLOCK, HOLDLOCK) " &
                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                            " AND ANIO = @ANIO", trs.Connection, trs)
            cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            cmd.Parameters.AddWithValue("@ANIO", anio_periodo)
            Using dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()
                ' When no row matches, MAX returns NULL rather than no row, and this branch turns
                ' that NULL into 0.
                If IsDBNull(dr(0)) Then
                    Return 0
                Else
                    Return CInt(dr(0))
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Has the same preconditions as NUMERO_PLANILLA: it throws when no row matches, and it takes
    ''' the first row when several match.
    ''' </summary>
    Public Shared Function LIQUIDACIONES_PLANILLAS_NUMERO(anio As Int16, mes As Int16, liquidacion As Int16, codigo_area As Int16) As Int32

        Using cn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()
            Using cmd As New SqlCommand("SELECT NUMERO_PLANILLA FROM SJ_LIQUIDACIONES_PLANILLAS " &
                                            "WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                                                " AND ANIO = @ANIO" &
                                                " AND MES = @MES" &
                                                " AND LIQUIDACION = @LIQUIDACION" &
                                                " AND CODIGO_AREA = @CODIGO_AREA", cn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@ANIO", anio)
                cmd.Parameters.AddWithValue("@MES", mes)
                cmd.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                cmd.Parameters.AddWithValue("@CODIGO_AREA", codigo_area)


                Dim dr As SqlDataReader = cmd.ExecuteReader
                dr.Read()
                Dim numero As Int32 = CInt(dr(0))
                dr.Close()
                Return numero
            End Using
        End Using
    End Function



End Class
