' Loads employer-level ART, SCVO and employer-type settings for the current REGISTRO_CUIT into
' module-wide variables. It also exposes the minimum and maximum remuneration limits held in
' oPARAMETROS, looked up by index.
Imports System.Data.SqlClient
Imports GalteMex

Public Module M_SICOSS
    Public ARTFFE As Decimal = 0.00
    Public ARTFIJO As Decimal = 0.00
    Public ARTPORC As Decimal = 0.00
    Public SCVO As Decimal = 0.00
    Public TIPO_EMPLEADOR As Short = 0
    Public VALORMOPRE As Decimal = 0.00

    Sub LoadSICOSS()
        Using Conexion As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Using Comando As New SqlCommand("SELECT * FROM TABLA_CUITS WHERE REGISTRO = @REGISTRO", Conexion)
                Comando.Parameters.AddWithValue("@REGISTRO", REGISTRO_CUIT)
                Dim Lector As SqlDataReader = Comando.ExecuteReader
                ' With no matching row the fields keep their previous values, which start at zero.
                If Lector.Read Then
                    ARTFFE = Lector("SJ_ART_FFE")
                    ARTFIJO = Lector("SJ_ART_FIJO")
                    ARTPORC = Lector("SJ_ART_PORCENTAJE")
                    SCVO = Lector("SJ_IMPORTE_SCVO")
                    If Not Lector("SJ_SICOSS_TIPO_EMPLEADOR") Is DBNull.Value Then
                        TIPO_EMPLEADOR = Lector("SJ_SICOSS_TIPO_EMPLEADOR")
                    Else
                        ' A NULL employer type is stored as Short.MinValue so callers can tell it
                        ' apart from a real value.
                        TIPO_EMPLEADOR = Short.MinValue
                    End If
                End If
                Lector.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Both limit functions only forward the index to oPARAMETROS.
    ''' </summary>
    Public Function SICOSS_TOPEMIN(ByVal i As Short) As Decimal
        Return oPARAMETROS.SICOSS_REMUNERACION_MINIMO(i)
    End Function
    Public Function SICOSS_TOPEMAX(ByVal i As Short) As Decimal
        Return oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i)
    End Function
End Module
