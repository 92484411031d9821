' Counts the current employee's active dependent children by schooling level and health. It also
' wraps the seniority lookups and the UOCRA flag. For each level (preescolar, primaria,
' secundaria, terciario, universidad) there are two counters, one for normal health and one for
' incapacitated. Each counter opens its own SQL Server connection, reads
' SJ_TABLA_LEGAJOS_FAMILIARES for the ambient REGISTRO_CUIT and LEGAJO(), and tallies the rows in
' code against the company's school-year settings. A third function per level adds the two counts.
' Normal counters also cap age at a company limit measured at LIQD(), while incapacitated counters
' have no age cap. Nothing is kept between calls, but every function reads the ambient company and
' employee, so those must be set before calling.
Option Explicit On
Imports GalteMex
Imports GalteMex.mSJ_FUNCIONES_LEGAJOS
Public Module M_LEGAJOS

#Region "HIJOS PREESCOLTAR"
    ''' <summary>
    ''' Cuenta la cantidad de hijos preescolares normales e incapacitados
    ''' </summary>
    ''' <remarks>Para la Ley 2198</remarks>
    Public Function HIJOSPRE(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Runs two separate queries on two connections, one per health category, and adds them as
        ' Int16. A given grupo_familiar filters both halves the same way, and the default
        ' Integer.MinValue leaves both unfiltered.
        HIJOSPRE = HIJOSPREN(grupo_familiar) + HIJOSPREIN(grupo_familiar)

    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos preescolares normales
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSPREN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Starts at zero, so an employee with no matching rows gets 0.
        HIJOSPREN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        ' Inclusive age limit for the lower levels, read once from the company record before the
        ' loop. Preescolar, primaria and secundaria use SJ_EDAD_ESCOLARIDAD_INFERIOR, while
        ' terciario and universidad use SJ_EDAD_ESCOLARIDAD_SUPERIOR.
        Dim EDAD_MAX As Int16 = oTABLA_CUIT.SJ_EDAD_ESCOLARIDAD_INFERIOR(REGISTRO_CUIT)
        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' The group filter is spliced in as literal text. With the default Integer.MinValue,
            ' the OR branch becomes 1 = 1 and every group matches. With any other value it becomes
            ' 1 = 0, so only GRUPO_FAMILIAR = @GRUPO_FAMILIAR can match; for example,
            ' grupo_familiar 2 gives (GRUPO_FAMILIAR = 2 OR 1 = 0). Rows with a null birth date or
            ' TIPO_CONSTANCIA_ESCOLAR 0 are dropped here, so the age check below only sees dated
            ' rows.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'PREESCOLAR' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                ' Bound even when the spliced 1 = 1 makes it irrelevant; in that case
                ' Integer.MinValue is sent and ignored by the OR.
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                ' Rows are read one by one because age and the company's school-year settings are
                ' checked in code, not in the SQL.
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read
                    ' Age is taken at the LIQD() date, not today, and the limit is inclusive. With
                    ' EDAD_MAX 18, a child aged 18 counts and one aged 19 is skipped before any
                    ' school-year test.
                    If CalculaEdad(REGISTROS_EXISTENTES.Item("FECHA_NACIMIENTO"), LIQD()) <= EDAD_MAX Then
                        ' School-year rule, shared by every counter here. A record whose
                        ' anio_lectivo is later than the company's SJ_ANIO_LECTIVO counts, and an
                        ' earlier one never does. CShort fails on a null anio_lectivo, so matched
                        ' rows need that column filled. SJ_ANIO_LECTIVO is called again in each
                        ' comparison rather than cached.
                        If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            HIJOSPREN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                            HIJOSPREN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completo
                            HIJOSPREN += 1
                        End If
                    End If
                End While
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos preescolares incapacitados
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSPREIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Incapacitated dependents have no age limit, so no EDAD_MAX is read in this counter.
        HIJOSPREIN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' Unlike the normal query, there is no NOT FECHA_NACIMIENTO IS NULL condition, so
            ' incapacitated dependents without a birth date are still counted.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'PREESCOLAR' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                Dim EDAD_FAMILIAR As Integer
                While REGISTROS_EXISTENTES.Read
                    If Not IsDBNull(REGISTROS_EXISTENTES.Item("FECHA_NACIMIENTO")) Then EDAD_FAMILIAR = CalculaEdad(REGISTROS_EXISTENTES.Item("FECHA_NACIMIENTO"), LIQD())
                    ' Same three-branch school-year rule as HIJOSPREN but with no age gate. An
                    ' incapacitated preescolar dependent of any age counts whenever the school
                    ' year qualifies.
                    If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        HIJOSPREIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                        HIJOSPREIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completol
                        HIJOSPREIN += 1
                    End If
                End While
            End Using
        End Using


    End Function

#End Region

#Region "HIJOS PRIMARIA"

    ''' <summary>
    ''' Cuenta la cantidad de hijos primaria normales e incapacitados
    ''' </summary>
    ''' <remarks>Para la Ley 2198</remarks>
    Public Function HIJOSPRI(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16
        ' Adds the normal and incapacitated primaria counts, each from its own connection and
        ' query.
        HIJOSPRI = HIJOSPRIN(grupo_familiar) + HIJOSPRIIN(grupo_familiar)
    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos primaria normales
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSPRIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Zero is the result when nothing matches.
        HIJOSPRIN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        ' Primaria uses the same lower limit as preescolar.
        Dim EDAD_MAX As Int16 = oTABLA_CUIT.SJ_EDAD_ESCOLARIDAD_INFERIOR(REGISTRO_CUIT)
        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' Same filters as the preescolar normal query except ESTUDIO = 'PRIMARIA'. Null birth
            ' dates and certificate type 0 are excluded, and the spliced 1 = 1 / 1 = 0 text
            ' decides whether the group parameter applies.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'PRIMARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                ' Bound whether or not the spliced text lets it filter.
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read
                    ' The inclusive age check at LIQD() comes first, so an over-age child is
                    ' skipped even when its school year would qualify.
                    If CalculaEdad(REGISTROS_EXISTENTES.Item("FECHA_NACIMIENTO"), LIQD()) <= EDAD_MAX Then
                        ' Later school year than the company's current one counts at once.
                        If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            HIJOSPRIN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                            HIJOSPRIN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completo
                            HIJOSPRIN += 1
                        End If
                    End If
                End While
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos primaria incapacitados
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSPRIIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Starts at zero; incapacitated counters skip both the age limit and the null-birth-date
        ' filter.
        HIJOSPRIIN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' Incapacitated primaria query: no FECHA_NACIMIENTO condition, so undated rows are
            ' included.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'PRIMARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read

                    ' The school-year test is the only gate for incapacitated rows. The first true
                    ' branch adds one, so no row is counted twice.
                    If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        HIJOSPRIIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                        HIJOSPRIIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completol
                        HIJOSPRIIN += 1
                    End If
                End While
            End Using
        End Using

    End Function

#End Region

#Region "HIJOS SECUNDARIOS"

    ''' <summary>
    ''' Cuenta la cantidad de hijos secundarios normales e incapacitados
    ''' </summary>
    ''' <remarks>Para la Ley 2198</remarks>
    Public Function HIJOSSEC(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16
        ' Adds the normal and incapacitated secundaria counts.
        HIJOSSEC = HIJOSSECN(grupo_familiar) + HIJOSSECIN(grupo_familiar)
    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos secundarios normales
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSSECN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        HIJOSSECN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        ' Secundaria still uses the lower limit, SJ_EDAD_ESCOLARIDAD_INFERIOR, not the higher one
        ' used from terciario upward.
        Dim EDAD_MAX As Int16 = oTABLA_CUIT.SJ_EDAD_ESCOLARIDAD_INFERIOR(REGISTRO_CUIT)
        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' ESTUDIO = 'SECUNDARIA'; otherwise identical to the other normal-health queries.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'SECUNDARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read
                    ' Children older than the lower limit at LIQD() are dropped even if enrolled
                    ' in secundaria.
                    If CalculaEdad(REGISTROS_EXISTENTES.Item("FECHA_NACIMIENTO"), LIQD()) <= EDAD_MAX Then
                        If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            HIJOSSECN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                            HIJOSSECN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completo
                            HIJOSSECN += 1
                        End If
                    End If
                End While
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos secundarios incapacitados
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSSECIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Zero when the employee has no incapacitated secundaria dependents.
        HIJOSSECIN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' No birth-date or age restriction for incapacitated secundaria dependents.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'SECUNDARIA' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read
                    ' Counted purely by school year against the company's SJ_ANIO_LECTIVO and
                    ' finalization flag.
                    If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        HIJOSSECIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                        HIJOSSECIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completo
                        HIJOSSECIN += 1
                    End If
                End While
            End Using
        End Using

    End Function

#End Region

#Region "HIJOS TERCIARIOS"
    ''' <summary>
    ''' Cuenta la cantidad de hijos terciarios normales e incapacitados
    ''' </summary>
    ''' <remarks>Para la Ley 2198</remarks>
    Public Function HIJOSTER(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16
        ' Adds the normal and incapacitated terciario counts.
        HIJOSTER = HIJOSTERN(grupo_familiar) + HIJOSTERIN(grupo_familiar)
    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos terciarios normales
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSTERN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        HIJOSTERN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        ' Terciario switches to the higher limit from SJ_EDAD_ESCOLARIDAD_SUPERIOR. For example,
        ' with a lower limit of 18 and a higher one of 25, a 22-year-old counts here but would not
        ' count as secundaria.
        Dim EDAD_MAX As Int16 = oTABLA_CUIT.SJ_EDAD_ESCOLARIDAD_SUPERIOR(REGISTRO_CUIT)

        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' ESTUDIO = 'TERCIARIO'; null birth dates and certificate type 0 are filtered out in
            ' SQL.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'TERCIARIO' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read
                    ' Inclusive check against the higher limit at the LIQD() date.
                    If CalculaEdad(REGISTROS_EXISTENTES.Item("FECHA_NACIMIENTO"), LIQD()) <= EDAD_MAX Then
                        If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            HIJOSTERN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                            HIJOSTERN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completo
                            HIJOSTERN += 1
                        End If
                    End If
                End While
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos terciarios incapacitados
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSTERIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Starts at zero; no age limit applies to incapacitated terciario dependents.
        HIJOSTERIN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' Incapacitated terciario query: no birth-date condition, so undated rows are
            ' included.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'TERCIARIO' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read
                    ' Same school-year rule as every other counter, applied with no age gate.
                    If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        HIJOSTERIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                        HIJOSTERIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completol
                        HIJOSTERIN += 1
                    End If
                End While
            End Using
        End Using

    End Function

#End Region

#Region "HIJOS UNIVERSITARIOS"

    ''' <summary>
    ''' Cuenta la cantidad de hijos Universitarios normales e incapacitados
    ''' </summary>
    ''' <remarks>Para la Ley 2198</remarks>
    Public Function HIJOSUNI(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16
        ' Adds the normal and incapacitated universidad counts.
        HIJOSUNI = HIJOSUNIN(grupo_familiar) + HIJOSUNIIN(grupo_familiar)
    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos universitarios normales
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSUNIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Zero when no normal-health universidad dependents match.
        HIJOSUNIN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        ' Universidad shares the higher limit with terciario.
        Dim EDAD_MAX As Int16 = oTABLA_CUIT.SJ_EDAD_ESCOLARIDAD_SUPERIOR(REGISTRO_CUIT)

        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' ESTUDIO = 'UNIVERSIDAD'; the other filters match the other normal-health queries.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND NOT FECHA_NACIMIENTO IS NULL AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'NORMAL' AND ESTUDIO = 'UNIVERSIDAD' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read
                    ' Inclusive age check at LIQD() against the higher limit before the
                    ' school-year test.
                    If CalculaEdad(REGISTROS_EXISTENTES.Item("FECHA_NACIMIENTO"), LIQD()) <= EDAD_MAX Then
                        If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                            HIJOSUNIN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                            HIJOSUNIN += 1
                        ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completo
                            HIJOSUNIN += 1
                        End If
                    End If
                End While
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Cuenta la cantidad de hijos universitarios incapacitados
    ''' </summary>
    ''' <remarks>Para el convenio cartonero</remarks>
    Public Function HIJOSUNIIN(Optional ByVal grupo_familiar As Integer = Integer.MinValue) As Int16

        ' Starts at zero; no age limit for incapacitated universidad dependents.
        HIJOSUNIIN = 0

        Dim EMPLEADOS_FAM_HIJOS As String

        Using CONEXION_SQL As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            CONEXION_SQL.Open()
            ' Incapacitated universidad query: no birth-date condition, so undated rows are
            ' included.
            EMPLEADOS_FAM_HIJOS = "SELECT * FROM SJ_TABLA_LEGAJOS_FAMILIARES WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO AND ACTIVO = 1 AND (GRUPO_FAMILIAR = @GRUPO_FAMILIAR OR " & IIf(grupo_familiar = Integer.MinValue, "1 = 1", "1 = 0").ToString & ") AND (PARENTESCO = 'HIJO' OR PARENTESCO = 'FAMILIAR A CARGO') AND SALUD = 'INCAPACITADO' AND ESTUDIO = 'UNIVERSIDAD' AND TIPO_CONSTANCIA_ESCOLAR <> 0"
            Using COMANDO_SQL As New SqlClient.SqlCommand(EMPLEADOS_FAM_HIJOS, CONEXION_SQL)
                COMANDO_SQL.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                COMANDO_SQL.Parameters.AddWithValue("@LEGAJO", LEGAJO())
                COMANDO_SQL.Parameters.AddWithValue("@GRUPO_FAMILIAR", grupo_familiar)
                Dim REGISTROS_EXISTENTES As SqlClient.SqlDataReader = COMANDO_SQL.ExecuteReader
                While REGISTROS_EXISTENTES.Read
                    ' Counted by the same three-branch school-year rule, with a later school year
                    ' always counting.
                    If CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) > oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) Then
                        HIJOSUNIIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And Not oTABLA_CUIT.SJ_CONSTANCIA_FINALIZACION(REGISTRO_CUIT) Then
                        HIJOSUNIIN += 1
                    ElseIf CShort(REGISTROS_EXISTENTES.Item("anio_lectivo")) = oTABLA_CUIT.SJ_ANIO_LECTIVO(REGISTRO_CUIT) And CType(REGISTROS_EXISTENTES.Item("tipo_constancia_escolar"), Byte) = mSJ_TIPOS.SJ_TiposConstanciaEscolar.Finalizacion Then '2= completol
                        HIJOSUNIIN += 1
                    End If
                End While
            End Using
        End Using

    End Function

#End Region

    ''' <summary>
    ''' Calcula la antiguedad en años al día de hoy
    ''' </summary>
    ''' <returns>0 en caso de que fallara la consulta</returns>
    Public Function CALANTI() As Integer
        ' Passes today's date to the dated overload, so the result can change from one day to the
        ' next for the same employee.
        Return CALANTI(Date.Today)
    End Function

    ''' <summary>
    ''' Calcula la antiguedad en años
    ''' </summary>
    ''' <returns>0 en caso de que fallara la consulta</returns>
    Public Function CALANTI(fecha_atiguedad As Date) As Integer
        ' Sends the ambient LEGAJO and the given date to CALCULA_ANTIGUEDAD on oSJ_TABLA_LEGAJOS;
        ' this module does no calculation of its own.
        Return oSJ_TABLA_LEGAJOS.CALCULA_ANTIGUEDAD(LEGAJO, fecha_atiguedad)
    End Function

    ''' <summary>
    ''' Calcula la antiguedad en meses al dia de hoy
    ''' </summary>
    ''' <returns>0 en caso de que fallara la consulta</returns>
    Public Function CALANTIM() As Integer
        ' Same pattern as CALANTI: fills in today's date and delegates to the dated month
        ' overload.
        Return CALANTIM(Date.Today)
    End Function

    ''' <summary>
    ''' Calcula la antiguedad en meses
    ''' </summary>
    ''' <returns>0 en caso de que fallara la consulta</returns>
    Public Function CALANTIM(fecha_atiguedad As Date) As Integer
        ' Sends the ambient LEGAJO and the given date to CALCULA_ANTIGUEDAD_M, which returns the
        ' month count.
        Return oSJ_TABLA_LEGAJOS.CALCULA_ANTIGUEDAD_M(LEGAJO, fecha_atiguedad)
    End Function

    ''' <summary>
    ''' Answers for the current employee only, using the ambient LEGAJO rather than a parameter.
    ''' </summary>
    Public Function UOCRA() As Boolean
        ' The result comes directly from SELECT_UOCRA on oSJ_TABLA_LEGAJOS.
        Return oSJ_TABLA_LEGAJOS.SELECT_UOCRA(LEGAJO)
    End Function

End Module
