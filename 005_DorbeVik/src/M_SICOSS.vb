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
        Using S As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            S.Open()
            Using S2 As New SqlCommand("SELECT * FROM TABLA_CUITS WHERE REGISTRO = @REGISTRO", S)
                S2.Parameters.AddWithValue("@REGISTRO", REGISTRO_CUIT)
                Dim RE As SqlDataReader = S2.ExecuteReader
                ' With no matching row every field keeps its previous value, which is the zero
                ' default on the first load.
                If RE.Read Then
                    ' Only the employer type is null-checked; a null here fails the Decimal
                    ' conversion.
                    ARTFFE = RE("SJ_ART_FFE")
                    ARTFIJO = RE("SJ_ART_FIJO")
                    ARTPORC = RE("SJ_ART_PORCENTAJE")
                    SCVO = RE("SJ_IMPORTE_SCVO")
                    If Not RE("SJ_SICOSS_TIPO_EMPLEADOR") Is DBNull.Value Then
                        TIPO_EMPLEADOR = RE("SJ_SICOSS_TIPO_EMPLEADOR")
                    Else
                        ' Short.MinValue keeps a null apart from the default 0.
                        TIPO_EMPLEADOR = Short.MinValue
                    End If
                End If
                RE.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The index goes straight to oPARAMETROS and is not range-checked here.
    ''' </summary>
    Public Function SICOSS_TOPEMIN(ByVal i As Short) As Decimal
        Return oPARAMETROS.SICOSS_REMUNERACION_MINIMO(i)
    End Function
    Public Function SICOSS_TOPEMAX(ByVal i As Short) As Decimal
        Return oPARAMETROS.SICOSS_REMUNERACION_MAXIMO(i)
    End Function
End Module
