' Computes an employee's (legajo) income-tax deduction amounts for a fiscal month, with every
' query on its own freshly opened SqlConnection from CADENA_CONEXION_SQLSERVER. The minimum and
' special amounts start from the monthly scale row of SJ_GANANCIAS_DEDUCCIONES. The special amount
' then adds year-to-date sums from the per-employee increment table, and
' IncrementoDeduccionEspecial adds receipt concepts of the increment type to one of those same
' sums. DeduccionCargasFamilia walks the F.572 family rows and prices each one as the difference
' between two monthly scale rows. All functions but DeduccionMinimoNoImponible also filter on the
' shared REGISTRO_CUIT value, so it must be set before they are called.
Imports System.Data.SqlClient

''' <summary>
''' Income-tax deduction amounts read from SJ_GANANCIAS_DEDUCCIONES, keyed by PERIODO, and from
''' per-employee tables. Periods are "yyyy/MM" strings, e.g. "2023/07", and zero-padding the
''' month keeps text comparison in month order. Object values are assigned straight to Decimal,
''' which compiles only with Option Strict Off.
''' </summary>
Public Module mSJ_FUNCIONES_GANANICAS

    ''' <summary>
    ''' Returns the MINIMO column of the scale row whose PERIODO equals periodo_fiscal. The result
    ''' of Read is not checked, so a missing row makes Item(0) throw, and a NULL MINIMO cannot
    ''' convert to Decimal and throws too; a scale row must exist for every period asked for.
    ''' </summary>
    Public Function DeduccionMinimoNoImponible(periodo_fiscal As String) As Decimal

        Dim Retorno As Decimal

        ' OBTENEMOS LA ESCALA DE DEDUCCIONES GENERALES
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Using CMD As New SqlCommand("SELECT MINIMO FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", CN)

                CMD.Parameters.AddWithValue("@PERIODO", periodo_fiscal)

                Dim READER As SqlDataReader

                READER = CMD.ExecuteReader()

                READER.Read()

                Retorno = READER.Item(0)

                READER.Close()

            End Using

        End Using

        Return Retorno

    End Function

    ''' <summary>
    ''' Builds the special deduction for a legajo in three steps, each on its own connection. It
    ''' takes the ESPECIAL base of the period's scale row, then adds SUM(ESPECIAL) and then
    ''' SUM(MONTO) from the per-employee increment table over January through the given month of the
    ''' same year. For "2023/07" with base 100, ESPECIAL rows totalling 20 and MONTO rows totalling
    ''' 5, the result is 125.
    ''' </summary>
    Public Function DeduccionEspecial(legajo As Long, periodo_fiscal As String) As Decimal

        Dim Retorno As Decimal = 0

        ' OBTENEMOS EL IMPORTE POR DEDUCCION ESPECIAL ACTUAL
        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Using CMD As New SqlCommand("SELECT ESPECIAL FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", CN)

                CMD.Parameters.AddWithValue("@PERIODO", periodo_fiscal)

                Dim READER As SqlDataReader

                READER = CMD.ExecuteReader()

                READER.Read()

                ' Lookup by column name falls back to a case-insensitive match, so "especial"
                ' finds ESPECIAL; as in DeduccionMinimoNoImponible, a missing scale row throws
                ' here.
                Retorno = READER.Item("especial")

                READER.Close()

            End Using

        End Using

        ' AHORA IMPORTE A RESTAR SI LE FUERON INGRESADOS RECIBOS CON MONTO DE DEDUCCION ESPECIAL DE MESES ANTERIORES EN EL PERIODO FISCAL

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Using CMD As New SqlCommand(
                "SELECT SUM(ESPECIAL) AS SUMA_ESPECIAL " &
                "FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " &
                "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " &
                "AND LEGAJO = @LEGAJO " &
                "AND PERIODO >= @DESDE" &
                " AND PERIODO <= @HASTA", CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                ' The year comes from the first four characters, so "2023/07" gives @DESDE
                ' "2023/01" and @HASTA "2023/07", leaving out months of earlier years and months
                ' after the one being computed.
                CMD.Parameters.AddWithValue("@DESDE", Left(periodo_fiscal, 4) & "/01")
                CMD.Parameters.AddWithValue("@HASTA", periodo_fiscal)

                Dim READER As SqlDataReader = CMD.ExecuteReader()

                ' An aggregate without GROUP BY returns one row, and SUM is NULL when no rows
                ' match, so the IsDBNull test leaves Retorno at the base amount for an employee
                ' with no increments.
                If READER.Read() Then

                    If Not IsDBNull(READER("suma_especial")) Then

                        Retorno = Decimal.Add(Retorno, READER("suma_especial"))

                    End If

                End If

                READER.Close()

            End Using

        End Using

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            ' Same filter and same alias SUMA_ESPECIAL as the previous query, but it sums MONTO,
            ' so the reading code below is identical and its total is added on top.
            Using CMD As New SqlCommand(
                "SELECT SUM(MONTO) AS SUMA_ESPECIAL " &
                "FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES " &
                "WHERE REGISTRO_CUIT = @REGISTRO_CUIT " &
                "AND LEGAJO = @LEGAJO " &
                "AND PERIODO >= @DESDE" &
                " AND PERIODO <= @HASTA", CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                CMD.Parameters.AddWithValue("@DESDE", Left(periodo_fiscal, 4) & "/01")
                CMD.Parameters.AddWithValue("@HASTA", periodo_fiscal)

                Dim READER As SqlDataReader = CMD.ExecuteReader()

                If READER.Read() Then

                    If Not IsDBNull(READER("suma_especial")) Then

                        Retorno = Decimal.Add(Retorno, READER("suma_especial"))

                    End If

                End If

                READER.Close()

            End Using

        End Using

        Return Retorno

    End Function

    ''' <summary>
    ''' Adds two year-to-date totals for the legajo, January through periodo_fiscal. The first is
    ''' the MONTO of receipt concepts whose TIPO_GANANCIAS is the IncrementoDeduccionEspecial type.
    ''' The second is the ESPECIAL sum of the per-employee increment table, the same sum
    ''' DeduccionEspecial adds. Returns 0 when neither source has rows.
    ''' </summary>
    Public Function IncrementoDeduccionEspecial(legajo As Long, periodo_fiscal As String) As Decimal

        Dim Retorno As Decimal

        ' IMPORTE A RESTAR SI LE FUERON INGRESADOS RECIBOS CON MONTO DE DEDUCCION ESPECIAL PARA ESTE MES DE ESTE O DE OTRO ANIO FISCAL

        Retorno = 0

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            ' The receipt table stores ANIO and MES as numbers, so the query rebuilds the period
            ' text: STR pads the year and LTRIM strips it, and RIGHT('00' + ..., 2) pads the
            ' month. For example, ANIO 2023 and MES 7 give "2023/07", which can then be compared
            ' with @DESDE and @HASTA as text.
            Using CMD As New SqlCommand(
                "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "WHERE LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @DESDE AND " &
                "LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @HASTA" &
                " AND LEGAJO = @LEGAJO AND TIPO_GANANCIAS = @TIPO_GANANCIAS", CN)

                CMD.Parameters.AddWithValue("@DESDE", Left(periodo_fiscal, 4) & "/01")
                CMD.Parameters.AddWithValue("@HASTA", periodo_fiscal)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                ' The enum is sent as its numeric value, which is what the TINYINT TIPO_GANANCIAS
                ' column of receipt lines holds.
                CMD.Parameters.AddWithValue("@TIPO_GANANCIAS", SJ_TiposConceptoGananciaENUM.IncrementoDeduccionEspecial)

                Dim LECTOR As SqlDataReader = CMD.ExecuteReader()

                If LECTOR.Read Then

                    If Not IsDBNull(LECTOR(0)) Then

                        Retorno = Decimal.Add(Retorno, LECTOR(0))

                    End If

                End If

                LECTOR.Close()

            End Using

        End Using

        ' SUMAMOS PARA ESTE MES EN OPERACIONES DE AFIP

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            Using CMD As New SqlCommand("SELECT SUM(ESPECIAL) FROM SJ_TABLA_LEGAJOS_GANANCIAS_INCREMENTO_DEDUCCIONES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND PERIODO >= @DESDE AND PERIODO <= @HASTA", CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                CMD.Parameters.AddWithValue("@DESDE", Left(periodo_fiscal, 4) & "/01")
                CMD.Parameters.AddWithValue("@HASTA", periodo_fiscal)

                Dim READER As SqlDataReader = CMD.ExecuteReader()

                If READER.Read() Then

                    If Not IsDBNull(READER(0)) Then

                        Retorno = Decimal.Add(Retorno, READER(0))

                    End If

                End If

                READER.Close()

            End Using

        End Using

        Return Retorno

    End Function

    ''' <summary>
    ''' Sums the family-dependent deductions for the legajo in fiscal year anio_fiscal, counted up
    ''' to month mes_fiscal, from F.572 rows filed up to the active month. Each row adds the scale
    ''' column for its relationship at its last counted month minus the same column at the month
    ''' before its first counted month. The scale column is thus treated as an amount accumulated
    ''' since January. Each matching row adds its own span, so two rows for one person both count.
    ''' </summary>
    Public Function DeduccionCargasFamilia(legajo As Long, anio_fiscal As Short, mes_fiscal As Short, anio_activo As Short, mes_activo As Short) As Decimal

        Dim Retorno As Decimal = 0

        Dim FamiliaresHijos As Decimal = 0
        Dim FamiliaresConyugues As Decimal = 0
        Dim FamiliaresFamilia As Decimal = 0

        Using CN As New SqlConnection(CADENA_CONEXION_SQLSERVER)

            CN.Open()

            ' Only PARENTESCO, fecha_alta and fecha_baja are read from these rows, and ANIO =
            ' @EJERCICIO keeps rows of other years out even when the active period is later.
            Using CMD As New SqlCommand("SELECT * FROM SJ_TABLA_LEGAJOS_F572_DEDUCCIONES_FAMILIA WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ANIO = @EJERCICIO AND ANIO * 100 + MES <= @PERIODO", CN)

                CMD.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                CMD.Parameters.AddWithValue("@LEGAJO", legajo)
                CMD.Parameters.AddWithValue("@EJERCICIO", anio_fiscal)
                ' Rows whose ANIO and MES are later than the active month are left out, e.g.
                ' anything after 202309 for 2023 and 9.
                CMD.Parameters.AddWithValue("@PERIODO", CInt(anio_activo) * 100 + mes_activo)

                ' The CMD2 queries below run on CN while this reader is still open, which
                ' SqlClient allows only when the connection string enables
                ' MultipleActiveResultSets; otherwise their ExecuteReader throws.
                Dim READER As SqlDataReader = CMD.ExecuteReader

                Do While READER.Read

                    ' PARENTESCO is the text the F.572 family dialog saves. HIJO reads the hijo
                    ' column and CONYUGE the conyuge column. Every other relationship value
                    ' falls to Case Else and reads familiar.
                    Select Case READER("PARENTESCO").ToString

                        Case "HIJO"

                            ' Noviembre 2017: Ahora calculamos anual
                            Dim Monto_maximo_hijo_mes_anterior As Decimal = 0

                            ' fecha_alta and fecha_baja must not be NULL, because Month on
                            ' DBNull throws. An alta of an earlier year counts from January and
                            ' a baja of a later year to December; the year of the table always
                            ' comes from anio_fiscal.
                            Dim mes_fecha_alta As Integer = If(Year(READER("fecha_alta")) < anio_fiscal, 1, Month(READER("fecha_alta")))

                            ' When the first counted month is January there is nothing to
                            ' subtract. Otherwise the month before it is read: an alta in month 4
                            ' of anio_fiscal 2023 reads "2023/03".
                            If mes_fecha_alta > 1 Then

                                Using CMD2 As New SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", CN)

                                    CMD2.Parameters.AddWithValue("@PERIODO", anio_fiscal & "/" & Format(mes_fecha_alta - 1, "00"))

                                    Dim READER2 As SqlDataReader = CMD2.ExecuteReader()

                                    ' SJ_GANANCIAS_DEDUCCIONES needs a row for every month looked
                                    ' up. If Read finds none, reading the column throws.
                                    READER2.Read()

                                    Monto_maximo_hijo_mes_anterior = READER2("hijo")

                                    READER2.Close()

                                End Using

                            Else

                                Monto_maximo_hijo_mes_anterior = 0

                            End If

                            Dim Monto_maximo_hijo As Decimal = 0

                            Dim mes_fecha_baja As Integer = If(Year(READER("fecha_baja")) > anio_fiscal, 12, Month(READER("fecha_baja")))

                            ' The cap stops the count at the month being computed: with an alta in
                            ' month 4 of 2023, a baja in 2024 and mes_fiscal 9, 12 becomes 9. This
                            ' row then adds hijo at "2023/09" minus hijo at "2023/03".
                            If mes_fecha_baja > mes_fiscal Then

                                mes_fecha_baja = mes_fiscal

                            End If

                            Using CMD2 As New SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", CN)

                                CMD2.Parameters.AddWithValue("@PERIODO", anio_fiscal.ToString & "/" & Format(mes_fecha_baja, "00"))

                                Dim READER2 As SqlDataReader = CMD2.ExecuteReader()

                                READER2.Read()

                                Monto_maximo_hijo = READER2("hijo")

                                READER2.Close()

                            End Using

                            ' FamiliaresHijos accumulates over all HIJO rows; the CONYUGE and Case
                            ' Else branches repeat these steps on their own column and
                            ' accumulator.
                            FamiliaresHijos += Monto_maximo_hijo - Monto_maximo_hijo_mes_anterior

                        Case "CONYUGE"

                            ' Noviembre 2017: Ahora calculamos anual
                            Dim Monto_maximo_conyuge_mes_anterior As Decimal = 0

                            Dim mes_fecha_alta As Integer = If(Year(READER("fecha_alta")) < anio_fiscal, 1, Month(READER("fecha_alta")))

                            If mes_fecha_alta > 1 Then

                                Using CMD2 As New SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", CN)

                                    CMD2.Parameters.AddWithValue("@PERIODO", anio_fiscal.ToString & "/" & Format(mes_fecha_alta - 1, "00"))

                                    Dim READER2 As SqlDataReader = CMD2.ExecuteReader()

                                    READER2.Read()

                                    Monto_maximo_conyuge_mes_anterior = READER2("conyuge")

                                    READER2.Close()

                                End Using

                            Else

                                Monto_maximo_conyuge_mes_anterior = 0

                            End If

                            Dim Monto_maximo_conyuge As Decimal = 0

                            Dim mes_fecha_baja As Integer = If(Year(READER("fecha_baja")) > anio_fiscal, 12, Month(READER("fecha_baja")))

                            If mes_fecha_baja > mes_fiscal Then

                                mes_fecha_baja = mes_fiscal

                            End If

                            Using CMD2 As New SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", CN)

                                CMD2.Parameters.AddWithValue("@PERIODO", anio_fiscal.ToString & "/" & Format(mes_fecha_baja, "00"))

                                Dim READER2 As SqlDataReader = CMD2.ExecuteReader()

                                READER2.Read()

                                Monto_maximo_conyuge = READER2("conyuge")

                                READER2.Close()

                            End Using

                            FamiliaresConyugues += Monto_maximo_conyuge - Monto_maximo_conyuge_mes_anterior

                        Case Else

                            Dim Monto_maximo_familia_mes_anterior As Decimal = 0

                            Dim mes_fecha_alta As Integer = If(Year(READER("fecha_alta")) < anio_fiscal, 1, Month(READER("fecha_alta")))

                            If mes_fecha_alta > 1 Then

                                Using CMD2 As New SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", CN)

                                    CMD2.Parameters.AddWithValue("@PERIODO", anio_fiscal.ToString & "/" & Format(mes_fecha_alta - 1, "00"))

                                    Dim READER2 As SqlDataReader = CMD2.ExecuteReader()

                                    READER2.Read()

                                    Monto_maximo_familia_mes_anterior = READER2("familiar")

                                    READER2.Close()

                                End Using

                            Else

                                Monto_maximo_familia_mes_anterior = 0

                            End If

                            Dim Monto_maximo_familia As Decimal = 0

                            Dim mes_fecha_baja As Integer = If(Year(READER("fecha_baja")) > anio_fiscal, 12, Month(READER("fecha_baja")))

                            If mes_fecha_baja > mes_fiscal Then

                                mes_fecha_baja = mes_fiscal

                            End If

                            Using CMD2 As New SqlCommand("SELECT * FROM SJ_GANANCIAS_DEDUCCIONES WHERE PERIODO = @PERIODO", CN)

                                CMD2.Parameters.AddWithValue("@PERIODO", anio_fiscal.ToString & "/" & Format(mes_fecha_baja, "00"))

                                Dim READER2 As SqlDataReader = CMD2.ExecuteReader()

                                READER2.Read()

                                Monto_maximo_familia = READER2("familiar")

                                READER2.Close()

                            End Using

                            FamiliaresFamilia += Monto_maximo_familia - Monto_maximo_familia_mes_anterior

                    End Select

                Loop

                READER.Close()

            End Using

        End Using

        ' The three accumulators are combined only after the reader loop, so the result is 0 when
        ' no F.572 row matches.
        Retorno = FamiliaresHijos + FamiliaresConyugues + FamiliaresFamilia

        Return Retorno

    End Function

End Module
