' Provides short-named formula functions that read payroll concept values for the receipt being
' computed, either from an in-memory concept collection or from the SQL Server receipt tables. The
' lookups (CON, IMP, POR, PRE, CAN, SCON) and the totals (the TOT… functions, NETO, TCTA) all read
' ColeccionConceptosReportes, which must be filled before any of them runs. The TM… functions,
' TMCON, TPCONTL and BFCL instead query stored receipt concepts filtered by REGISTRO_CUIT and the
' current mRecibo.LEGAJO, so those shared values must be set first too. Parameterless TM…
' overloads take their year and month from mPeriodo.
Imports GalteMex

Public Module mConceptos

    ''' <summary>
    ''' Concepts of the current receipt, keyed by the text form of the concept code (code 120 is
    ''' stored under key "120"); every item is read as ClassConceptoReporte, so an item of another
    ''' type makes the loops below fail at the cast.
    ''' </summary>
    Public ColeccionConceptosReportes As Collection

    ''' <summary>
    ''' Returns the Monto of the concept with the given code; an unknown code raises error
    ''' -2147220991 instead of returning zero, so a formula that names a missing concept stops
    ''' rather than silently using 0.
    ''' </summary>
    Public Function CON(ByVal Codigo As Integer) As Decimal
        If ColeccionConceptosReportes.Contains(Codigo.ToString) Then
            Return DirectCast(ColeccionConceptosReportes.Item(Codigo.ToString), ClassConceptoReporte).Monto
        Else
            Err.Raise(-2147220991, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
        End If
    End Function

    ''' <summary>
    ''' Adds CON over every code passed, e.g. SCON(10, 20) equals CON(10) + CON(20); calling it with
    ''' no codes returns 0, and any unknown code raises the same error as CON.
    ''' </summary>
    Public Function SCON(ByVal ParamArray Parametros As Integer()) As Decimal
        Dim Total As Decimal = 0
        For Each pCodigo As Integer In Parametros
            Total += CON(pCodigo)
        Next
        Return Total
    End Function

    ''' <summary>
    ''' IMP, POR, PRE and CAN repeat the lookup and missing-code error of CON, each returning a
    ''' different field of the concept: Importe, Porcentaje, Precio and Cantidad respectively.
    ''' </summary>
    Public Function IMP(ByVal pCodigo As Integer) As Decimal
        If ColeccionConceptosReportes.Contains(pCodigo.ToString) Then
            Return DirectCast(ColeccionConceptosReportes.Item(pCodigo.ToString), ClassConceptoReporte).Importe
        Else
            Err.Raise(-2147220991, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
        End If
    End Function


    Public Function POR(ByVal pCodigo As Integer) As Decimal
        If ColeccionConceptosReportes.Contains(pCodigo.ToString) Then
            Return DirectCast(ColeccionConceptosReportes.Item(pCodigo.ToString), ClassConceptoReporte).Porcentaje
        Else
            Err.Raise(-2147220991, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
        End If
    End Function


    Public Function PRE(ByVal pCodigo As Integer) As Decimal
        If ColeccionConceptosReportes.Contains(pCodigo.ToString) Then
            Return DirectCast(ColeccionConceptosReportes.Item(pCodigo.ToString), ClassConceptoReporte).Precio
        Else
            Err.Raise(-2147220991, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
        End If
    End Function


    Public Function CAN(ByVal pCodigo As Integer) As Decimal
        If ColeccionConceptosReportes.Contains(pCodigo.ToString) Then
            Return DirectCast(ColeccionConceptosReportes.Item(pCodigo.ToString), ClassConceptoReporte).Cantidad
        Else
            Err.Raise(-2147220991, "Librería de Código estático", "El concepto al que se hace referencia no existe.")
        End If
    End Function

    ''' <summary>
    ''' Each TOT… function totals, through TOTTIPO, the Monto of the in-memory concepts of one
    ''' concept type.
    ''' </summary>
    Public Function TOTRE() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo)
    End Function

    Public Function TOTDS() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.DESCUENTO)
    End Function

    Public Function TOTSA() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.SAC)
    End Function

    Public Function TOTNR() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo)
    End Function

    Public Function TOTRD() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo)
    End Function

    Public Function TOTAF() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar)
    End Function

    Public Function TOTRT() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.RETENCION)
    End Function

    Public Function TOTCT() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion)
    End Function

    Public Function TOTPS() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC)
    End Function

    Public Function TOTOT() As Decimal
        Return TOTTIPO(mSJ_TIPOS.SJ_TiposConceptoENUM.OTRO)
    End Function

    ''' <summary>
    ''' Scans the whole collection and sums Monto for items whose Tipo equals tipo; an empty
    ''' collection or no matching item gives 0.
    ''' </summary>
    Private Function TOTTIPO(ByVal tipo As mSJ_TIPOS.SJ_TiposConceptoENUM) As Decimal
        Dim total As Decimal
        total = 0
        For Each concepto As ClassConceptoReporte In ColeccionConceptosReportes
            If concepto.Tipo = tipo Then
                total += concepto.Monto
            End If
        Next
        Return total
    End Function
    ''' <summary>
    ''' Sums the stored MONTO of one concept code for the given year and month, for the current
    ''' REGISTRO_CUIT and employee; LIQUIDACION is not filtered, so every stored settlement of that
    ''' month adds to the result.
    ''' </summary>
    Public Function TMCON(ByVal Codigo As Long, ByVal anio As Short, ByVal mes As Short) As Decimal
        TMCON = 0
        Using sqlCon As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Using sqlCmd As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT" _
                & " AND ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO AND CODIGO = @CODIGO", sqlCon)
                sqlCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LEGAJO", mRecibo.LEGAJO)
                sqlCmd.Parameters.AddWithValue("@CODIGO", Codigo)
                Dim sqlR As SqlClient.SqlDataReader
                sqlR = sqlCmd.ExecuteReader()
                ' SUM over no matching rows yields NULL, which the reader returns as DBNull with
                ' empty ToString, so that case becomes 0 instead of a parse error.
                If sqlR.Read Then
                    If sqlR("suma").ToString <> "" Then
                        TMCON = Decimal.Parse(sqlR("suma").ToString)
                    Else
                        TMCON = 0.0
                    End If
                Else
                    TMCON = 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Each TM… pair totals stored MONTO by concept type for the current employee: the overload
    ''' taking anio and mes queries that month, and the parameterless one uses mPeriodo.ANIO and
    ''' mPeriodo.MES.
    ''' </summary>
    Public Function TMRE(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo)
    End Function

    Public Function TMRE() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.Remunerativo)
    End Function

    Public Function TMDS(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.DESCUENTO)
    End Function

    Public Function TMDS() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.DESCUENTO)
    End Function

    Public Function TMSA(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.SAC)
    End Function

    Public Function TMSA() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.SAC)
    End Function

    Public Function TMNR(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo)
    End Function

    Public Function TMNR() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.NoRemunerativo)
    End Function

    Public Function TMRD(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo)
    End Function

    Public Function TMRD() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.Redondeo)
    End Function

    Public Function TMAF(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar)
    End Function

    Public Function TMAF() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.AsignacionFamiliar)
    End Function

    Public Function TMRT(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.RETENCION)
    End Function

    Public Function TMRT() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.RETENCION)
    End Function

    Public Function TMCT(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion)
    End Function

    Public Function TMCT() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.Contribucion)
    End Function

    Public Function TMPS(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC)
    End Function


    Public Function TMPS() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.ProvisionSAC)
    End Function

    Public Function TMOT(ByVal anio As Short, ByVal mes As Short) As Decimal
        Return TMTIPO(anio, mes, mSJ_TIPOS.SJ_TiposConceptoENUM.OTRO)
    End Function

    Public Function TMOT() As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, mSJ_TIPOS.SJ_TiposConceptoENUM.OTRO)
    End Function

    ''' <summary>
    ''' Same query shape and NULL handling as TMCON, but filters by TIPO instead of CODIGO; as
    ''' there, all settlements of the month are included.
    ''' </summary>
    Private Function TMTIPO(ByVal anio As Short, ByVal mes As Short, ByVal tipo As mSJ_TIPOS.SJ_TiposConceptoENUM) As Decimal
        TMTIPO = 0
        Using sqlCon As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Using sqlCmd As New SqlClient.SqlCommand("SELECT SUM(MONTO) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT" _
                    & " AND ANIO = @ANIO AND MES = @MES AND LEGAJO = @LEGAJO AND TIPO = @TIPO", sqlCon)
                sqlCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCmd.Parameters.AddWithValue("@ANIO", anio)
                sqlCmd.Parameters.AddWithValue("@MES", mes)
                sqlCmd.Parameters.AddWithValue("@LEGAJO", mRecibo.LEGAJO)
                ' The enum is sent as the text of its byte value, so its underlying values must
                ' fit in 0 to 255 or CByte overflows.
                sqlCmd.Parameters.AddWithValue("@TIPO", CByte(tipo).ToString)
                Dim sqlR As SqlClient.SqlDataReader
                sqlR = sqlCmd.ExecuteReader()
                If sqlR.Read Then
                    If sqlR("suma").ToString <> "" Then
                        TMTIPO = Decimal.Parse(sqlR("suma").ToString)
                    Else
                        TMTIPO = 0.0
                    End If
                Else
                    TMTIPO = 0
                End If
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Private overload that applies the current mPeriodo year and month to TMTIPO.
    ''' </summary>
    Private Function TMTIPO(ByVal tipo As mSJ_TIPOS.SJ_TiposConceptoENUM) As Decimal
        Return TMTIPO(mPeriodo.ANIO, mPeriodo.MES, tipo)
    End Function

    ''' <summary>
    ''' Net amount from the in-memory concepts: remunerative, SAC, non-remunerative, rounding and
    ''' family allowance add, discounts and retentions subtract, while Contribucion, ProvisionSAC
    ''' and OTRO do not enter; e.g. RE 1000, DS 150, RT 50 and the rest 0 gives 800.
    ''' </summary>
    Public Function NETO() As Decimal
        Return TOTRE() - TOTDS() + TOTSA() + TOTNR() + TOTRD() + TOTAF() - TOTRT()
    End Function

    ''' <summary>
    ''' Totals the concepts linked to one account code: discount concepts subtract their Monto and
    ''' every other type adds it; concepts whose codigo_cuenta is DBNull are skipped before the CInt
    ''' conversion is attempted.
    ''' </summary>
    Public Function TCTA(ByVal codigo_cuenta As Integer) As Decimal
        TCTA = 0
        For Each concepto As ClassConceptoReporte In ColeccionConceptosReportes
            If Not IsDBNull(concepto.codigo_cuenta) AndAlso CInt(concepto.codigo_cuenta) = codigo_cuenta Then
                If concepto.Tipo <> mSJ_TIPOS.SJ_TiposConceptoENUM.Descuento Then
                    TCTA += concepto.Monto
                Else
                    TCTA -= concepto.Monto
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Sums one concept code for the current employee over a range of periods, counting only
    ''' settlements whose SJ_LIQUIDACIONES.TIPO equals tipo; a Nothing tipo is sent as an empty
    ''' string.
    ''' </summary>
    Public Function TPCONTL(ByVal Codigo As Long, ByVal desde As String, ByVal hasta As String, ByVal tipo As String) As Decimal
        Using sqlCon As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            ' Each row's period is built as text YYYY/MM with the month zero-padded (month 3
            ' becomes '03'), so the string comparison with @DESDE and @HASTA orders months
            ' correctly; both bounds are inclusive and must be in the same text format.
            Dim sql As String = "SELECT SUM(MONTO) AS SUMA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_LIQUIDACIONES ON SJ_LIQUIDACIONES.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES.ANIO = SJ_LIQUIDACIONES_RECIBOS.ANIO AND SJ_LIQUIDACIONES.MES = SJ_LIQUIDACIONES_RECIBOS.MES AND SJ_LIQUIDACIONES.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) >= @DESDE AND LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO)) + '/' + RIGHT('00' + LTRIM(STR(SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES)),2) <= @HASTA AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = @LEGAJO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO = @CODIGO AND SJ_LIQUIDACIONES.TIPO = @TIPO"
            Using sqlCmd As New SqlClient.SqlCommand(sql, sqlCon)
                sqlCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCmd.Parameters.AddWithValue("@DESDE", GetPeriodoYYYYMM(desde))
                sqlCmd.Parameters.AddWithValue("@HASTA", GetPeriodoYYYYMM(hasta))
                sqlCmd.Parameters.AddWithValue("@LEGAJO", mRecibo.LEGAJO)
                sqlCmd.Parameters.AddWithValue("@CODIGO", Codigo)
                sqlCmd.Parameters.AddWithValue("@TIPO", If(tipo, ""))
                Dim sqlR As SqlClient.SqlDataReader
                sqlR = sqlCmd.ExecuteReader()
                If sqlR.Read Then
                    ' The sum is read by ordinal; a NULL sum gives empty text and returns 0.
                    If sqlR(0).ToString <> "" Then
                        Return Decimal.Parse(sqlR(0).ToString)
                    Else
                        Return 0
                    End If
                Else
                    Return 0
                End If
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Sums MONTO of the current receipt's concepts (mPeriodo year, month and settlement LIQ,
    ''' current employee) whose concept-table row has UOCRA_FCL = 1.
    ''' </summary>
    Public Function BFCL() As Decimal
        BFCL = 0
        Using sqlCon As New SqlClient.SqlConnection(GalteMex.Module1.CADENA_CONEXION_SQLSERVER)
            sqlCon.Open()
            Using sqlCmd As New SqlClient.SqlCommand("
         SELECT ISNULL(SUM(MONTO), 0) AS SUMA 
         FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS 
         INNER JOIN SJ_TABLA_CONCEPTOS ON 
         SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO          
         WHERE 
         REGISTRO_CUIT = @REGISTRO_CUIT AND 
         ANIO = @ANIO AND 
         MES = @MES AND 
         LIQUIDACION = @LIQUIDACION AND 
         SJ_TABLA_CONCEPTOS.UOCRA_FCL = 1 AND
         LEGAJO = @LEGAJO", sqlCon)
                sqlCmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                sqlCmd.Parameters.AddWithValue("@ANIO", mPeriodo.ANIO)
                sqlCmd.Parameters.AddWithValue("@MES", mPeriodo.MES)
                sqlCmd.Parameters.AddWithValue("@LIQUIDACION", mPeriodo.LIQ)
                sqlCmd.Parameters.AddWithValue("@LEGAJO", mRecibo.LEGAJO)
                ' ISNULL in the query turns an empty sum into 0, so ExecuteScalar does not hand
                ' CDec a DBNull here.
                Return CDec(sqlCmd.ExecuteScalar)

            End Using
        End Using
    End Function

End Module
