' Loads one SJ_LIQUIDACIONES_RECIBOS row for a legajo and payroll period into a module-level row.
' Its concept lines go into a shared table keyed by CODIGO, joined with their concept definitions
' and, where present, their accounting imputations. LoadPeriodo then loads the period itself. Most
' accessors read the stored row, so LoadRecibo must run first. NACI, SEXO, EDAD and NACIO instead
' query SJ_TABLA_LEGAJOS on every call, using LEGAJO from that row, and EDAD also relies on the
' period row.
Imports System.Data.SqlClient
Imports GalteMex

Public Module mRecibo

    ' ahora levanto el RECIBO de la presentacion!!
    Dim drowRecibo As DataRow
    ''' <summary>
    ''' Public so callers can look up concept lines; the primary key on CODIGO is set after each
    ''' fill, so Rows.Find by concept code works only once LoadRecibo has run.
    ''' </summary>
    Public dtRecibosConceptos As New DataTable

    ''' <summary>
    ''' Steps run in order: receipt row, then concept lines, then period. A step that throws leaves
    ''' the later ones holding data from the previous call.
    ''' </summary>
    Public Sub LoadRecibo(pLegajo As Long, pAnio As Int16, pMes As Int16, pLiquidacion As Int16)

        ' Clearing before anything else means that if the receipt query throws, callers see no
        ' concept lines rather than the previous receipt's.
        dtRecibosConceptos.Rows.Clear()
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using cdd As New SqlDataAdapter("SELECT * FROM SJ_LIQUIDACIONES_RECIBOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND ANIO = @ANIO AND MES = @MES AND LIQUIDACION = @LIQUIDACION AND LEGAJO = @LEGAJO", oConn)
                cdd.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cdd.SelectCommand.Parameters.AddWithValue("@ANIO", pAnio)
                cdd.SelectCommand.Parameters.AddWithValue("@MES", pMes)
                cdd.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", pLiquidacion)
                cdd.SelectCommand.Parameters.AddWithValue("@LEGAJO", pLegajo)
                Dim dt As New DataTable
                cdd.Fill(dt)
                ' Throws when no receipt matches, and drowRecibo then keeps the previous receipt's
                ' row.
                drowRecibo = dt.Rows(0)
            End Using

            ' SELECT * over the joined tables returns the columns of all three tables; the adapter
            ' gives repeated names numeric suffixes, so plain CODIGO is the first one, from
            ' SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS. The INNER JOIN drops lines whose code has no
            ' SJ_TABLA_CONCEPTOS entry, and the LEFT JOIN keeps lines with no imputation, leaving
            ' CODIGO_CUENTA null for them.
            Dim SQL As String = "SELECT *, SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CUENTA FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS" &
                " INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                " LEFT JOIN SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS ON SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT" &
                " AND SJ_TABLA_IMPUTACIONES_CONTABLES_CONCEPTOS.CODIGO_CONCEPTO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO" &
                " WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = @REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = @ANIO AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = @MES AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION = @LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = @LEGAJO"

            Using cdd As New SqlDataAdapter(SQL, oConn)
                cdd.SelectCommand.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cdd.SelectCommand.Parameters.AddWithValue("@ANIO", pAnio)
                cdd.SelectCommand.Parameters.AddWithValue("@MES", pMes)
                cdd.SelectCommand.Parameters.AddWithValue("@LIQUIDACION", pLiquidacion)
                cdd.SelectCommand.Parameters.AddWithValue("@LEGAJO", pLegajo)
                ' Once the key from an earlier call exists, Fill would merge by CODIGO, so without
                ' this Clear the previous receipt's lines with codes absent now would remain.
                dtRecibosConceptos.Rows.Clear()
                cdd.Fill(dtRecibosConceptos)

                ' Setting the key throws if CODIGO repeats, for example when one concept has two
                ' imputation rows for this REGISTRO_CUIT and the LEFT JOIN doubles its line.
                dtRecibosConceptos.PrimaryKey = New DataColumn() {dtRecibosConceptos.Columns("CODIGO")}
            End Using
        End Using

        ' Reloads the period so the mPeriodo accessors match this receipt; EDAD uses LIQH from
        ' this row.
        LoadPeriodo(pAnio, pMes, pLiquidacion)

    End Sub

    Public Function LEGAJO() As Long
        Return drowRecibo("legajo")
    End Function

    Public Function NOMBRE() As String
        Return drowRecibo("nombre").ToString
    End Function

    Public Function CUIL() As String
        Return drowRecibo("cuil").ToString
    End Function

    Public Function TDOC() As String
        Return drowRecibo("tipo_documento").ToString
    End Function

    Public Function NUMDOC() As String
        Return drowRecibo("numero_documento").ToString
    End Function

    Public Function TITU() As String
        Return drowRecibo("titulo").ToString
    End Function

    Public Function INGRE() As Date
        Return drowRecibo("FECHA_INGRESO")
    End Function

    Public Function EGRE() As Date
        ' A null exit date becomes Date.MaxValue, so it compares later than any real date.
        If IsDBNull(drowRecibo("FECHA_EGRESO")) Then Return Date.MaxValue
        Return drowRecibo("FECHA_EGRESO")
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object holding the birth date, or
    ''' Date.MinValue when the legajo has no row or a null date.
    ''' </summary>
    Public Function NACI()
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using cmd As New SqlCommand("SELECT FECHA_NACIMIENTO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                ' LEGAJO() reads the loaded receipt row, so this query throws if LoadRecibo has
                ' never succeeded.
                cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                Dim dr As SqlDataReader
                dr = cmd.ExecuteReader
                If dr.Read Then
                    Return If(Not IsDBNull(dr("FECHA_NACIMIENTO")), CDate(dr("FECHA_NACIMIENTO")), Date.MinValue)
                Else
                    Return Date.MinValue
                End If
            End Using
        End Using
    End Function

    Public Function SEXO() As String
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            ' The INNER JOIN returns no row when TIPO_SEXO has no SJ_TIPOS_SEXO match, which gives
            ' an empty string, the same as a missing legajo.
            Using cmd As New SqlCommand("SELECT SJ_TIPOS_SEXO.DESCRIPCION FROM SJ_TABLA_LEGAJOS INNER JOIN SJ_TIPOS_SEXO ON SJ_TIPOS_SEXO.TIPO = SJ_TABLA_LEGAJOS.TIPO_SEXO " &
                                        "WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                Dim dr As SqlDataReader
                Dim sREG As String
                dr = cmd.ExecuteReader
                If dr.Read Then
                    sREG = If(Not IsDBNull(dr(0)), dr(0).ToString, "")
                Else
                    sREG = ""
                End If
                dr.Close()
                Return sREG
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Age comes from mSJ_FUNCIONES_LEGAJOS.CalculaEdad, measured from the birth date to LIQH, the
    ''' end date of the loaded period, not to the current date.
    ''' </summary>
    Public Function EDAD() As Integer
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using cmd As New SqlCommand("SELECT FECHA_NACIMIENTO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                Dim dr As SqlDataReader
                Dim nREG As Date
                dr = cmd.ExecuteReader
                ' The result of Read is not checked, so a legajo with no row makes the column
                ' access below throw rather than reach the MinValue branch.
                dr.Read()
                If IsDate(dr("FECHA_NACIMIENTO")) Then
                    nREG = dr("FECHA_NACIMIENTO")
                    Return mSJ_FUNCIONES_LEGAJOS.CalculaEdad(nREG, LIQH)
                Else
                    ' Integer.MinValue marks a null birth date; callers must test for it before
                    ' using the value as an age.
                    Return Integer.MinValue
                End If
            End Using
        End Using
    End Function

    Public Function ANAC() As Decimal
        ' CInt rounds the stored value to a whole number with banker's rounding, so 2.5 becomes 2,
        ' before it widens to Decimal.
        Return CInt(drowRecibo("ANTIGUEDAD_RECONOCIDA"))
    End Function

    Public Function COCN() As Int16
        Return drowRecibo("TIPO_CONDICION")
    End Function

    Public Function DESCCN() As String
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using cmd As New SqlCommand("SELECT DESCRIPCION FROM SJ_TIPOS_CONDICION WHERE TIPO = @TIPO", oConn)
                cmd.Parameters.AddWithValue("@TIPO", COCN())
                ' ExecuteScalar returns Nothing when no SJ_TIPOS_CONDICION row has this TIPO, so
                ' the description is then Nothing.
                Return cmd.ExecuteScalar
            End Using
        End Using
    End Function

    Public Function COSI() As String
        Return drowRecibo("codigo_situacion").ToString
    End Function

    Public Function DESCSI() As String
        Return drowRecibo("descripcion_situacion").ToString
    End Function

    Public Function ANTI() As Decimal
        ' Rounded by CInt just as in ANAC, so 3.5 becomes 4 and 2.5 becomes 2.
        Return CInt(drowRecibo("antiguedad"))
    End Function

    Public Function REJU() As Integer
        Return drowRecibo("dejos_regjub")
    End Function

    Public Function COCA() As Integer
        Return drowRecibo("codigo_categoria")
    End Function

    Public Function FECA() As Date
        ' A null category date returns Nothing, which as a Date becomes its default,
        ' Date.MinValue.
        Return If(Not IsDBNull(drowRecibo("fecha_categoria")), drowRecibo("fecha_categoria"), Nothing)
    End Function

    Public Function DESCCA() As String
        Return drowRecibo("descripcion_categoria").ToString
    End Function

    Public Function COCO() As Integer
        Return drowRecibo("codigo_convenio")
    End Function

    Public Function DESCCO() As String
        Return drowRecibo("descripcion_convenio").ToString
    End Function

    Public Function COAR() As Integer
        Return drowRecibo("codigo_area")
    End Function

    Public Function DESCAR() As String
        Return drowRecibo("descripcion_area").ToString
    End Function

    Public Function COPA() As Integer
        Return drowRecibo("codigo_particion")
    End Function

    Public Function DESCPA() As String
        Return drowRecibo("descripcion_particion").ToString
    End Function

    Public Function CORTE() As String
        Return drowRecibo("corte_control").ToString
    End Function

    Public Function RECIBO() As Long
        Return drowRecibo("numero_recibo")
    End Function

    Public Function FERE() As Date
        Return drowRecibo("fecha")
    End Function

    Public Function PLLA() As Integer
        Return drowRecibo("numero_planilla")
    End Function

    Public Function FUNC() As String
        Return drowRecibo("FUNCION").ToString
    End Function

    Public Function DESCFU() As String
        Return drowRecibo("descripcion_funcion").ToString
    End Function

    Public Function NACIO() As String
        Using oConn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
            oConn.Open()
            Using cmd As New SqlCommand("SELECT NACIONALIDAD FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", oConn)
                cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                cmd.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                Dim dr As SqlDataReader
                Dim nREG As String
                dr = cmd.ExecuteReader
                If dr.Read Then
                    ' A missing legajo row and a null nationality both give an empty string.
                    nREG = If(Not IsDBNull(dr("nacionalidad")), dr("nacionalidad").ToString, "")
                Else
                    nREG = ""
                End If
                Return nREG
            End Using
        End Using
    End Function

End Module
