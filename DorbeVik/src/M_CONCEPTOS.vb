' Provides the functions that payslip formulas call to read concept amounts and totals, in two
' families. One family works on ColeccionConceptosLiquidacion, the in-memory concepts of the
' payslip being calculated. The other sums stored rows of SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS in
' SQL Server. Every query takes the company, period and employee from REGISTRO_CUIT,
' M_PERIODO.ANIO/MES and M_LEGAJOS.LEGAJO, and many wrappers default to the current period. The
' in-memory loops read ValorMonto or ValorCantidad and check FALLA_CALCULO right after, so a
' failed evaluation stops the loop early. Where a total mixes types, Descuento amounts count
' against the others.
Imports GalteMex.Module1
Imports GalteMex.mSJ_TIPOS
''' <summary>
''' Members of a Module are reachable without qualification. They read shared state instead of
''' taking the employee, company and period as arguments, so that state must point at the payslip in
''' progress before any function here runs.
''' </summary>
Public Module M_CONCEPTOS

    ''' <summary>
    ''' Holds the concepts of the payslip being calculated, keyed by the code. It
    ''' must be set before any in-memory helper runs, because ContainsKey and For Each on Nothing
    ''' throw.
    ''' </summary>
    Public ColeccionConceptosLiquidacion As Dictionary(Of Integer, ClassConceptoLiquidacion)

    ''' <summary>
    ''' Reads one in-memory concept by code. Items must have been added with Codigo as
    ''' their key, or the lookup misses.
    ''' </summary>
    Function CON(Codigo As Integer) As Decimal

        ' ContainsKey is checked first, so a missing code goes to the error branch instead of
        ' surfacing as a KeyNotFoundException from the indexer.
        If ColeccionConceptosLiquidacion.ContainsKey(Codigo) Then
            ' CON does not check FALLA_CALCULO itself after ValorMonto, which is why SCON and the
            ' other callers test the flag.
            CON = ColeccionConceptosLiquidacion(Codigo).ValorMonto()
        Else
            ' Err.Raise throws, so the caller gets error vbObjectError + 513 with the Spanish
            ' message instead of a value for an unknown code.
            Err.Raise(vbObjectError + 513, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
            CON = 0
        End If

    End Function

    ''' <summary>
    ''' Adds CON for each code in argument order. Because CON raises for a missing code, one unknown
    ''' code aborts the whole sum instead of counting as zero. With no arguments the loop does not
    ''' run and the result stays 0. Example: codes with amounts 1500 and 250 give 1750.
    ''' </summary>
    Function SCON(ParamArray Parametros() As Integer) As Decimal

        For Each param As Integer In Parametros
            SCON += CON(param)
            ' When an evaluation sets FALLA_CALCULO, the function leaves with the partial sum
            ' gathered so far, so callers must look at the flag and not at the value.
            If FALLA_CALCULO Then Exit Function
        Next

    End Function

    ''' <summary>
    ''' Sums the stored IMPORTE of one concept code for the employee in the given year and month.
    ''' Every matching row is added, so several liquidations of the same period add up. TMPOR, TMPRE
    ''' and TMCAN below have the same shape over other columns.
    ''' </summary>
    Function TMIMP(Codigo As Long, ByVal anio As Short, ByVal mes As Short) As Decimal

        TMIMP = 0

        Using SqlConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Abre conexion
            SqlConexion.Open()
            ' Company, year, month, employee and code are numbers turned into text with ToString,
            ' so the filter compares numeric values. The connection string is
            ' CADENA_CONEXION_SQLSERVER.
            Using SqlComando As New SqlClient.SqlCommand("SELECT SUM(IMPORTE) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND ANIO = " + anio.ToString + " AND MES = " + mes.ToString + " AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND CODIGO = " + Codigo.ToString, SqlConexion)
                Dim SqlLector As SqlClient.SqlDataReader = SqlComando.ExecuteReader()
                ' SUM without GROUP BY always yields one row, so Read is normally true. When
                ' nothing matches, that row holds NULL.
                If SqlLector.Read Then
                    ' DBNull.ToString gives an empty string, which is how the NULL from a no-match
                    ' period becomes 0. ToString and Decimal.Parse both use the current culture,
                    ' so the decimal text round-trips.
                    If SqlLector(0).ToString <> "" Then
                        TMIMP = Decimal.Parse(SqlLector(0).ToString)
                    Else
                        TMIMP = 0
                    End If
                Else
                    TMIMP = 0
                End If
                SqlLector.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Same query as TMIMP but over PORCENTAJE, so two matching rows add their percentages together
    ''' instead of averaging them.
    ''' </summary>
    Function TMPOR(Codigo As Long, ByVal anio As Short, ByVal mes As Short) As Decimal

        TMPOR = 0

        Using SqlConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Abre conexion
            SqlConexion.Open()
            Using SqlComando As New SqlClient.SqlCommand("SELECT SUM(PORCENTAJE) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND ANIO = " + anio.ToString + " AND MES = " + mes.ToString + " AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND CODIGO = " + Codigo.ToString, SqlConexion)
                Dim SqlLector As SqlClient.SqlDataReader = SqlComando.ExecuteReader()
                If SqlLector.Read Then
                    If SqlLector(0).ToString <> "" Then
                        TMPOR = Decimal.Parse(SqlLector(0).ToString)
                    Else
                        TMPOR = 0
                    End If
                Else
                    TMPOR = 0
                End If
                SqlLector.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Sums PRECIO for the code and period. Several matching rows are added, and no rows give 0.
    ''' </summary>
    Function TMPRE(Codigo As Long, ByVal anio As Short, ByVal mes As Short) As Decimal

        TMPRE = 0

        Using SqlConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Abre conexion
            SqlConexion.Open()
            Using SqlComando As New SqlClient.SqlCommand("SELECT SUM(PRECIO) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND ANIO = " + anio.ToString + " AND MES = " + mes.ToString + " AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND CODIGO = " + Codigo.ToString, SqlConexion)
                Dim SqlLector As SqlClient.SqlDataReader = SqlComando.ExecuteReader()
                If SqlLector.Read Then
                    If SqlLector(0).ToString <> "" Then
                        TMPRE = Decimal.Parse(SqlLector(0).ToString)
                    Else
                        TMPRE = 0
                    End If
                Else
                    TMPRE = 0
                End If
                SqlLector.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Sums CANTIDAD for the code and period, returning 0 when the employee has no stored row for
    ''' that code.
    ''' </summary>
    Function TMCAN(Codigo As Long, ByVal anio As Short, ByVal mes As Short) As Decimal

        TMCAN = 0

        Using SqlConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Abre conexion
            SqlConexion.Open()
            Using SqlComando As New SqlClient.SqlCommand("SELECT SUM(CANTIDAD) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND ANIO = " + anio.ToString + " AND MES = " + mes.ToString + " AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND CODIGO = " + Codigo.ToString, SqlConexion)
                Dim SqlLector As SqlClient.SqlDataReader = SqlComando.ExecuteReader()
                If SqlLector.Read Then
                    If SqlLector(0).ToString <> "" Then
                        TMCAN = Decimal.Parse(SqlLector(0).ToString)
                    Else
                        TMCAN = 0
                    End If
                Else
                    TMCAN = 0
                End If
                SqlLector.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Current-period overload: year and month come from M_PERIODO. The three-argument call reaches
    ''' the query version, and the Integer code widens to Long on the way. The next three overloads
    ''' do the same for TMPOR, TMPRE and TMCAN.
    ''' </summary>
    Function TMIMP(Codigo As Integer) As Decimal

        Return TMIMP(Codigo, M_PERIODO.ANIO, M_PERIODO.MES)

    End Function

    Function TMPOR(Codigo As Integer) As Decimal

        Return TMPOR(Codigo, M_PERIODO.ANIO, M_PERIODO.MES)

    End Function

    Function TMPRE(Codigo As Integer) As Decimal

        Return TMPRE(Codigo, M_PERIODO.ANIO, M_PERIODO.MES)

    End Function

    Function TMCAN(Codigo As Integer) As Decimal

        Return TMCAN(Codigo, M_PERIODO.ANIO, M_PERIODO.MES)

    End Function

    ''' <summary>
    ''' Sums the stored MONTO of one concept code for the employee in the given year and month.
    ''' Unlike the in-memory CON, it never raises for an unknown code; a code with no rows gives 0.
    ''' </summary>
    Function TMCON(Codigo As Long, ByVal anio As Short, ByVal mes As Short) As Decimal

        TMCON = 0

        Using SqlConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Abre conexion
            SqlConexion.Open()
            Using SqlComando As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND ANIO = " + anio.ToString + " AND MES = " + mes.ToString + " AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND CODIGO = " + Codigo.ToString, SqlConexion)
                Dim SqlLector As SqlClient.SqlDataReader = SqlComando.ExecuteReader()
                If SqlLector.Read Then
                    ' The total is read through the SUMA alias by name, which the reader also
                    ' matches when the case differs.
                    If SqlLector("suma").ToString <> "" Then
                        TMCON = Decimal.Parse(SqlLector("suma").ToString)
                    Else
                        TMCON = 0
                    End If
                Else
                    TMCON = 0
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Current-period overload of TMCON, used by STMCON.
    ''' </summary>
    Function TMCON(codigo As Long) As Decimal

        Return TMCON(codigo, M_PERIODO.ANIO, M_PERIODO.MES)

    End Function

    ''' <summary>
    ''' Adds TMCON for each code, one query per code against the current period. Unknown codes add 0
    ''' and an empty call returns 0. There is no FALLA_CALCULO check because nothing here evaluates
    ''' in-memory concepts.
    ''' </summary>
    Function STMCON(ParamArray Parametros() As Long) As Decimal

        For Each param As Long In Parametros
            STMCON += TMCON(param)
        Next

    End Function

    ''' <summary>
    ''' Sums stored MONTO over every concept of one SJ_TiposConceptoENUM type for the employee and
    ''' period. No sign is applied, because a single type is summed; callers such as TMNT decide
    ''' which types to subtract.
    ''' </summary>
    Private Function TMTIPO(ByVal anio As Short, ByVal mes As Short, ByVal tipo As SJ_TiposConceptoENUM) As Decimal

        TMTIPO = 0

        Using SqlConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            ' Abre conexion
            SqlConexion.Open()
            ' The enum is written into the SQL as its underlying number through CType to Byte, so
            ' the TIPO column must hold the same numeric codes as SJ_TiposConceptoENUM.
            Using SqlComando As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND ANIO = " + anio.ToString + " AND MES = " + mes.ToString + " AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND TIPO = " + CType(tipo, Byte).ToString, SqlConexion)
                Dim SqlLector As SqlClient.SqlDataReader = SqlComando.ExecuteReader()
                If SqlLector.Read Then
                    If SqlLector(0).ToString <> "" Then
                        TMTIPO = Decimal.Parse(SqlLector(0).ToString)
                    Else
                        TMTIPO = 0
                    End If
                Else
                    TMTIPO = 0
                End If
                SqlLector.Close()
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Current-period shortcut used by TMNT and the parameterless TM* wrappers' logic.
    ''' </summary>
    Private Function TMTIPO(ByVal tipo As SJ_TiposConceptoENUM) As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, tipo)

    End Function

    ''' <summary>
    ''' Sums stored MONTO of one concept code for the employee over a range of periods instead of
    ''' one month. Both ends of the range are inclusive, and the periods are compared as text, so
    ''' desde and hasta must use the same year/month form the query builds.
    ''' </summary>
    Function TPCON(Codigo As Long, desde As String, hasta As String) As Decimal

        TPCON = 0


        Using SqlConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        ' Abre conexion
        SqlConexion.Open()
        ' Each row's period is rebuilt as text: the year unpadded, a slash, then the month padded
        ' to two digits, so month 3 becomes the year followed by '/03'. Because months always have
        ' two digits, text order matches period order for years of equal length.
        Dim SqlComando As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @hasta AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND CODIGO = " + Codigo.ToString, SqlConexion)
        ' A Nothing bound becomes an empty string. An empty desde sets no lower limit, since every
        ' period text compares greater. An empty hasta matches no period, so the sum is NULL and
        ' the function returns 0.
        SqlComando.Parameters.AddWithValue("@desde", If(desde, ""))
        SqlComando.Parameters.AddWithValue("@hasta", If(hasta, ""))
        Dim SqlLector As SqlClient.SqlDataReader = SqlComando.ExecuteReader()
        If SqlLector.Read Then
            If SqlLector("suma").ToString <> "" Then
                TPCON = Decimal.Parse(SqlLector("suma").ToString)
            Else
                TPCON = 0
            End If
        Else
            TPCON = 0
        End If
        SqlLector.Close()
        End Using


    End Function

    ''' <summary>
    ''' Rebuilds from stored rows of the current period the same combination NETO applies in memory.
    ''' Remunerativo, SAC, NoRemunerativo, Redondeo and AsignacionFamiliar add; Descuento and
    ''' Retencion subtract; Contribucion, ProvisionSAC, Neto and Otro are left out. Each type is one
    ''' query, so a call runs seven. Example: 1000 remunerative, 170 discounts, 20 rounding and 50
    ''' retentions give 1000 - 170 + 20 - 50 = 800.
    ''' </summary>
    Function TMNT() As Decimal

        Return TMTIPO(SJ_TiposConceptoENUM.Remunerativo) - TMTIPO(SJ_TiposConceptoENUM.Descuento) + TMTIPO(SJ_TiposConceptoENUM.SAC) + TMTIPO(SJ_TiposConceptoENUM.NoRemunerativo) + TMTIPO(SJ_TiposConceptoENUM.Redondeo) + TMTIPO(SJ_TiposConceptoENUM.AsignacionFamiliar) - TMTIPO(SJ_TiposConceptoENUM.Retencion)

    End Function

    ''' <summary>
    ''' Range version of TMTIPO. It sums stored MONTO for one type over the inclusive desde..hasta
    ''' range, with the same text period comparison and Nothing handling as TPCON.
    ''' </summary>
    Private Function TPTIPO(ByVal tipo As SJ_TiposConceptoENUM, desde As String, hasta As String) As Decimal

        TPTIPO = 0


        Using SqlConexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        ' Abre conexion
        SqlConexion.Open()
        Dim SqlComando As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) >= @desde AND LTRIM(STR(ANIO)) + '/' + RIGHT('00' + LTRIM(STR(MES)),2) <= @hasta AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND TIPO = '" + CType(tipo, Byte).ToString + "'", SqlConexion)
        SqlComando.Parameters.AddWithValue("@desde", If(desde, ""))
        SqlComando.Parameters.AddWithValue("@hasta", If(hasta, ""))
        Dim SqlLector As SqlClient.SqlDataReader = SqlComando.ExecuteReader()
        If SqlLector.Read Then
            If SqlLector("suma").ToString <> "" Then
                TPTIPO = Decimal.Parse(SqlLector("suma").ToString)
            Else
                TPTIPO = 0
            End If
        Else
            TPTIPO = 0
        End If
        SqlLector.Close()
        End Using


    End Function

    ''' <summary>
    ''' TPRE and the nine wrappers after it each fix one SJ_TiposConceptoENUM value for TPTIPO, so
    ''' each call is one query over the given range. None of them changes the sign, so a range of
    ''' discounts comes back positive.
    ''' </summary>
    Function TPRE(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.Remunerativo, desde, hasta)

    End Function

    Function TPDS(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.Descuento, desde, hasta)

    End Function

    Function TPSA(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.SAC, desde, hasta)

    End Function

    Function TPNR(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.NoRemunerativo, desde, hasta)

    End Function

    Function TPRD(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.Redondeo, desde, hasta)

    End Function

    Function TPAF(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.AsignacionFamiliar, desde, hasta)

    End Function

    Function TPRT(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.Retencion, desde, hasta)

    End Function

    Function TPCT(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.Contribucion, desde, hasta)

    End Function

    Function TPPS(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.ProvisionSAC, desde, hasta)

    End Function

    Function TPNT(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.Neto, desde, hasta)

    End Function

    Function TPOT(desde As String, hasta As String) As Decimal

        Return TPTIPO(SJ_TiposConceptoENUM.Otro, desde, hasta)

    End Function

    ''' <summary>
    ''' TOTRE through TOTOT are the in-memory counterparts of the TM* type totals. Each passes one
    ''' type to TOTTIPO, which reads the payslip being calculated instead of the database. A failed
    ''' evaluation yields Decimal.MinValue instead of a total.
    ''' </summary>
    Function TOTRE() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Remunerativo)

    End Function

    Function TOTDS() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Descuento)

    End Function

    Function TOTSA() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.SAC)

    End Function

    Function TOTNR() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.NoRemunerativo)

    End Function

    Function TOTRD() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Redondeo)

    End Function


    Function TOTAF() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.AsignacionFamiliar)

    End Function

    Function TOTRT() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Retencion)

    End Function

    Function TOTCT() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Contribucion)

    End Function

    Function TOTPS() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.ProvisionSAC)

    End Function

    Function TOTNT() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Neto)

    End Function

    Function TOTOT() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Otro)

    End Function

    ''' <summary>
    ''' Adds ValorMonto of every in-memory concept whose tipo equals the requested type, then passes
    ''' the sum to Redondeo5 with 2 as its second argument. An empty collection, or a type without
    ''' concepts, passes 0.
    ''' </summary>
    Private Function TOTTIPO(ByVal tipo As SJ_TiposConceptoENUM) As Decimal

        Dim suma As Decimal = 0
        ' Recorre todos los conceptos
        For Each CLL As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            ' The amount is added without a sign, so a Descuento total is positive and NETO and
            ' COMPROMISO subtract it themselves.
            If CLL.tipo = tipo Then
                suma = suma + CLL.ValorMonto()
                ' A failed evaluation returns Decimal.MinValue as a marker, not a partial sum.
                ' Callers have to check FALLA_CALCULO before using the value in arithmetic.
                If FALLA_CALCULO Then Return Decimal.MinValue
            End If
        Next
        Return Redondeo5(suma, 2)

    End Function

    ''' <summary>
    ''' Combines the in-memory type totals: earnings types add, Descuento and Retencion subtract.
    ''' Example: TOTRE 1000, TOTDS 170, TOTNR 100, TOTRD 0.30, TOTAF 50 and TOTRT 30 give 1000 - 170
    ''' + 100 + 0.30 + 50 - 30 = 950.30. TMNT applies the same formula to stored rows.
    ''' </summary>
    Function NETO() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Remunerativo) - TOTTIPO(SJ_TiposConceptoENUM.Descuento) + TOTTIPO(SJ_TiposConceptoENUM.SAC) + TOTTIPO(SJ_TiposConceptoENUM.NoRemunerativo) + TOTTIPO(SJ_TiposConceptoENUM.Redondeo) + TOTTIPO(SJ_TiposConceptoENUM.AsignacionFamiliar) - TOTTIPO(SJ_TiposConceptoENUM.Retencion)

    End Function

    ''' <summary>
    ''' Same sum as NETO plus Contribucion and ProvisionSAC, and Retencion is not subtracted, so
    ''' retentions leave this total unchanged. With the NETO example plus 200 contributions and 80
    ''' provision, the result is 1000 - 170 + 100 + 0.30 + 50 + 200 + 80 = 1260.30.
    ''' </summary>
    Function COMPROMISO() As Decimal

        Return TOTTIPO(SJ_TiposConceptoENUM.Remunerativo) - TOTTIPO(SJ_TiposConceptoENUM.Descuento) + TOTTIPO(SJ_TiposConceptoENUM.SAC) + TOTTIPO(SJ_TiposConceptoENUM.NoRemunerativo) + TOTTIPO(SJ_TiposConceptoENUM.Redondeo) + TOTTIPO(SJ_TiposConceptoENUM.AsignacionFamiliar) + TOTTIPO(SJ_TiposConceptoENUM.Contribucion) + TOTTIPO(SJ_TiposConceptoENUM.ProvisionSAC)

    End Function

    ''' <summary>
    ''' Totals ValorCantidad of in-memory concepts of one SJ_TiposConceptoSicossENUM group, so it
    ''' adds quantities, not amounts. No rounding is applied.
    ''' </summary>
    Function TSICOSS(ByVal Tipo As SJ_TiposConceptoSicossENUM) As Decimal

        Dim suma As Decimal = 0
        ' Recorre todos los conceptos
        For Each CLL As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            If CLL.tipo_sicoss = Tipo Then
                suma += CLL.ValorCantidad
                ' On failure this returns 0, not Decimal.MinValue as TOTTIPO does, so a zero
                ' result cannot be told apart from a failure without the flag.
                If FALLA_CALCULO Then Return 0
            End If
        Next
        Return suma

    End Function

    ''' <summary>
    ''' TDJRE through TDJCTOS each pick one SJ_TiposDejosENUM value and return TOTDJ for it.
    ''' </summary>
    Function TDJRE() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.Remunerativo)

    End Function

    Function TDJNR() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.Noremunerativo)

    End Function

    Function TDJSA() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.SAC)

    End Function

    Function TDJAPADHOS() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.AporteAdherenteObraSocial)

    End Function

    Function TDJAPADHSF() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.AporteAdherenteServicioFunebre)

    End Function

    Function TDJAPJU() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.AporteJubilatorio)

    End Function

    Function TDJAPOS() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.AporteObraSocial)

    End Function

    Function TDJAPSF() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.AporteServicioFunebre)

    End Function

    Function TDJOTRT() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.OtrasRetenciones)

    End Function

    Function TDJCTJU() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.ContribucionJubilatoria)

    End Function

    Function TDJCTOS() As Decimal

        Return TOTDJ(SJ_TiposDejosENUM.ContribucionObraSocial)

    End Function

    ''' <summary>
    ''' Totals in-memory concepts by tipo_dejos, with the sign taken from the main tipo. Example: a
    ''' Remunerativo of 1000 and a Descuento of 150 with the same tipo_dejos give 850.
    ''' </summary>
    Private Function TOTDJ(ByVal pTipo_dejos As SJ_TiposDejosENUM) As Decimal

        Dim suma As Decimal = 0
        ' Recorre todos los conceptos
        For Each CLL As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            If CLL.tipo_dejos = pTipo_dejos Then
                ' Only Descuento is subtracted here; Retencion and every other type add.
                If CLL.tipo <> SJ_TiposConceptoENUM.Descuento Then
                    suma += CLL.ValorMonto
                Else
                    suma -= CLL.ValorMonto
                End If
            End If
            ' The flag is tested after every concept, matched or not, and returns 0 instead of a
            ' partial sum. If the flag is already set on entry and the collection is not empty,
            ' the first iteration returns 0.
            If FALLA_CALCULO Then Return 0
        Next
        Return suma

    End Function

    ''' <summary>
    ''' TMRE through TMOT come in pairs. The (anio, mes) form queries any stored period, and the
    ''' parameterless form uses M_PERIODO. Each pair goes through TMTIPO, one query per call, with
    ''' no sign change.
    ''' </summary>
    Function TMRE(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.Remunerativo)

    End Function

    Function TMRE() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.Remunerativo)

    End Function

    Function TMDS(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.Descuento)

    End Function

    Function TMDS() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.Descuento)

    End Function

    Function TMSA(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.SAC)

    End Function

    Function TMSA() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.SAC)

    End Function

    Function TMNR(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.NoRemunerativo)

    End Function

    Function TMNR() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.NoRemunerativo)

    End Function

    Function TMRD(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.Redondeo)

    End Function

    Function TMRD() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.Redondeo)

    End Function


    Function TMAF(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.AsignacionFamiliar)

    End Function

    Function TMAF() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.AsignacionFamiliar)

    End Function

    Function TMRT(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.Retencion)

    End Function

    Function TMRT() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.Retencion)

    End Function

    Function TMCT(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.Contribucion)

    End Function

    Function TMCT() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.Contribucion)

    End Function

    Function TMPS(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.ProvisionSAC)

    End Function

    Function TMPS() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.ProvisionSAC)

    End Function

    Function TMOT(anio As Short, mes As Short) As Decimal

        Return TMTIPO(anio, mes, SJ_TiposConceptoENUM.Otro)

    End Function

    Function TMOT() As Decimal

        Return TMTIPO(M_PERIODO.ANIO, M_PERIODO.MES, SJ_TiposConceptoENUM.Otro)

    End Function

    ''' <summary>
    ''' Computes how much to add so the net total reaches the next multiple of 10 to the power -d; d
    ''' defaults to 0. The base is NETO's combination without the Redondeo type, so an existing
    ''' rounding concept does not feed into its own amount.
    ''' </summary>
    Function REDO(Optional d As Integer = 0) As Decimal

        Dim suma As Decimal = TOTRE() - TOTDS() + TOTSA() + TOTNR() + TOTAF() - TOTRT()
        ' Ad truncates the absolute value to d decimals and restores the sign, so it moves toward
        ' zero: with d = 0, 1234.40 gives 1234 and -10.30 gives -10. Because 10 ^ d is a Double,
        ' the product is computed in Double.
        Dim Ad As Decimal = Math.Sign(suma) * Int(Math.Abs(suma) * 10 ^ d) / 10 ^ d
        ' One unit of the last kept decimal minus the dropped fraction is returned only when it is
        ' below one unit. Example with d = 0: 1234.40 leaves 0.40, and 1 - 0.40 = 0.60 is
        ' returned, reaching 1235. An exact 1234.00 gives 1, not below 1, so the result is 0. The
        ' value -10.30 gives 1 + 0.30 = 1.30, so the result is 0. With d = 2, 100.456 gives 0.01 -
        ' 0.006 = 0.004.
        REDO = IIf((1 / 10 ^ CDbl(d) - CDbl((suma - Ad)) < 1 / 10 ^ CDbl(d)), 1 / 10 ^ CDbl(d) - CDbl((suma - Ad)), 0)

    End Function

    ''' <summary>
    ''' Pairs the in-memory base RISU(i) with the remaining ceiling NRTSU(i), then passes the
    ''' comparison and both values to SSI. All arguments are evaluated before the call, so each call
    ''' runs NRTSU's query twice and walks the collection twice.
    ''' </summary>
    Function SUIM(ByVal i As Byte) As Decimal
        Return SSI(RISU(i) < NRTSU(i), RISU(i), NRTSU(i))
    End Function

    ''' <summary>
    ''' Same pairing for the SAC group: RISA against NRTSA.
    ''' </summary>
    Function SAIM(ByVal i As Byte) As Decimal
        Return SSI(RISA(i) < NRTSA(i), RISA(i), NRTSA(i))
    End Function

    ''' <summary>
    ''' Same pairing for Vacaciones: RIVA against NRTVA.
    ''' </summary>
    Function VAIM(ByVal i As Byte) As Decimal
        Return SSI(RIVA(i) < NRTVA(i), RIVA(i), NRTVA(i))
    End Function

    ''' <summary>
    ''' BAIM and OTIM have no ceiling step and return the in-memory totals of RIBA and RIOT as they
    ''' are.
    ''' </summary>
    Function BAIM(ByVal i As Byte) As Decimal
        Return RIBA(i)
    End Function

    Function OTIM(ByVal i As Byte) As Decimal
        Return RIOT(i)
    End Function

    ''' <summary>
    ''' Sums in-memory concepts of the Sueldos, HorasExtras, ZonaDesfavorable, Adicionales, Premios
    ''' and Noremunerativo groups that are flagged in sicoss_ri at index i, with Descuento concepts
    ''' subtracted. Example: a Sueldos concept of 2000 and a HorasExtras Descuento of 300, both
    ''' flagged at i, give 1700.
    ''' </summary>
    Private Function RISU(ByVal i As Byte) As Decimal

        Dim Ri_Maxima_Sin_Topes_Sin_Redondeo As Decimal = 0

        ' Recorre todos los conceptos
        For Each clc As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            ' This group list is the same one TMRISU filters in the database, so the in-memory and
            ' stored bases cover the same concepts.
            If clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.Sueldos Or
                clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.HorasExtras Or
                clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.ZonaDesfavorable Or
                clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.Adicionales Or
                clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.Premios Or
                clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.Noremunerativo Then
                ' ValorMonto is evaluated only for concepts that pass both the group test and the
                ' slot flag, so unflagged concepts cannot set FALLA_CALCULO here.
                If clc.sicoss_ri(i) Then
                    If clc.tipo <> SJ_TiposConceptoENUM.Descuento Then
                        Ri_Maxima_Sin_Topes_Sin_Redondeo += clc.ValorMonto()
                    Else
                        Ri_Maxima_Sin_Topes_Sin_Redondeo -= clc.ValorMonto()
                    End If
                    ' Exit For returns the partial sum without a marker, so callers must check
                    ' FALLA_CALCULO themselves.
                    If FALLA_CALCULO Then Exit For
                End If
            End If
        Next

        ' Devuelve
        RISU = Ri_Maxima_Sin_Topes_Sin_Redondeo
    End Function

    ''' <summary>
    ''' Same signed sum as RISU, limited to the SAC group, and with the same partial-sum behavior on
    ''' failure.
    ''' </summary>
    Function RISA(ByVal i As Byte) As Decimal

        Dim Ri_Maxima_Sin_Topes_Sin_Redondeo As Decimal = 0

        ' Recorre todos los conceptos
        For Each clc As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            If clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.SAC Then
                If clc.sicoss_ri(i) Then
                    If clc.tipo <> SJ_TiposConceptoENUM.Descuento Then
                        Ri_Maxima_Sin_Topes_Sin_Redondeo += clc.ValorMonto()
                    Else
                        Ri_Maxima_Sin_Topes_Sin_Redondeo -= clc.ValorMonto()
                    End If
                    If FALLA_CALCULO Then Exit For
                End If
            End If
        Next

        ' Devuelve
        RISA = Ri_Maxima_Sin_Topes_Sin_Redondeo
    End Function

    ''' <summary>
    ''' Same signed sum, limited to the Vacaciones group.
    ''' </summary>
    Function RIVA(ByVal i As Byte) As Decimal

        Dim Ri_Maxima_Sin_Topes_Sin_Redondeo As Decimal = 0

        ' Recorre todos los conceptos
        For Each clc As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            If clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.Vacaciones Then
                If clc.sicoss_ri(i) Then
                    If clc.tipo <> SJ_TiposConceptoENUM.Descuento Then
                        Ri_Maxima_Sin_Topes_Sin_Redondeo += clc.ValorMonto()
                    Else
                        Ri_Maxima_Sin_Topes_Sin_Redondeo -= clc.ValorMonto()
                    End If
                    If FALLA_CALCULO Then Exit For
                End If
            End If
        Next

        ' Devuelve
        RIVA = Ri_Maxima_Sin_Topes_Sin_Redondeo
    End Function

    ''' <summary>
    ''' Same signed sum for the BaseAdicionalAportesyContribucionesOS group. BAIM returns it without
    ''' a ceiling.
    ''' </summary>
    Function RIBA(ByVal i As Byte) As Decimal

        Dim Ri_Maxima_Sin_Topes_Sin_Redondeo As Decimal = 0

        ' Recorre todos los conceptos
        For Each clc As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            If clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.BaseAdicionalAportesyContribucionesOS Then
                If clc.sicoss_ri(i) Then
                    If clc.tipo <> SJ_TiposConceptoENUM.Descuento Then
                        Ri_Maxima_Sin_Topes_Sin_Redondeo += clc.ValorMonto()
                    Else
                        Ri_Maxima_Sin_Topes_Sin_Redondeo -= clc.ValorMonto()
                    End If
                    If FALLA_CALCULO Then Exit For
                End If
            End If
        Next

        ' Devuelve
        RIBA = Ri_Maxima_Sin_Topes_Sin_Redondeo
    End Function

    ''' <summary>
    ''' Same signed sum for the Otros group. OTIM returns it as it is.
    ''' </summary>
    Function RIOT(ByVal i As Byte) As Decimal

        Dim Ri_Maxima_Sin_Topes_Sin_Redondeo As Decimal = 0

        ' Recorre todos los conceptos
        For Each clc As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            If clc.tipo_sicoss = SJ_TiposConceptoSicossENUM.Otros Then
                If clc.sicoss_ri(i) Then
                    If clc.tipo <> SJ_TiposConceptoENUM.Descuento Then
                        Ri_Maxima_Sin_Topes_Sin_Redondeo += clc.ValorMonto()
                    Else
                        Ri_Maxima_Sin_Topes_Sin_Redondeo -= clc.ValorMonto()
                    End If
                    If FALLA_CALCULO Then Exit For
                End If
            End If
        Next

        ' Devuelve
        RIOT = Ri_Maxima_Sin_Topes_Sin_Redondeo
    End Function

    ''' <summary>
    ''' Computes how much of the ceiling SICOSS_TOPEMAX(i) is left after the amounts already stored
    ''' for the employee in the current period. Example: a ceiling of 500000 with 320000 stored
    ''' leaves 180000; with 600000 stored it leaves 0.
    ''' </summary>
    Function NRTSU(ByVal i As Short) As Double

        Dim acu As Decimal = 0

        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Dim Sentencia As String
            ' The CASE negates Descuento rows. The join to SJ_LIQUIDACIONES_RECIBOS keeps only
            ' concept rows with a receipt row of the same company, year, month, liquidation and
            ' employee. The join to SJ_TABLA_CONCEPTOS supplies TIPO, TIPO_SICOSS and the slot
            ' flags. Because i is spliced into the column name, it must name an existing
            ' SICOSS_TIPOREM column.
            Sentencia = "SELECT SUM(MONTO * CASE WHEN SJ_TABLA_CONCEPTOS.TIPO = " + CType(SJ_TiposConceptoENUM.Descuento, Byte).ToString + " THEN -1 ELSE 1 END) AS SUMA_MONTO " +
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " +
                                    "SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN " +
                                    "SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + M_PERIODO.ANIO.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + M_PERIODO.MES.ToString + " AND " +
                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND " +
                                    "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" + i.ToString + " = 1 AND " +
                                    "(SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 3 OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 10 OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 12 OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 13 OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 17 OR SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 18)"
            Using Comando As New SqlClient.SqlCommand(Sentencia, Conexion)
                Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader
                If Lector.Read Then
                    ' SUM over no rows is NULL, so no matching rows leave acu at 0 and the whole
                    ' ceiling remains available.
                    If Lector(0) IsNot DBNull.Value Then
                        acu = Lector(0)
                    Else
                        acu = 0
                    End If
                End If
                Lector.Close()
            End Using
        End Using

        ' Devuelve
        If SICOSS_TOPEMAX(i) <> Decimal.MinValue Then
            ' Stored amounts at or above the ceiling clamp the remainder to 0 instead of letting
            ' it go negative.
            If acu < SICOSS_TOPEMAX(i) Then
                NRTSU = SICOSS_TOPEMAX(i) - acu
            Else
                NRTSU = 0
            End If
        Else
            ' Decimal.MinValue from SICOSS_TOPEMAX means no ceiling, and the largest Decimal is
            ' returned. The Double result holds it only approximately, but it still exceeds any
            ' real amount it is compared with.
            NRTSU = Decimal.MaxValue
        End If
    End Function

    ''' <summary>
    ''' Same remaining-ceiling calculation as NRTSU, limited to TIPO_SICOSS 14. It is paired with
    ''' RIVA in VAIM.
    ''' </summary>
    Function NRTVA(ByVal i As Short) As Double

        Dim acu As Decimal = 0

        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Dim Sentencia As String
            Sentencia = "SELECT SUM(MONTO * CASE WHEN SJ_TABLA_CONCEPTOS.TIPO = " + CType(SJ_TiposConceptoENUM.Descuento, Byte).ToString + " THEN -1 ELSE 1 END) AS SUMA_MONTO " +
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " +
                                    "SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN " +
                                    "SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + M_PERIODO.ANIO.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + M_PERIODO.MES.ToString + " AND " +
                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND " +
                                    "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" + i.ToString + " = 1 AND " +
                                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 14"
            Using Comando As New SqlClient.SqlCommand(Sentencia, Conexion)
                Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader
                If Lector.Read Then
                    If Lector(0) IsNot DBNull.Value Then
                        acu = Lector(0)
                    Else
                        acu = 0
                    End If
                End If
                Lector.Close()
            End Using
        End Using

        ' Devuelve
        If SICOSS_TOPEMAX(i) <> Decimal.MinValue Then
            If acu < SICOSS_TOPEMAX(i) Then
                NRTVA = SICOSS_TOPEMAX(i) - acu
            Else
                NRTVA = 0
            End If
        Else
            NRTVA = Decimal.MaxValue
        End If
    End Function

    ''' <summary>
    ''' Same calculation limited to TIPO_SICOSS 11, paired with RISA in SAIM. The three NRT
    ''' functions share the ceiling SICOSS_TOPEMAX(i), and each subtracts only its own stored group.
    ''' </summary>
    Function NRTSA(ByVal i As Short) As Double

        Dim acu As Decimal = 0

        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Dim Sentencia As String
            Sentencia = "SELECT SUM(MONTO * CASE WHEN SJ_TABLA_CONCEPTOS.TIPO = " + CType(SJ_TiposConceptoENUM.Descuento, Byte).ToString + " THEN -1 ELSE 1 END) AS SUMA_MONTO " +
                                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " +
                                    "SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND " +
                                        "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN " +
                                    "SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + M_PERIODO.ANIO.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + M_PERIODO.MES.ToString + " AND " +
                                    "SJ_LIQUIDACIONES_RECIBOS.LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND " +
                                    "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" + i.ToString + " = 1 AND " +
                                    "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 11"
            Using Comando As New SqlClient.SqlCommand(Sentencia, Conexion)
                Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader
                If Lector.Read Then
                    If Lector(0) IsNot DBNull.Value Then
                        acu = Lector(0)
                    Else
                        acu = 0
                    End If
                End If
                Lector.Close()
            End Using
        End Using

        ' Devuelve
        If SICOSS_TOPEMAX(i) <> Decimal.MinValue Then
            If acu < SICOSS_TOPEMAX(i) Then
                NRTSA = SICOSS_TOPEMAX(i) - acu
            Else
                NRTSA = 0
            End If
        Else
            NRTSA = Decimal.MaxValue
        End If

    End Function

    ''' <summary>
    ''' Database counterpart of RISU. It reads every stored concept row of the employee for the
    ''' current period, with catalog data, and filters in code by slot flag and the same six groups,
    ''' negating Descuento rows. Unlike NRTSU it does not join SJ_LIQUIDACIONES_RECIBOS, so a
    ''' concept row counts even without a receipt row.
    ''' </summary>
    Function TMRISU(ByVal i As Byte) As Decimal
        Dim TotalRi As Decimal = 0
        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Dim SentenciaSql As String
            ' Only SICOSS_TIPOREM1 through SICOSS_TIPOREM9 (plus SICOSS_TIPOREMT) are selected, so
            ' the loop below can read slot i only for i from 1 to 9.
            SentenciaSql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.TIPO, SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM1, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM2, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM3, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM4, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM5, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM6, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM7, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM8, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 " +
                                "FROM " +
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " +
                                    "SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + M_PERIODO.ANIO.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + M_PERIODO.MES.ToString + " AND " +
                                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " + M_LEGAJOS.LEGAJO.ToString
            Using Comando As New SqlClient.SqlCommand(SentenciaSql, Conexion)
                Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader
                Dim momentrem As Decimal
                Do While Lector.Read
                    ' The column name is built from sicoss_tiporem and i, and the reader finds it
                    ' regardless of case. The flag is cast to Boolean and tipo_sicoss to Byte
                    ' before comparing with the enum.
                    If CType(Lector("sicoss_tiporem" & i), Boolean) And (
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.Noremunerativo Or
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.Sueldos Or
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.HorasExtras Or
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.ZonaDesfavorable Or
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.Adicionales Or
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.Premios) Then
                        ' Descuento rows are negated so they lower the base; every other type adds
                        ' as stored.
                        If CType(Lector("tipo"), Byte) <> SJ_TiposConceptoENUM.Descuento Then
                            momentrem = Lector("monto")
                        Else
                            momentrem = -CDec(Lector("monto"))
                        End If
                        TotalRi += momentrem
                    End If
                Loop
                Lector.Close()
            End Using
        End Using
        Return TotalRi
    End Function

    ''' <summary>
    ''' Same stored-row scan as TMRISU, keeping only the SAC group.
    ''' </summary>
    Function TMRISA(ByVal i As Byte) As Decimal
        Dim TotalRi As Decimal = 0
        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Dim SentenciaSql As String
            SentenciaSql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.TIPO, SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM1, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM2, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM3, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM4, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM5, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM6, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM7, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM8, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 " +
                                "FROM " +
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " +
                                    "SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + M_PERIODO.ANIO.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + M_PERIODO.MES.ToString + " AND " +
                                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " + M_LEGAJOS.LEGAJO.ToString
            Using Comando As New SqlClient.SqlCommand(SentenciaSql, Conexion)
                Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader
                Dim momentrem As Decimal
                Do While Lector.Read
                    If CType(Lector("sicoss_tiporem" & i), Boolean) And (
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.SAC) Then
                        If CType(Lector("tipo"), Byte) <> SJ_TiposConceptoENUM.Descuento Then
                            momentrem = Lector("monto")
                        Else
                            momentrem = -CDec(Lector("monto"))
                        End If
                        TotalRi += momentrem
                    End If
                Loop
                Lector.Close()
            End Using
        End Using
        Return TotalRi
    End Function

    ''' <summary>
    ''' Same scan, keeping only the Vacaciones group.
    ''' </summary>
    Function TMRIVA(ByVal i As Byte) As Decimal
        Dim TotalRi As Decimal = 0
        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Dim SentenciaSql As String
            SentenciaSql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.TIPO, SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM1, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM2, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM3, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM4, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM5, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM6, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM7, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM8, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 " +
                                "FROM " +
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " +
                                    "SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + M_PERIODO.ANIO.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + M_PERIODO.MES.ToString + " AND " +
                                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " + M_LEGAJOS.LEGAJO.ToString
            Using Comando As New SqlClient.SqlCommand(SentenciaSql, Conexion)
                Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader
                Dim momentrem As Decimal
                Do While Lector.Read
                    If CType(Lector("sicoss_tiporem" & i), Boolean) And (
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.Vacaciones) Then
                        If CType(Lector("tipo"), Byte) <> SJ_TiposConceptoENUM.Descuento Then
                            momentrem = Lector("monto")
                        Else
                            momentrem = -CDec(Lector("monto"))
                        End If
                        TotalRi += momentrem
                    End If
                Loop
                Lector.Close()
            End Using
        End Using
        Return TotalRi
    End Function

    ''' <summary>
    ''' Same scan, keeping only the Otros group.
    ''' </summary>
    Function TMRIOT(ByVal i As Byte) As Decimal
        Dim TotalRi As Decimal = 0
        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Dim SentenciaSql As String
            SentenciaSql = "SELECT SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, SJ_TABLA_CONCEPTOS.TIPO, SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM1, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM2, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM3, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM4, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM5, " +
                                "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM6, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM7, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM8, SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM9 " +
                                "FROM " +
                                "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN " +
                                    "SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " +
                                "WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " + M_PERIODO.ANIO.ToString + " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " + M_PERIODO.MES.ToString + " AND " +
                                    "SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = " + M_LEGAJOS.LEGAJO.ToString
            Using Comando As New SqlClient.SqlCommand(SentenciaSql, Conexion)
                Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader
                Dim momentrem As Decimal
                Do While Lector.Read
                    If CType(Lector("sicoss_tiporem" & i), Boolean) And (
                            CType(Lector("tipo_sicoss"), Byte) = SJ_TiposConceptoSicossENUM.Otros) Then
                        If CType(Lector("tipo"), Byte) <> SJ_TiposConceptoENUM.Descuento Then
                            momentrem = Lector("monto")
                        Else
                            momentrem = -CDec(Lector("monto"))
                        End If
                        TotalRi += momentrem
                    End If
                Loop
                Lector.Close()
            End Using
        End Using
        Return TotalRi
    End Function


    ''' <summary>
    ''' Caps the stored base TMRISU(i) at SICOSS_TOPEMAX(i), or returns it uncapped when the ceiling
    ''' is Decimal.MinValue. Example: a ceiling of 300000 with 450000 stored gives 300000; with
    ''' 200000 stored it gives 200000.
    ''' </summary>
    Function TMSUIM(ByVal i As Byte) As Decimal
        If SICOSS_TOPEMAX(i) <> Decimal.MinValue Then
            ' The comparison and the branch below each call TMRISU, so a base under the ceiling
            ' costs two scans of the period.
            If TMRISU(i) < SICOSS_TOPEMAX(i) Then
                TMSUIM = TMRISU(i)
            Else
                TMSUIM = SICOSS_TOPEMAX(i)
            End If
        Else
            TMSUIM = TMRISU(i)
        End If
    End Function

    ''' <summary>
    ''' Same cap for the SAC base from TMRISA, with the same double scan below the ceiling.
    ''' </summary>
    Function TMSAIM(ByVal i As Byte) As Decimal
        If SICOSS_TOPEMAX(i) <> Decimal.MinValue Then
            If TMRISA(i) < SICOSS_TOPEMAX(i) Then
                TMSAIM = TMRISA(i)
            Else
                TMSAIM = SICOSS_TOPEMAX(i)
            End If
        Else
            TMSAIM = TMRISA(i)
        End If
    End Function

    ''' <summary>
    ''' Same cap for the Vacaciones base from TMRIVA.
    ''' </summary>
    Function TMVAIM(ByVal i As Byte) As Decimal
        If SICOSS_TOPEMAX(i) <> Decimal.MinValue Then
            If TMRIVA(i) < SICOSS_TOPEMAX(i) Then
                TMVAIM = TMRIVA(i)
            Else
                TMVAIM = SICOSS_TOPEMAX(i)
            End If
        Else
            TMVAIM = TMRIVA(i)
        End If
    End Function

    ''' <summary>
    ''' Sums stored amounts of the current period for one CODIGO_CUENTA, with Descuento rows negated
    ''' through the CASE. The type is read from the TIPO column of
    ''' SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS itself, not from the catalog join the NRT functions use.
    ''' </summary>
    Function TMCTA(codigo_cuenta As Integer) As Decimal
        Using Conexion As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            Conexion.Open()
            Dim Sentencia As String
            Sentencia = "SELECT SUM(CASE WHEN TIPO <> " + CType(SJ_TiposConceptoENUM.Descuento, Byte).ToString + " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " +
                        "WHERE REGISTRO_CUIT = " + REGISTRO_CUIT.ToString + " AND ANIO = " + M_PERIODO.ANIO.ToString + " AND MES = " + M_PERIODO.MES.ToString + " AND LEGAJO = " + M_LEGAJOS.LEGAJO.ToString + " AND " +
                        "CODIGO_CUENTA = " + codigo_cuenta.ToString
            Using Comando As New SqlClient.SqlCommand(Sentencia, Conexion)
                Dim Lector As SqlClient.SqlDataReader = Comando.ExecuteReader
                ' The aggregate row holds NULL when nothing matches, which gives 0. A non-null
                ' total is converted to Decimal on return.
                If Lector.Read Then
                    If Not IsDBNull(Lector(0)) Then
                        Return Lector(0)
                    Else
                        Return 0
                    End If
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' In-memory counterpart of TMCTA; it sums ValorMonto of concepts assigned to the given
    ''' account. It is the only in-memory total here that also requires Activo. Unlike TMCTA, it
    ''' adds Descuento amounts without negating them.
    ''' </summary>
    Function TCTA(codigo_cuenta As Integer) As Decimal

        Dim suma As Decimal = 0
        For Each clc As ClassConceptoLiquidacion In ColeccionConceptosLiquidacion.Values
            ' codigo_cuenta may hold DBNull for a concept without an account. AndAlso stops such a
            ' value before it reaches the Integer conversion.
            If clc.Activo AndAlso
                Not IsDBNull(clc.codigo_cuenta) Then
                If CType(clc.codigo_cuenta, Integer) = codigo_cuenta Then
                    suma += clc.ValorMonto()
                    ' As in TOTTIPO, a failed evaluation returns Decimal.MinValue as a marker
                    ' instead of the partial sum.
                    If FALLA_CALCULO Then Return Decimal.MinValue
                End If
            End If
        Next
        Return suma

    End Function

End Module
