' Stores and queries the per-employee concept lines of payroll receipts in
' SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS. CREATE and INSERT run on the caller's SqlTransaction and its
' connection, so the table and its rows commit or roll back with the caller's other work. The read
' members each open their own connection from CADENA_CONEXION_SQLSERVER instead. Every query and
' insert filters or stamps rows with the shared REGISTRO_CUIT value rather than taking it as a
' parameter.
Option Strict Off
Option Explicit On


Imports System.Data.SqlClient
Imports GalteMex.mSJ_TIPOS

Public Class oSJ_LIQUIDACIONES_RECIBOS_CONCEPTOS

    ''' <summary>
    ''' Creates the table inside trs; calling it when the table already exists raises a
    ''' SqlException. The clustered primary key on REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO and
    ''' CODIGO allows one line per concept code per employee per liquidation, so a second INSERT
    ''' with the same key fails. Amount columns are float, so Decimal values written by INSERT are
    ''' stored as binary floating point and come back as Double.
    ''' </summary>
    Public Shared Sub CREATE(trs As SqlTransaction)

        Dim SQL As String

        SQL = "CREATE TABLE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS (" &
            "REGISTRO_CUIT INT NOT NULL, " &
            "ANIO SMALLINT NOT NULL, " &
            "MES SMALLINT NOT NULL, " &
            "LIQUIDACION SMALLINT NOT NULL, " &
            "LEGAJO BIGINT NOT NULL, " &
            "CODIGO INT NOT NULL, " &
            "DESCRIPCION NVARCHAR(40), " &
            "TIPO TINYINT, " &
            "IMPORTE float, " &
            "PORCENTAJE float, " &
            "PRECIO float, " &
            "CANTIDAD float, " &
            "MONTO FLOAT, " &
            "PRINT_PORCENTAJE BIT, " &
            "PRINT_PRECIO bit, " &
            "PRINT_CANTIDAD bit, " &
            "TIPO_GANANCIAS TINYINT, " &
            "PRORRATEAR_GANANCIAS bit, " &
            "CALCULO_ACTIVO TINYINT, " &
            "CALCULO_MONTO TINYINT, " &
            "CALCULO_IMPORTE TINYINT, " &
            "CALCULO_PORCENTAJE TINYINT, " &
            "CALCULO_PRECIO TINYINT, " &
            "CALCULO_CANTIDAD TINYINT, " &
            "CALCULO_VALIDO TINYINT, " &
            "CONSTRAINT PK_SJ_PERIODOS_RECIBOS_CONCEPTOS PRIMARY KEY CLUSTERED (REGISTRO_CUIT, ANIO, MES, LIQUIDACION, LEGAJO, CODIGO)" &
            ")"

        Using CMD As New SqlCommand(SQL, trs.Connection, trs)
            CMD.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Inserts one concept line under trs. Values bind by parameter name, so the column list order
    ''' need not match the signature, but callers must pass print_cantidad before print_precio as
    ''' declared. anio is Integer against a SMALLINT column and tipo_ganancias is Short against
    ''' TINYINT, so out-of-range values are rejected by the server, not here.
    ''' </summary>
    Public Shared Sub INSERT(trs As SqlTransaction,
                     ByVal anio As Integer,
                     ByVal mes As Short,
                     ByVal liquidacion As Short,
                     ByVal legajo As Long,
                     ByVal codigo As Integer,
                     ByVal descripcion As String,
                     ByVal tipo As SJ_TiposConceptoENUM,
                     ByVal importe As Decimal,
                     ByVal porcentaje As Decimal,
                     ByVal precio As Decimal,
                     ByVal cantidad As Decimal,
                     ByVal monto As Decimal,
                     ByVal print_porcentaje As Boolean,
                     ByVal print_cantidad As Boolean,
                     ByVal print_precio As Boolean,
                     ByVal tipo_ganancias As Short,
                     ByVal prorratear_ganancias As Boolean,
                     ByVal calculo_activo As Byte,
                     ByVal calculo_monto As Byte,
                     ByVal calculo_importe As Byte,
                     ByVal calculo_porcentaje As Byte,
                     ByVal calculo_precio As Byte,
                     ByVal calculo_cantidad As Byte,
                     ByVal calculo_valido As Byte)

        Dim SQL As String

        SQL = "INSERT INTO SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS (" &
            "REGISTRO_CUIT, " &
            "ANIO, " &
            "MES, " &
            "LIQUIDACION, " &
            "LEGAJO, " &
            "CODIGO, " &
            "DESCRIPCION, " &
            "TIPO, " &
            "IMPORTE, " &
            "PORCENTAJE, " &
            "PRECIO, " &
            "CANTIDAD, " &
            "MONTO, " &
            "PRINT_PORCENTAJE, " &
            "PRINT_PRECIO, " &
            "PRINT_CANTIDAD, " &
            "TIPO_GANANCIAS, " &
            "PRORRATEAR_GANANCIAS, " &
            "CALCULO_ACTIVO, " &
            "CALCULO_MONTO, " &
            "CALCULO_IMPORTE, " &
            "CALCULO_PORCENTAJE, " &
            "CALCULO_PRECIO, " &
            "CALCULO_CANTIDAD, " &
            "CALCULO_VALIDO) " &
            "VALUES (" &
            "@REGISTRO_CUIT, " &
            "@ANIO, " &
            "@MES, " &
            "@LIQUIDACION, " &
            "@LEGAJO, " &
            "@CODIGO, " &
            "@DESCRIPCION, " &
            "@TIPO, " &
            "@IMPORTE, " &
            "@PORCENTAJE, " &
            "@PRECIO, " &
            "@CANTIDAD, " &
            "@MONTO, " &
            "@PRINT_PORCENTAJE, " &
            "@PRINT_PRECIO, " &
            "@PRINT_CANTIDAD, " &
            "@TIPO_GANANCIAS, " &
            "@PRORRATEAR_GANANCIAS, " &
            "@CALCULO_ACTIVO, " &
            "@CALCULO_MONTO, " &
            "@CALCULO_IMPORTE, " &
            "@CALCULO_PORCENTAJE, " &
            "@CALCULO_PRECIO, " &
            "@CALCULO_CANTIDAD, " &
            "@CALCULO_VALIDO" &
            ")"

        Using CMD As New SqlCommand(SQL, trs.Connection, trs)
            CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
            CMD.Parameters.AddWithValue("@ANIO", anio)
            CMD.Parameters.AddWithValue("@MES", mes)
            CMD.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
            CMD.Parameters.AddWithValue("@LEGAJO", legajo)
            CMD.Parameters.AddWithValue("@CODIGO", codigo)
            ' DESCRIPCION holds at most 40 characters, and a longer string makes SQL Server reject
            ' the insert. A Nothing descripcion leaves the parameter without a value, which
            ' SqlClient reports as a parameter not supplied rather than storing NULL.
            CMD.Parameters.AddWithValue("@DESCRIPCION", descripcion)
            CMD.Parameters.AddWithValue("@TIPO", tipo)
            CMD.Parameters.AddWithValue("@IMPORTE", importe)
            CMD.Parameters.AddWithValue("@PORCENTAJE", porcentaje)
            CMD.Parameters.AddWithValue("@PRECIO", precio)
            CMD.Parameters.AddWithValue("@CANTIDAD", cantidad)
            CMD.Parameters.AddWithValue("@MONTO", monto)
            CMD.Parameters.AddWithValue("@PRINT_PORCENTAJE", print_porcentaje)
            CMD.Parameters.AddWithValue("@PRINT_PRECIO", print_precio)
            CMD.Parameters.AddWithValue("@PRINT_CANTIDAD", print_cantidad)
            CMD.Parameters.AddWithValue("@TIPO_GANANCIAS", tipo_ganancias)
            CMD.Parameters.AddWithValue("@PRORRATEAR_GANANCIAS", prorratear_ganancias)
            CMD.Parameters.AddWithValue("@CALCULO_ACTIVO", calculo_activo)
            CMD.Parameters.AddWithValue("@CALCULO_MONTO", calculo_monto)
            CMD.Parameters.AddWithValue("@CALCULO_IMPORTE", calculo_importe)
            CMD.Parameters.AddWithValue("@CALCULO_PORCENTAJE", calculo_porcentaje)
            CMD.Parameters.AddWithValue("@CALCULO_PRECIO", calculo_precio)
            CMD.Parameters.AddWithValue("@CALCULO_CANTIDAD", calculo_cantidad)
            CMD.Parameters.AddWithValue("@CALCULO_VALIDO", calculo_valido)
            CMD.ExecuteNonQuery()
        End Using

    End Sub

    ''' <summary>
    ''' Returns the description stored for a concept code in one liquidation of a month, or "" when
    ''' no line exists. Lines of every legajo match and TOP 1 has no ORDER BY, so when lines carry
    ''' different descriptions for the same code, which one is returned is not fixed.
    ''' </summary>
    Public Shared Function DESCRIPCION(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal codigo As Long) As String

        Dim LINEA As String

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Using CMD As New SqlCommand("SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND CODIGO = @CODIGO", CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@ANIO", anio)
                CMD.Parameters.AddWithValue("@MES", mes)
                CMD.Parameters.AddWithValue("@LIQUIDACION", liquidacion)
                CMD.Parameters.AddWithValue("@CODIGO", codigo)

                Dim LECTOR As SqlDataReader = CMD.ExecuteReader()

                If LECTOR.Read Then

                    ' ToString turns a NULL DESCRIPCION (DBNull) into an empty string too, so
                    ' callers cannot tell a NULL from a missing line.
                    LINEA = LECTOR(0).ToString()

                Else

                    LINEA = ""

                End If

            End Using

        End Using

        Return LINEA

    End Function

    ''' <summary>
    ''' Same lookup as DESCRIPCION but without the LIQUIDACION filter or TOP 1: it takes the first
    ''' row the server returns among all liquidations of that month. Each Get runs a query, so
    ''' reading the property in a loop costs one round trip per access.
    ''' </summary>
    Public Shared ReadOnly Property DESCRIPCION_CONCEPTO(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal codigo As Long) As String
        Get
            Dim LINEA As String

            Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

                CN.Open()

                Using CMD As New SqlCommand("SELECT DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND CODIGO = @CODIGO", CN)

                    CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    CMD.Parameters.AddWithValue("@ANIO", anio)
                    CMD.Parameters.AddWithValue("@MES", mes)
                    CMD.Parameters.AddWithValue("@CODIGO", codigo)

                    Dim READER As SqlDataReader = CMD.ExecuteReader()

                    If READER.Read Then

                        LINEA = READER(0).ToString()

                    Else

                        LINEA = ""

                    End If

                End Using

            End Using

            Return LINEA
        End Get
    End Property

    ''' <summary>
    ''' Sums MONTO of one concept code for a legajo over an inclusive month range, returning 0 when
    ''' no line matches because SUM then yields NULL. Unlike the other members it is not Shared, so
    ''' callers need an instance of this class.
    ''' </summary>
    Public Function CALCULA_SUM_MONTO(ByVal legajo As Long, codigo As Integer, ByVal anio_desde As Short, ByVal mes_desde As Short, ByVal anio_hasta As Short, ByVal mes_hasta As Short) As Decimal

        Dim SUMA As Decimal = 0

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            ' Periods here are "yyyyMM" text without a slash: LTRIM(MES) turns the month into text
            ' and RIGHT pads it, so ANIO 2023 and MES 7 give "202307". @DESDE and @HASTA below are
            ' built the same way, e.g. 2023/1 to 2023/7 gives "202301" to "202307".
            Using CMD As New SqlCommand(
                "SELECT SUM(MONTO) AS SUMA " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " &
                "AND LEGAJO = @LEGAJO " &
                "AND CODIGO = @CODIGO " &
                "AND LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(MES),2) >= @DESDE " &
                "AND LTRIM(STR(ANIO)) + RIGHT('00' + LTRIM(MES),2) <= @HASTA", CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                CMD.Parameters.AddWithValue("@CODIGO", codigo)
                CMD.Parameters.AddWithValue("@DESDE", anio_desde.ToString() & Format(mes_desde, "00"))
                CMD.Parameters.AddWithValue("@HASTA", anio_hasta.ToString() & Format(mes_hasta, "00"))

                Dim READER As SqlDataReader = CMD.ExecuteReader()

                If READER.Read() AndAlso Not IsDBNull(READER("suma")) Then

                    ' SUM over the float MONTO column comes back as Double; ToString and
                    ' Decimal.Parse both use the current culture, so the decimal separator written
                    ' is the one parsed.
                    SUMA = Decimal.Parse(READER("suma").ToString)

                Else
                    SUMA = 0
                End If

            End Using

        End Using

        Return SUMA

    End Function

    ''' <summary>
    ''' Returns the first description found for a concept code among lines whose ANIO lies between
    ''' the years GetAnioPeriodo returns for desde and hasta. Months are ignored, any legajo or
    ''' liquidation can supply the text, and the result is "" when nothing matches.
    ''' </summary>
    Public Shared Function SELECT_DESCRIPCION(ByVal desde As String, ByVal hasta As String, ByVal codigo As Long) As String

        Dim LINEA As String

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Using CMD As New SqlCommand("SELECT TOP 1 DESCRIPCION FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO >= @ANIO_DESDE AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO <= @ANIO_HASTA AND CODIGO = @CODIGO", CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@ANIO_DESDE", GetAnioPeriodo(desde))
                CMD.Parameters.AddWithValue("@ANIO_HASTA", GetAnioPeriodo(hasta))
                CMD.Parameters.AddWithValue("@CODIGO", codigo)

                Dim LECTOR As SqlDataReader = CMD.ExecuteReader()

                If LECTOR.Read Then

                    LINEA = LECTOR(0).ToString()

                Else

                    LINEA = ""

                End If

            End Using

        End Using

        Return LINEA

    End Function

End Class
