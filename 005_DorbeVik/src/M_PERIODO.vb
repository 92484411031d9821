Imports System.Data.SqlClient
Imports GalteMex

Public Module M_PERIODO
    Public ANIO As Short
    Public MES As Short
    Public LIQ As Short
    Public TILI As String
    Public GRLE As String
    Public LIQD As Date
    Public LIQH As Date
    Public PERI As String

    ''' <summary>
    ''' Overwrites the module-wide period fields for the current REGISTRO_CUIT; a row must exist, as
    ''' the reads below need it.
    ''' </summary>
    Sub LoadPeriodo(ByVal pAnio As Short, ByVal pMes As Short, ByVal pLiquidacion As Short)
        Using C As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            C.Open()

            Using O2 As New SqlCommand("SELECT * FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                " AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", C)
                O2.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                O2.Parameters.AddWithValue("@ANIO", CInt(pAnio))
                O2.Parameters.AddWithValue("@MES", CInt(pMes))
                O2.Parameters.AddWithValue("@LIQUIDACION", CInt(pLiquidacion))
                Dim O3 As SqlDataReader = O2.ExecuteReader
                O3.Read()
                ANIO = O3("anio")
                MES = O3("mes")
                ' Parsing the text accepts any numeric column type, but a null or a value outside
                ' the Short range throws.
                LIQ = Short.Parse(O3("liquidacion").ToString)
                TILI = O3("TIPO_LIQUIDACION").ToString
                GRLE = O3("GRUPO_LEGAJOS").ToString
                LIQD = O3("FECHA_DESDE")
                LIQH = O3("FECHA_HASTA")
                ' Zero-padded year/month, e.g. year 987 and month 4 give "0987/04".
                PERI = Format(ANIO, "0000") & "/" & Format(MES, "00")
                O3.Close()
            End Using
        End Using
    End Sub

End Module
