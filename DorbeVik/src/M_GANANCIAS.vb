' Withholding functions for Ganancias income tax. Most of them read the shared LEGAJO, ANIO and
' MES and the concept collection, so these must be set for the current employee and period before
' any call. Each one builds a ClassGanancias or ClassGanancias2021 object, or calls
' mSJ_FUNCIONES_GANANICAS, usually passing the period as a "yyyy/MM" string.
' RemuneracionBrutaGanancias is the exception: it queries SQL Server directly for a year's gross
' pay.
Imports GalteMex.mSJ_TIPOS
Imports System.Data.SqlClient
Imports GalteMex
Public Module M_GANANCIAS
    '_______________________________________________________________________________
    '
    ' RTGA: Retencion Ganancias normal
    '_______________________________________________________________________________
    '
    Public Function RTGA() As Decimal
        Dim obj As New ClassGanancias
        ' A regular monthly liquidation uses the Nulo type together with the concepts of the
        ' current liquidation.
        Return obj.Calcular(LEGAJO, ANIO, MES, TiposLiquidacionGananciasENUM.Nulo, ColeccionConceptosLiquidacion)
    End Function
    Public Function IMGA(p_anio As Int16, p_mes As Int16) As Decimal
        Dim obj As New ClassGanancias
        ' Unlike RTGA, this takes its year and month from the caller and calls Impuesto instead of
        ' Calcular.
        Return obj.Impuesto(LEGAJO, p_anio, p_mes, TiposLiquidacionGananciasENUM.Nulo, ColeccionConceptosLiquidacion)
    End Function
    '_______________________________________________________________________________
    '
    'RTGAEJAN: Retencion Ganancias en la liquidacion de Ejercicio Anual (Diciembre)
    '_______________________________________________________________________________
    '
    Public Function RTGAEJAN() As Decimal
        ' Months 1 to 3 all qualify. Liquidating March 2024 computes the annual settlement for
        ' December 2023, and from April on this returns 0.
        If MES <= 3 Then ' Este concepto sólo puede aparecer en Marzo, la primera liquidación donde se lo debe realizar
            Dim obj As New ClassGanancias2021
            ' No concept collection is passed, so the annual calculation works only from what
            ' ClassGanancias2021 gets on its own.
            Return obj.Calcular(LEGAJO, ANIO - 1, 12, TiposLiquidacionGananciasENUM.Anual, Nothing)
        Else
            Return 0
        End If
    End Function
    '_______________________________________________________________________________
    '
    ' RTGAFN EGRE: Retencion Ganancias en la liquidacion del mes de Egreso
    '_______________________________________________________________________________
    '
    Public Function RTGAFN() As Decimal
        Dim obj As ClassGanancias
        Dim impuesto As Decimal
        ' EGRE returns Date.MaxValue when no exit date is set, and that case throws further down.
        If EGRE() <> Date.MaxValue Then
            ' Both sides are zero-padded "yyyy/MM" text compared as strings. An exit on 2023-11-15
            ' gives "2023/11", which is not after "2023/12", so the calculation runs.
            If Format(EGRE(), "yyyy/MM") <= Format(ANIO, "0000") & "/" & Format(MES, "00") Then
                obj = New ClassGanancias
                ' The final calculation is always for December of the exit year, whatever the exit
                ' month.
                impuesto = obj.Calcular(LEGAJO, Year(EGRE()), 12, TiposLiquidacionGananciasENUM.Final, ColeccionConceptosLiquidacion)
            Else
                Throw New Exception("Liquidación final de retención de ganancias. " +
                                 "La fecha de Egreso no está correcta. " +
                                 "La fecha (año y mes) debe ser antes o igual al período que está liquidando")
            End If
        Else
            Throw New Exception("Liquidación final de retención de ganancias. " +
                                 "No se especificó la fecha de egreso en el legajo.")
        End If
        Return impuesto
    End Function
    '_______________________________________________________________________________
    '
    ' DMNI
    '_______________________________________________________________________________
    '
    Public Function DMNI() As Decimal
        ' ANIO 2022 and MES 6 become "2022/06".
        Return mSJ_FUNCIONES_GANANICAS.DeduccionMinimoNoImponible(Format(ANIO, "0000") & "/" & Format(MES, "00"))
    End Function
    '_______________________________________________________________________________
    '
    ' DESP
    '_______________________________________________________________________________
    '
    Public Function DESP() As Decimal
        Return mSJ_FUNCIONES_GANANICAS.DeduccionEspecial(LEGAJO, Format(ANIO, "0000") & "/" & Format(MES, "00"))
    End Function
    '_______________________________________________________________________________
    '
    '  INDE 
    '_______________________________________________________________________________
    '
    Public Function INDE() As Decimal
        Return mSJ_FUNCIONES_GANANICAS.IncrementoDeduccionEspecial(LEGAJO, Format(ANIO, "0000") & "/" & Format(MES, "00"))
    End Function
    '_______________________________________________________________________________
    '
    '   DCFA
    '_______________________________________________________________________________
    '
    Public Function DCFA() As Decimal
        ' The current ANIO and MES are passed twice, once as each pair of period arguments.
        Return mSJ_FUNCIONES_GANANICAS.DeduccionCargasFamilia(LEGAJO, ANIO, MES, ANIO, MES)
    End Function
    '_______________________________________________________________________________
    '
    'RemuneracionBrutaGanancias: Suma de las altas menos las bajas
    '_______________________________________________________________________________
    '
    Function RemuneracionBrutaGanancias(legajo As Int64, ejercicio As Int16) As Decimal
        Dim consulta As String
        Dim remuneracion As Decimal

        ' Receipt concepts of type Descuento subtract and all other types add. Altas of 1000 and a
        ' 200 descuento give 800. ISNULL makes the result 0 when no row matches. The enum values
        ' are built into the SQL text, while the values from outside go in as parameters.
        consulta =
         "
      SELECT 
      ISNULL(SUM(CASE WHEN TIPO <> " & mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento & " THEN MONTO ELSE -MONTO END), 0) 
      FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS 
      WHERE 
      REGISTRO_CUIT = @REGISTRO_CUIT AND 
      LEGAJO = @LEGAJO AND 
      ANIO = @ANIO AND 
      (
         TIPO_GANANCIAS = " & SJ_TiposConceptoGananciaENUM.RemuneracionBruta & " OR 
         TIPO_GANANCIAS = " & SJ_TiposConceptoGananciaENUM.RemuneracionBrutaNoHabitual & ")"
        ' A new connection is opened for each call and closed when the Using block ends.
        Using con As New SqlConnection(Module1.CADENA_CONEXION_SQLSERVER)
            con.Open()
            Using cmd As New SqlCommand(consulta, con)
                With cmd
                    .Parameters.AddWithValue("@REGISTRO_CUIT", Module1.REGISTRO_CUIT)
                    .Parameters.AddWithValue("@LEGAJO", legajo)
                    .Parameters.AddWithValue("@ANIO", ejercicio)
                    remuneracion = CType(.ExecuteScalar, Decimal)
                End With
            End Using
        End Using
        Return remuneracion
    End Function
    '______________________________________________________________________________________________
    '  TABLA_RG_5076_2022_01
    '______________________________________________________________________________________________
    '
    Function TABLA_RG_5076_2022_01(remuneracion As Decimal) As Decimal
        ' The year comes from the shared ANIO, not from an argument, so this depends on the
        ' current period too.
        Return oSJ_TABLA_RG_5076_2022_01.SELECT_DEDUCCION_ESPECIAL(ANIO, remuneracion)
    End Function
    '______________________________________________________________________________________________
    '  TABLA_RG_5076_2022_06
    '______________________________________________________________________________________________
    '
    Function TABLA_RG_5076_2022_06(remuneracion As Decimal) As Decimal
        ' This works like TABLA_RG_5076_2022_01, but looks up its own table object with the shared
        ' ANIO.
        Return oSJ_TABLA_RG_5076_2022_06.SELECT_DEDUCCION_ESPECIAL(ANIO, remuneracion)
    End Function
    '______________________________________________________________________________________________
    '  TABLA_RG_5076_2022_11
    '______________________________________________________________________________________________
    '
    Function TABLA_RG_5076_2022_11(remuneracion As Decimal) As Decimal
        ' Same lookup pattern as the other two TABLA_RG functions, against the _11 table object.
        Return oSJ_TABLA_RG_5076_2022_11.SELECT_DEDUCCION_ESPECIAL(ANIO, remuneracion)
    End Function


End Module
