' Reads the settlement row matching the current REGISTRO_CUIT and the given year, month and
' settlement number, and copies its columns into module-wide variables that other code reads. Each
' LoadPeriodo call overwrites all of them, so it must run before they are used.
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

    Sub LoadPeriodo(ByVal pAnio As Short, ByVal pMes As Short, ByVal pLiquidacion As Short)
        Using Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()

            Using Comando As New SqlCommand("SELECT * FROM SJ_LIQUIDACIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT" &
                " AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION", Conexion)
                Comando.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' Short arguments are widened to Integer before being bound as parameters.
                Comando.Parameters.AddWithValue("@ANIO", CInt(pAnio))
                Comando.Parameters.AddWithValue("@MES", CInt(pMes))
                Comando.Parameters.AddWithValue("@LIQUIDACION", CInt(pLiquidacion))
                Dim Lector As SqlDataReader = Comando.ExecuteReader
                Lector.Read()
                ANIO = Lector("anio")
                MES = Lector("mes")
                ' Converted through text, so the Short comes from the column's string form.
                LIQ = Short.Parse(Lector("liquidacion").ToString)
                TILI = Lector("TIPO_LIQUIDACION").ToString
                GRLE = Lector("GRUPO_LEGAJOS").ToString
                LIQD = Lector("FECHA_DESDE")
                LIQH = Lector("FECHA_HASTA")
                ' Zero-padded period label; for example, ANIO 987 and MES 3 give "0987/03".
                PERI = Format(ANIO, "0000") & "/" & Format(MES, "00")
                Lector.Close()
            End Using
        End Using
    End Sub

End Module
