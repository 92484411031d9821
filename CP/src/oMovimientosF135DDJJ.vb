' Writes a fixed-width ASCII text file for one employer, year, month, liquidation type and
' sequence. The file starts with a single "01" header record. After it come blocks of "02" through
' "06" records, each built from the rows of SJ_F1357 that match the shared parameters. The caller
' sets the shared PARAMETRO_* fields and then calls Generar. Generar opens the shared writer, runs
' the six record builders in a fixed order and closes the writer. Each builder after the header
' runs the same query again. As a result, the file holds every "02" line first, then every "03"
' line, and so on. Amounts are written as zero-padded digit strings with the decimal separator
' removed, built by FormateaNumerico.
Imports GalteMex.mSJ_TIPOS

Public Class oMovimientosF135DDJJ

    ''' <summary>
    ''' The five shared parameters are the only input besides the GalteMex globals. They must be set
    ''' before Generar, and because they are Shared, they are seen by every caller in the process.
    ''' </summary>
    Public Shared PARAMETRO_ANIO As Short
    Public Shared PARAMETRO_MES As Short
    Public Shared PARAMETRO_TIPO As TiposLiquidacionGananciasENUM
    Public Shared PARAMETRO_SECUENCIA As Byte
    Public Shared PARAMETRO_ARCHIVO As String

    ''' <summary>
    ''' Opened only by Generar; the private builders write to it and assume it is already open.
    ''' </summary>
    Private Shared sw As IO.StreamWriter

    ''' <summary>
    ''' The call order fixes the record order in the file. An exception from any builder skips the
    ''' builders after it, but Finally still closes the writer, so the file keeps whatever was
    ''' written up to that point.
    ''' </summary>
    Public Shared Sub Generar()

        ' The False argument overwrites an existing file instead of appending. ASCII encoding
        ' turns any non-ASCII character in names or values into "?".
        sw = New IO.StreamWriter(PARAMETRO_ARCHIVO, False, System.Text.Encoding.ASCII)
        Try

            GenerarCabecera01()
            GenerarTrabajador02()
            GenerarRemuneraciones03()
            GenerarDeducciones04()
            GenerarDeduccionesPersonales05()
            GenerarImpuesto06()

        Finally
            sw.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The header is written without a leading line break. Every later record writes vbNewLine
    ''' before its type code, so lines are separated but the file has no trailing line break.
    ''' </summary>
    Private Shared Sub GenerarCabecera01()

        sw.Write("01")
        sw.Write(GalteMex.oTABLA_CUIT.SELECT_CUIT(GalteMex.REGISTRO_CUIT))
        ' Year padded to four digits followed by month padded to two; month 7 becomes "07".
        sw.Write(Format(PARAMETRO_ANIO, "0000") & Format(PARAMETRO_MES, "00"))
        sw.Write(Format(PARAMETRO_SECUENCIA, "00"))
        sw.Write("0103")
        sw.Write("215")
        sw.Write("1357")
        ' Writes the numeric value of the liquidation type enum, converted to Byte and not padded.
        sw.Write(CType(PARAMETRO_TIPO, Byte).ToString)
        sw.Write("00100")

    End Sub

    ''' <summary>
    ''' One "02" record per matching row, keyed by the CUIL looked up from the row's LEGAJO.
    ''' </summary>
    Private Shared Sub GenerarTrabajador02()

        Dim dt As New DataTable
        ' This filter is used verbatim in all five record builders, so each block covers the same
        ' set of rows.
        Using da As New SqlClient.SqlDataAdapter(
            "SELECT * FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO" _
            , GalteMex.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            da.SelectCommand.Parameters.AddWithValue("@TIPO", PARAMETRO_TIPO)
            da.Fill(dt)
        End Using

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            Dim LEGAJO As Long = CLng(dr("LEGAJO"))
            sw.Write(vbNewLine)
            sw.Write("02")
            sw.Write(GalteMex.oSJ_TABLA_LEGAJOS.SELECT_CUIL(LEGAJO))
            ' Both dates are written as eight digits, year first.
            sw.Write(Format(CDate(dr("FECHA_DESDE")), "yyyyMMdd"))
            sw.Write(Format(CDate(dr("FECHA_HASTA")), "yyyyMMdd"))
            sw.Write(Format(CInt(dr("MESES")), "00"))
            ' BENEFICIO and the next column are written as their raw values, with no padding or
            ' width applied.
            sw.Write(dr("BENEFICIO".ToString.Trim))
            sw.Write(dr("TRANSPORTE_LARGA_DISTANCIA".ToString.Trim))
        Next

    End Sub

    ''' <summary>
    ''' Each "03" record holds 24 amount fields of 15 characters, then a 17-character total.
    ''' </summary>
    Private Shared Sub GenerarRemuneraciones03()

        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(
            "SELECT * FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO" _
            , GalteMex.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            da.SelectCommand.Parameters.AddWithValue("@TIPO", PARAMETRO_TIPO)
            da.Fill(dt)
        End Using

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            Dim LEGAJO As Long = CLng(dr("LEGAJO"))
            sw.Write(vbNewLine)
            sw.Write("03")
            sw.Write(GalteMex.oSJ_TABLA_LEGAJOS.SELECT_CUIL(LEGAJO))
            sw.Write(FormateaNumerico(dr("REMUNERACION_BRUTA"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_BRUTA_EVENTUAL"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_SAC_1RACUOTA"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_SAC_2DACUOTA"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_HORAS_EXTRAS"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_MOVILIDAD_VIATICOS"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_MATERIAL_DIDACTICO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EXENTO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_HORAS_EXTRAS_EXENTO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_MOVILIDAD_VIATICOS_EXENTO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_MATERIAL_DIDACTICO_EXENTO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_BRUTA"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_BRUTA_EVENTUAL"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_SAC_1RACUOTA"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_SAC_2RACUOTA"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_HORAS_EXTRAS"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_EXENTO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_HORAS_EXTRAS_EXENTO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_MOVILIDAD_VIATICOS_EXENTO"), 15))
            sw.Write(FormateaNumerico(dr("REMUNERACION_EMPLEADORES_MATERIAL_DIDACTICO_EXENTO"), 15))
            sw.Write(FormateaNumerico(dr("TOTAL_REMUNERACIONES_GRAVADO"), 15))
            sw.Write(FormateaNumerico(dr("TOTAL_REMUNERACIONES_EXENTO"), 15))
            ' The grand total uses width 17, two characters wider than the other amounts in the
            ' record.
            sw.Write(FormateaNumerico(dr("TOTAL_REMUNERACIONES"), 17))
        Next

    End Sub

    ''' <summary>
    ''' "04" records follow the same pattern as "03": deduction amounts at width 15 and a
    ''' 17-character total.
    ''' </summary>
    Private Shared Sub GenerarDeducciones04()

        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(
            "SELECT * FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO" _
            , GalteMex.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            da.SelectCommand.Parameters.AddWithValue("@TIPO", PARAMETRO_TIPO)
            da.Fill(dt)
        End Using

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            Dim LEGAJO As Long = CLng(dr("LEGAJO"))
            sw.Write(vbNewLine)
            sw.Write("04")
            sw.Write(GalteMex.oSJ_TABLA_LEGAJOS.SELECT_CUIL(LEGAJO))
            sw.Write(FormateaNumerico(dr("DEDUCCION_JUBILACION"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_EMPLEADORES_JUBILACION"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_OBRA_SOCIAL"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_EMPLEADORES_OBRA_SOCIAL"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_CUOTA_SINDICAL"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_EMPLEADORES_CUOTA_SINDICAL"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_CUOTAS_MEDICO_ASISTENCIALES"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_SEGURO_VIDA"), 15))
            ' Fixed zero amount that holds its position in the record without reading any column.
            sw.Write(FormateaNumerico(0, 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_PLAN_RETIRO_PRIVADO"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_CUOTAPARTES_FONDOS_INVERSION"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_GASTOS_SEPELIO"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_GASTOS_AMORTIZACION_RODADOS"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_DONACIONES_FISCO"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_OTROS_DESCUENTOS"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_HONORARIOS_MEDICOS"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_INTERESES_HIPOTECARIOS"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_APORTES_CAPITAL_SOCIAL"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_APORTES_CAJA_PREVISION"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_ALQUILER_VIVIENDA"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_PERSONAL_DOMESTICO"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_GASTOS_VIATICOS_PAGADO_POR_EMPLEADOR"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_GASTOS_INDUMENTARIA_TRABAJO"), 15))
            ' This field is the sum of the employee and employer "otros descuentos" columns. Both
            ' are converted with CDec, so a DBNull in either one raises an exception.
            sw.Write(FormateaNumerico(CDec(dr("DEDUCCION_OTROS_DESCUENTOS")) + CDec(dr("DEDUCCION_EMPLEADORES_OTROS_DESCUENTOS")), 15))
            sw.Write(FormateaNumerico(dr("TOTAL_DEDUCCIONES"), 17))
        Next

    End Sub

    ''' <summary>
    ''' "05" records hold personal deductions, with the child count placed between the spouse and
    ''' children amounts.
    ''' </summary>
    Private Shared Sub GenerarDeduccionesPersonales05()

        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(
            "SELECT * FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO" _
            , GalteMex.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            da.SelectCommand.Parameters.AddWithValue("@TIPO", PARAMETRO_TIPO)
            da.Fill(dt)
        End Using

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            Dim LEGAJO As Long = CLng(dr("LEGAJO"))
            sw.Write(vbNewLine)
            sw.Write("05")
            sw.Write(GalteMex.oSJ_TABLA_LEGAJOS.SELECT_CUIL(LEGAJO))
            sw.Write(FormateaNumerico(dr("DEDUCCION_GNI"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_ESPECIAL"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_ESPECIFICA"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_CONYUGE"), 15))
            ' Plain two-digit count rather than an amount; 3 becomes "03".
            sw.Write(Format(dr("CANTIDAD_HIJOS"), "00"))
            sw.Write(FormateaNumerico(dr("DEDUCCION_HIJOS"), 15))
            sw.Write(FormateaNumerico(dr("DEDUCCION_FAMILIARES"), 15))
            sw.Write(FormateaNumerico(dr("TOTAL_DEDUCCIONES_PERSONALES"), 15))
            sw.Write(FormateaNumerico(dr("IMPUESTO_REMUNERACION_NETA"), 15))
        Next

    End Sub

    ''' <summary>
    ''' "06" records start with two rate codes from Alicuota, followed by four tax amounts.
    ''' </summary>
    Private Shared Sub GenerarImpuesto06()

        Dim dt As New DataTable
        Using da As New SqlClient.SqlDataAdapter(
            "SELECT * FROM SJ_F1357 WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND TIPO = @TIPO" _
            , GalteMex.CADENA_CONEXION_SQLSERVER)
            da.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", GalteMex.REGISTRO_CUIT)
            da.SelectCommand.Parameters.AddWithValue("@ANIO", PARAMETRO_ANIO)
            da.SelectCommand.Parameters.AddWithValue("@MES", PARAMETRO_MES)
            da.SelectCommand.Parameters.AddWithValue("@TIPO", PARAMETRO_TIPO)
            da.Fill(dt)
        End Using

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(i)
            Dim LEGAJO As Long = CLng(dr("LEGAJO"))
            sw.Write(vbNewLine)
            sw.Write("06")
            sw.Write(GalteMex.oSJ_TABLA_LEGAJOS.SELECT_CUIL(LEGAJO))
            ' The stored percentage is written as its single-digit code; 23 is written as "6".
            sw.Write(Alicuota(CDec(dr("IMPUESTO_ALICUOTA_90"))).ToString.Trim)
            sw.Write(Alicuota(CDec(dr("IMPUESTO_ALICUOTA_SIN_HORAS"))).ToString.Trim)
            sw.Write(FormateaNumerico(dr("IMPUESTO_DETERMINADO"), 15))
            sw.Write(FormateaNumerico(dr("IMPUESTO_RETENIDO"), 15))
            sw.Write(FormateaNumerico(dr("IMPUESTO_PAGOS_CUENTA"), 15))
            sw.Write(FormateaNumerico(dr("IMPUESTO_SALDO"), 15))
        Next

    End Sub

    ''' <summary>
    ''' Maps the ten listed percentages, 0 through 35, to codes 0–9 in ascending order. Matching is
    ''' on exact Decimal equality, so 23.0 matches but 23.5 does not.
    ''' </summary>
    Private Shared Function Alicuota(porcentaje As Decimal) As Short
        Select Case porcentaje
            Case 0
                Return 0
            Case 5
                Return 1
            Case 9
                Return 2
            Case 12
                Return 3
            Case 15
                Return 4
            Case 19
                Return 5
            Case 23
                Return 6
            Case 27
                Return 7
            Case 31
                Return 8
            Case 35
                Return 9
            Case Else
                ' Any other percentage returns Short.MinValue, which is written as "-32768"
                ' instead of a single digit.
                Return Short.MinValue
        End Select
    End Function

    ''' <summary>
    ''' Formats the amount with two decimals, strips the current culture's currency decimal
    ''' separator and left-pads with zeros to len characters. For example, 1234.5 with len 15
    ''' becomes "1234.50", then "123450", then "000000000123450". A digit string longer than len
    ''' keeps only its rightmost len characters.
    ''' </summary>
    Private Shared Function FormateaNumerico(importe As Object, len As Integer) As String
        If CDec(importe) >= 0 Then
            FormateaNumerico = Right(("000000000000000" & Replace(Format(CDec(importe), "0.00"), System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator, "")), len)
        Else
            ' For negative amounts the sign takes one character and the absolute value fills the
            ' remaining len − 1. For example, −12.3 with len 15 becomes "1230", padded to
            ' "00000000001230", and the result is "-00000000001230", 15 characters in total.
            FormateaNumerico = "-" & Right(("00000000000000" & Replace(Format(Math.Abs(CDec(importe)), "0.00"), System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator, "")), len - 1)
        End If
    End Function

End Class
