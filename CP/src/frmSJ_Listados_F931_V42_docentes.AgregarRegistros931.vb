Imports System.Data.SqlClient
Imports GalteMex
Imports Sylania_Facturacion_Electronica.RubrosAFIP
Imports DorbeVik.SJ_Calculos.Problems

Partial Public Class frmSJ_Listados_F931_V42_docentes
    Inherits System.Windows.Forms.Form
#Region "Properties"

    ''' <summary>
    ''' Builds one declaration row for the given file number from the active payroll month and
    ''' appends it to dtPadron. The row is added even when a validation fails; VALIDO and
    ''' DESCRIPCION_ERROR carry the outcome. The file number must exist for REGISTRO_CUIT, because
    ''' the fields are read without checking that a row came back.
    ''' </summary>
    Private Sub AddRegistro931(ByVal legajo As Integer)
        ' The CUIL taken from the file row. Nearly every amount query below filters receipts by
        ' this CUIL, not by the file number, so receipts from every file the same person holds
        ' under REGISTRO_CUIT are added into this single record.
        Dim cuil As String
        ' Stays 0 when no item is flagged SICOSS_TIPOREMT = 1, because the sum then comes back
        ' null.
        Dim REMUNERACION_TOTAL As Decimal = 0
        ' Indexed by remuneration column 1..11; index 0 is unused.
        Dim remunerativos_w(11) As Decimal
        ' Each column starts at 0. A column with no matching items exports 0, and so does column
        ' 10, which the limit loop skips.
        For i As Integer = 0 To 11
            remunerativos_w(i) = 0
        Next

        ' Indexed directly by TIPO_SICOSS (0..32). Only indexes 1-24 and 31 are exported as
        ' REMUNERACION_TIPO columns.
        Dim remuneraciones_imponibles_w(32) As Decimal
        ' Types with no receipt items keep 0. The per-type query below adds onto these values with
        ' +=, so the starting zero matters.
        For i As Integer = 0 To 32
            remuneraciones_imponibles_w(i) = 0
        Next
        ' Per-column partial sums, split by source. The base is types 0, 3, 10, 12, 13, 17, 18 and
        ' 31, then SAC is type 11 and vacations are type 14. They are filled one column j at a
        ' time and clamped separately before being added into remunerativos_w.
        Dim SUMA_REMUNERACION_8_9_w(11) As Decimal
        Dim SUMA_REMUNERACION_10_w(11) As Decimal
        Dim SUMA_REMUNERACION_14_w(11) As Decimal
        ' Index 0 is skipped and keeps its default of 0. The column loop below also starts at 1,
        ' so nothing reads it.
        For i As Integer = 1 To 11
            SUMA_REMUNERACION_8_9_w(i) = 0
            SUMA_REMUNERACION_10_w(i) = 0
            SUMA_REMUNERACION_14_w(i) = 0
        Next
        ' Filled from the count of child rows in the family table for this CUIL and exported as
        ' CANTIDAD_HIJOS.
        Dim cantidad_hijos As Short
        ' True when at least one spouse row exists for the CUIL; exported as CONYUGE.
        Dim hay_conyuge As Boolean

        ' Slots 1..3 hold up to three status changes in the month, with index 0 unused. The
        ' defaults "01"/"00" are what unused slots export.
        Dim lSICOSS_CODIGO_SITUACION(3) As String
        ' Two-character day texts. "01" means the status was already in force when the month
        ' began; any other value is the day of the change within the month.
        Dim lSICOSS_DIA_MES_SITUACION(3) As String

        ' Number of filled status slots, 1 to 3 once the history has been read. It is used below
        ' as the index of the latest status code.
        Dim situaciones As Integer = 0
        ' Holds the latest status code of the month, taken from the highest filled slot and tested
        ' by the zero-pay check.
        Dim situacion As String

        ' Slots 2 and 3 keep these values whenever fewer than three statuses apply in the month,
        ' and they are exported unchanged.
        For i As Integer = 1 To 3
            lSICOSS_CODIGO_SITUACION(i) = "01"
            lSICOSS_DIA_MES_SITUACION(i) = "00"
        Next


        ' Whole months of the half-year window, computed from the hire and leave dates. It is kept
        ' as Decimal so it can multiply the prorated SAC limits directly.
        Dim meses_para_SAC As Decimal = 0

        ' Sum of the CANTIDAD field of vacation items. It is assigned from the reader value, so a
        ' fractional sum is converted to a whole number on assignment.
        Dim cant_licencias_vacaciones As Integer = 0
        ' Overtime count exported as CANTIDAD_HORAS_EXTRAS. As a Short, it cannot take totals
        ' above 32,767.
        Dim cant_jornadas_horas_extras As Short = 0


        ' A single connection serves every query for this file number and is disposed when the
        ' method ends.
        Using cn As New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
            cn.Open()

            ' The filter matches one company and one file number, so TOP 1 and ORDER BY only make
            ' sure that at most one row comes back.
            Dim sql As String = vbCrLf &
                "            SELECT TOP 1 * " & vbCrLf &
                "            FROM SJ_TABLA_LEGAJOS " & vbCrLf &
                "            WHERE " & vbCrLf &
                "            REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " & vbCrLf &
                "            LEGAJO = " & legajo & "  " & vbCrLf &
                "            ORDER BY LEGAJO DESC"
            ' Declared outside the Using so the reader is still reachable after the command is
            ' disposed. Codes, zone, category and flags for the record are all read from this one
            ' row.
            Dim r_legajos As SqlDataReader
            Using cmd As New SqlCommand(sql, cn)
                ' This reader stays open until the end of the method while further commands run on
                ' the same connection. SqlClient only allows that when the connection string
                ' enables multiple active result sets.
                r_legajos = cmd.ExecuteReader
                r_legajos.Read()
            End Using

            ' ToString turns a null CUIL into an empty string instead of raising an error.
            cuil = r_legajos.Item("CUIL").ToString()
            ' The log row is built now but is added to dtLog only if a limit check below sets
            ' EVENTO.
            Dim rLog = dtLog.NewLOGRow
            rLog.LEGAJO = legajo
            ' The name is looked up from the file number as read back from the row.
            rLog.NOMBRE = oSJ_TABLA_LEGAJOS.SELECT_NOMBRE(CInt(r_legajos.Item("LEGAJO")))
            ' Reused for the text of each query that follows.
            Dim sql0 As String

            ' Total of the items flagged SICOSS_TIPOREMT = 1, with deductions subtracted. Example:
            ' 1,000 in earnings and 200 in deductions give 800. The receipts are filtered by CUIL,
            ' so every file number of the same person under this employer is included.
            sql0 = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & conceptos_tipos.Deducciones & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_REMUNERACION_TOTAL " &
                "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREMT = 1"
            ' Only the CUIL is passed as a parameter. Company, year and month are written into the
            ' query text.
            Using cmd As New SqlCommand(sql0, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim r_c21 As SqlDataReader = cmd.ExecuteReader()
                ' An aggregate query with no GROUP BY returns one row even when nothing matches,
                ' with SUM null. The null test is therefore the branch that handles a month with
                ' no items.
                If r_c21.Read Then
                    If Not IsDBNull(r_c21.Item("suma_remuneracion_total")) Then
                        REMUNERACION_TOTAL = Convert.ToDecimal(r_c21.Item("suma_remuneracion_total"))
                    Else
                        REMUNERACION_TOTAL = 0
                    End If

                Else
                    REMUNERACION_TOTAL = 0
                End If
                ' Each reader is closed before the next command is created on the same connection.
                r_c21.Close()
            End Using

            ' One row per TIPO_SICOSS because of GROUP BY. Each type is used directly as an index,
            ' so every TIPO_SICOSS value in use must lie in 0..32.
            sql0 = "SELECT SJ_TABLA_CONCEPTOS.TIPO_SICOSS, SUM(CASE WHEN SJ_TABLA_CONCEPTOS.TIPO <> " & conceptos_tipos.Deducciones & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_TIPOREM " &
                   "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                   "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                   "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                   "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " GROUP BY SJ_TABLA_CONCEPTOS.TIPO_SICOSS"

            Using cmd As New SqlCommand(sql0, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                ' Returns one row for each TIPO_SICOSS that has items in the month. Types with
                ' none return no row and keep 0.
                Dim r_c21 As SqlDataReader = cmd.ExecuteReader()
                While r_c21.Read
                    ' CInt and CDec throw on DBNull. A group whose type is null, or whose amounts
                    ' are all null, therefore stops the method with an exception.
                    remuneraciones_imponibles_w(CInt(r_c21.Item("TIPO_SICOSS"))) += CDec(r_c21.Item("SUMA_TIPOREM"))
                End While
                r_c21.Close()
            End Using

            ' Sets the half-year window used to count months for SAC. Months 1-6 use Jan 1 to Jun
            ' 30 and months 7-12 use Jul 1 to Dec 31, narrowed by the hire and leave dates.
            Dim fecha_desde_corresponde_f931 As Date
            ' Both dates are set on every path of the branch below before the month count reads
            ' them.
            Dim fecha_hasta_corresponde_f931 As Date
            ' Months 1 to 6 use the first half of the year; any other month falls to the second
            ' half.
            If SJ_MES_ACTIVADO <= 6 Then
                ' Hire date of this file number only, not of other files with the same CUIL.
                sql0 = "SELECT FECHA_INGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO"
                Using cmd As New SqlCommand(sql0, cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    ' FECHA_INGRESO must not be null; a DBNull cannot be converted to Date.
                    Dim fecha_ingreso_t As Date = cmd.ExecuteScalar
                    ' A hire date on or before the start of the half counts from the start of the
                    ' half.
                    If fecha_ingreso_t <= DateSerial(SJ_ANIO_ACTIVADO, 1, 1) Then
                        ' Example: hired in an earlier year or on Jan 1, the window starts on Jan
                        ' 1. Hired on Mar 10 of the active year, it starts on Mar 10.
                        fecha_desde_corresponde_f931 = DateSerial(SJ_ANIO_ACTIVADO, 1, 1)
                    Else
                        fecha_desde_corresponde_f931 = fecha_ingreso_t
                    End If
                End Using

                ' ISNULL replaces a null leave date with the @FECHA_EGRESO parameter, so the
                ' scalar is a date whenever the row exists.
                sql0 = "SELECT ISNULL(FECHA_EGRESO, @FECHA_EGRESO) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO"
                Using cmd As New SqlCommand(sql0, cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    ' A missing leave date is replaced by Dec 31 of the active year, so someone
                    ' still employed counts to the end of the half.
                    cmd.Parameters.AddWithValue("@FECHA_EGRESO", DateSerial(SJ_ANIO_ACTIVADO, 12, 31))
                    Dim fecha_egreso_t As Date = cmd.ExecuteScalar
                    ' Example: a leave date of Apr 15 ends the window on Apr 15. Any date on or
                    ' after Jun 30 ends it on Jun 30, including the Dec 31 given for a null leave
                    ' date.
                    If fecha_egreso_t >= DateSerial(SJ_ANIO_ACTIVADO, 6, 30) Then
                        fecha_hasta_corresponde_f931 = DateSerial(SJ_ANIO_ACTIVADO, 6, 30)
                    Else
                        fecha_hasta_corresponde_f931 = fecha_egreso_t
                    End If
                End Using
            Else
                ' The second-half branch runs the same two queries, with a window from Jul 1 to
                ' Dec 31.
                sql0 = "SELECT FECHA_INGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO"
                Using cmd As New SqlCommand(sql0, cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    Dim fecha_ingreso_t As Date = cmd.ExecuteScalar
                    ' Example: hired on Sep 10 of the active year, the window starts on Sep 10.
                    ' Hired on or before Jul 1, it starts on Jul 1.
                    If fecha_ingreso_t <= DateSerial(SJ_ANIO_ACTIVADO, 7, 1) Then
                        fecha_desde_corresponde_f931 = DateSerial(SJ_ANIO_ACTIVADO, 7, 1)
                    Else
                        fecha_desde_corresponde_f931 = fecha_ingreso_t
                    End If
                End Using

                sql0 = "SELECT ISNULL(FECHA_EGRESO, @FECHA_EGRESO) FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO"
                Using cmd As New SqlCommand(sql0, cn)
                    cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
                    cmd.Parameters.AddWithValue("@LEGAJO", legajo)
                    cmd.Parameters.AddWithValue("@FECHA_EGRESO", DateSerial(SJ_ANIO_ACTIVADO, 12, 31))
                    Dim fecha_egreso_t As Date = cmd.ExecuteScalar
                    ' A leave date on or after Dec 31 is capped at Dec 31. A null leave date
                    ' arrives as Dec 31 and so ends the window there.
                    If fecha_egreso_t >= DateSerial(SJ_ANIO_ACTIVADO, 12, 31) Then
                        fecha_hasta_corresponde_f931 = DateSerial(SJ_ANIO_ACTIVADO, 12, 31)
                    Else
                        fecha_hasta_corresponde_f931 = fecha_egreso_t
                    End If
                End Using
            End If

            ' If the person was hired after the window ended or left before it began, the window
            ' is empty and counts as 0 months.
            If fecha_desde_corresponde_f931 <= fecha_hasta_corresponde_f931 Then
                ' Days / 30, rounded by CInt, which rounds halves to even. Example: Jan 1 to Jun
                ' 30 is 180 days, giving 6. Apr 16 to Jun 30 is 75 days; 2.5 rounds to 2.
                meses_para_SAC = CInt(DateDiff(DateInterval.Day, fecha_desde_corresponde_f931, fecha_hasta_corresponde_f931) / 30)
            Else
                ' Example: active month March with a leave date in November of the previous year.
                ' The window then runs from Jan 1 to that November date, which is empty, so the
                ' count is 0. A 0 here makes any non-zero SAC fail the first validation below.
                meses_para_SAC = 0
            End If

            ' The vacation day count comes from the CANTIDAD field of TIPO_SICOSS 14 items, not
            ' from their amounts. It drives both the daily vacation limits and the vacation
            ' validation.
            sql0 = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD " &
                   "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                   "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                   "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                   "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 14
            ' Vacation days are summed over every file of the CUIL, like the amounts.
            Using cmd As New SqlCommand(sql0, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim r_c21 As SqlDataReader = cmd.ExecuteReader()
                ' With no vacation items the single aggregate row holds a null sum, so the day
                ' count becomes 0.
                If r_c21.Read Then
                    If Not IsDBNull(r_c21.Item("suma_cantidad")) Then
                        ' Assigning the reader value to an Integer converts it with
                        ' round-half-to-even, so a total of 10.5 days becomes 10.
                        cant_licencias_vacaciones = r_c21.Item("suma_cantidad")
                    Else
                        cant_licencias_vacaciones = 0
                    End If

                Else
                    cant_licencias_vacaciones = 0
                End If
                r_c21.Close()
            End Using

            ' The overtime count comes from the CANTIDAD of TIPO_SICOSS 12 items.
            sql0 = "SELECT SUM(CANTIDAD) AS SUMA_CANTIDAD " &
                   "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                   "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                   "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                   "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 12
            ' The overtime quantity is also summed over every file that shares the CUIL.
            Using cmd As New SqlCommand(sql0, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim suma_cantidad As Double
                Dim r_c21 As SqlDataReader = cmd.ExecuteReader()
                If r_c21.Read Then
                    If Not IsDBNull(r_c21.Item("suma_cantidad")) Then
                        ' Converted to Double on assignment, so the comparisons below work in
                        ' floating point.
                        suma_cantidad = r_c21.Item("suma_cantidad")
                    Else
                        suma_cantidad = 0
                    End If

                Else
                    suma_cantidad = 0
                End If
                ' Any non-zero quantity not above 1, including fractions and negatives, is
                ' reported as 1. Larger values are rounded by CShort, so 2.6 becomes 3.
                If suma_cantidad <> 0 Then
                    If suma_cantidad > 1 Then
                        ' CShort also rounds halves to even, so 2.5 becomes 2. A total above
                        ' 32,767 raises an overflow exception.
                        cant_jornadas_horas_extras = CShort(suma_cantidad)
                    Else
                        cant_jornadas_horas_extras = 1
                    End If
                Else
                    cant_jornadas_horas_extras = 0
                End If
                r_c21.Close()
            End Using

            ' Column 10 is never computed here, so remunerativos_w(10) and REMUNERACION10 stay 0.
            ' Each j reads the flag column SICOSS_TIPOREM1..11 of the concept table.
            For j As Integer = 1 To 11
                ' Each pass issues three queries (base, SAC and vacations), so the ten columns
                ' cost thirty queries for each employee.
                If j <> 10 Then
                    ' The base amount per column comes from TIPO_SICOSS 0, 3, 10, 12, 13, 17, 18
                    ' and 31 only. SAC (11) and vacations (14) are summed apart below so they can
                    ' get their own prorated limits.
                    sql0 = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & conceptos_tipos.Deducciones & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                        "WHERE " &
                        "SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND " &
                        "SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & j & " = 1 AND " &
                        "(SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 0 OR " &
                        "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 3 OR " &
                        "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 10 OR " &
                        "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 12 OR " &
                        "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 13 OR " &
                        "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 17 OR " &
                        "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 18 OR " &
                        "SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 31)"
                    ' Only items whose concept has the flag column for this j set to 1 enter this
                    ' column. An item whose concept sets several flags counts in several columns.
                    Using cmd As New SqlCommand(sql0, cn)
                        cmd.Parameters.AddWithValue("@CUIL", cuil)
                        Dim r_c21 As SqlDataReader = cmd.ExecuteReader()
                        If r_c21.Read Then
                            If Not IsDBNull(r_c21.Item("suma_monto")) Then
                                ' r_c21(0) is the same SUMA_MONTO column tested just above,
                                ' converted to Decimal on assignment.
                                SUMA_REMUNERACION_8_9_w(j) = r_c21(0)
                            Else
                                SUMA_REMUNERACION_8_9_w(j) = 0
                            End If

                        Else
                            SUMA_REMUNERACION_8_9_w(j) = 0
                        End If
                        r_c21.Close()
                    End Using

                    'se devenga, sac
                    sql0 = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & conceptos_tipos.Deducciones & " THEN MONTO ELSE -1 * MONTO END) AS SUMA_MONTO " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & j & " = 1 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 11"
                    ' SAC items (TIPO_SICOSS 11) flagged for column j. Deductions count as
                    ' negative, as in the other sums.
                    Using cmd As New SqlCommand(sql0, cn)
                        cmd.Parameters.AddWithValue("@CUIL", cuil)
                        Dim r_c21 As SqlDataReader = cmd.ExecuteReader()
                        If r_c21.Read Then
                            If Not IsDBNull(r_c21.Item("suma_monto")) Then
                                SUMA_REMUNERACION_10_w(j) = r_c21(0)
                            Else
                                SUMA_REMUNERACION_10_w(j) = 0
                            End If

                        Else
                            SUMA_REMUNERACION_10_w(j) = 0
                        End If
                        r_c21.Close()
                    End Using

                    'se devenga, vacaciones
                    sql0 = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & conceptos_tipos.Deducciones & " THEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE -1 * SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO END) AS SUMA_MONTO " &
                        "FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS " &
                        "INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO " &
                        "INNER JOIN SJ_LIQUIDACIONES_RECIBOS ON SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_LIQUIDACIONES_RECIBOS.ANIO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO AND SJ_LIQUIDACIONES_RECIBOS.MES = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES AND SJ_LIQUIDACIONES_RECIBOS.LIQUIDACION = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION AND SJ_LIQUIDACIONES_RECIBOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO " &
                        "WHERE SJ_LIQUIDACIONES_RECIBOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS.CUIL = @CUIL AND SJ_TABLA_CONCEPTOS.SICOSS_TIPOREM" & j & " = 1 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = 14"
                    ' Vacation items (TIPO_SICOSS 14) flagged for column j. Their amount is
                    ' clamped below against the day count read earlier from CANTIDAD.
                    Using cmd As New SqlCommand(sql0, cn)
                        cmd.Parameters.AddWithValue("@CUIL", cuil)
                        Dim r_c21 As SqlDataReader = cmd.ExecuteReader()
                        If r_c21.Read Then
                            If Not IsDBNull(r_c21.Item("suma_monto")) Then
                                SUMA_REMUNERACION_14_w(j) = r_c21("suma_monto")
                            Else
                                SUMA_REMUNERACION_14_w(j) = 0
                            End If

                        Else
                            SUMA_REMUNERACION_14_w(j) = 0
                        End If
                        r_c21.Close()
                    End Using

                    ' Declared inside the loop, so each column starts its three clamped parts at
                    ' 0.
                    Dim sume_remunerativos_imponibles8_9 As Decimal = 0
                    Dim sume_remunerativos_imponibles10 As Decimal = 0
                    Dim sume_remunerativos_imponibles14 As Decimal = 0

                    ' Decimal.MinValue in the limit tables means "no limit configured" for that
                    ' remuneration column. Each EVENTO assignment overwrites the previous one, so
                    ' only the last limit message for this employee is kept.
                    If SICOSS_REMUNERACION_MAXIMO(j) <> Decimal.MinValue Then
                        ' Example with a maximum of 500,000 and a minimum of 100,000. A base of
                        ' 600,000 becomes 500,000 and logs the maximum message. A base of 50,000
                        ' becomes 100,000 and logs the minimum message. A base of 300,000 passes
                        ' unchanged.
                        If SUMA_REMUNERACION_8_9_w(j) <= SICOSS_REMUNERACION_MAXIMO(j) Then
                            ' When only a maximum is configured, the minimum holds
                            ' Decimal.MinValue, so this test always passes.
                            If SUMA_REMUNERACION_8_9_w(j) >= SICOSS_REMUNERACION_MINIMO(j) Then
                                sume_remunerativos_imponibles8_9 = SUMA_REMUNERACION_8_9_w(j)
                            Else
                                ' The logged text includes the column number, for example "Sueldos
                                ' 3 inferior al mínimo.".
                                sume_remunerativos_imponibles8_9 = SICOSS_REMUNERACION_MINIMO(j)
                                rLog.EVENTO = "Sueldos " & j & " inferior al mínimo."
                            End If
                        Else
                            sume_remunerativos_imponibles8_9 = SICOSS_REMUNERACION_MAXIMO(j)
                            rLog.EVENTO = "Sueldos " & j & " mas adicionales supera máximo."
                        End If
                    Else
                        ' Only a minimum is configured here. The amount is raised to it when lower
                        ' and otherwise kept.
                        If SICOSS_REMUNERACION_MINIMO(j) <> Decimal.MinValue Then
                            If SUMA_REMUNERACION_8_9_w(j) >= SICOSS_REMUNERACION_MINIMO(j) Then
                                sume_remunerativos_imponibles8_9 = SUMA_REMUNERACION_8_9_w(j)
                            Else
                                sume_remunerativos_imponibles8_9 = SICOSS_REMUNERACION_MINIMO(j)
                                rLog.EVENTO = "Sueldos " & j & " inferior al mínimo"
                            End If
                        Else
                            ' Neither limit is configured, so the base amount passes unchanged,
                            ' even when it is negative.
                            sume_remunerativos_imponibles8_9 = SUMA_REMUNERACION_8_9_w(j)
                        End If
                    End If



                    ' The SAC limits are prorated by the months of the half-year, limit / 12 *
                    ' meses_para_SAC. Example: a maximum of 1,200,000 with 6 months caps SAC at
                    ' 600,000. When meses_para_SAC is 0 and a maximum is set, any positive SAC is
                    ' forced down to 0.
                    If SICOSS_REMUNERACION_MAXIMO(j) <> Decimal.MinValue Then
                        ' Example with a maximum of 1,200,000, a minimum of 240,000 and 3 months.
                        ' SAC is kept between 60,000 and 300,000, so a SAC of 350,000 becomes
                        ' 300,000.
                        If SUMA_REMUNERACION_10_w(j) <= (SICOSS_REMUNERACION_MAXIMO(j) / 12) * meses_para_SAC Then
                            If SUMA_REMUNERACION_10_w(j) >= (SICOSS_REMUNERACION_MINIMO(j) / 12) * meses_para_SAC Then
                                sume_remunerativos_imponibles10 = SUMA_REMUNERACION_10_w(j)
                            Else
                                ' Example: with that minimum of 240,000 and 3 months, a SAC of
                                ' 40,000 is raised to 60,000 and logs the SAC minimum message.
                                sume_remunerativos_imponibles10 = (SICOSS_REMUNERACION_MINIMO(j) / 12) * meses_para_SAC
                                rLog.EVENTO = "Sac " & j & " inferior al mínimo."
                            End If
                        Else
                            sume_remunerativos_imponibles10 = (SICOSS_REMUNERACION_MAXIMO(j) / 12) * meses_para_SAC
                            rLog.EVENTO = "Sac " & j & " mas adicionales supera máximo."
                        End If
                    Else
                        ' With only a minimum set, SAC below minimum / 12 times the months is
                        ' raised to that amount. With 0 months the prorated minimum is 0.
                        If SICOSS_REMUNERACION_MINIMO(j) <> Decimal.MinValue Then
                            If SUMA_REMUNERACION_10_w(j) >= (SICOSS_REMUNERACION_MINIMO(j) / 12) * meses_para_SAC Then
                                sume_remunerativos_imponibles10 = SUMA_REMUNERACION_10_w(j)
                            Else
                                sume_remunerativos_imponibles10 = (SICOSS_REMUNERACION_MINIMO(j) / 12) * meses_para_SAC
                                rLog.EVENTO = "Sac " & j & " inferior al mínimo."
                            End If
                        Else
                            ' No limits are configured, so the SAC amount is kept as summed.
                            sume_remunerativos_imponibles10 = SUMA_REMUNERACION_10_w(j)
                        End If
                    End If

                    ' The vacation limits are prorated per day as limit / 30 * days. Example: a
                    ' maximum of 900,000 with 10 days caps vacation pay at 300,000. With zero days
                    ' and a maximum set, any positive amount is forced to 0.
                    If SICOSS_REMUNERACION_MAXIMO(j) <> Decimal.MinValue Then
                        ' Example with a maximum of 900,000, a minimum of 150,000 and 10 days.
                        ' Vacation pay is kept between 50,000 and 300,000.
                        If SUMA_REMUNERACION_14_w(j) <= (SICOSS_REMUNERACION_MAXIMO(j) / 30) * cant_licencias_vacaciones Then
                            If SUMA_REMUNERACION_14_w(j) >= (SICOSS_REMUNERACION_MINIMO(j) / 30) * cant_licencias_vacaciones Then
                                sume_remunerativos_imponibles14 = SUMA_REMUNERACION_14_w(j)
                            Else
                                sume_remunerativos_imponibles14 = (SICOSS_REMUNERACION_MINIMO(j) / 30) * cant_licencias_vacaciones
                                rLog.EVENTO = "Vacaciones " & j & " inferior al mínimo."
                            End If
                        Else
                            ' Example: with that maximum and 10 days, vacation pay of 350,000
                            ' becomes 300,000 and logs the vacation maximum message.
                            sume_remunerativos_imponibles14 = (SICOSS_REMUNERACION_MAXIMO(j) / 30) * cant_licencias_vacaciones
                            rLog.EVENTO = "Vacaciones " & j & " mas adicionales supera máximo."
                        End If
                    Else
                        ' With only a minimum set, vacation pay below minimum / 30 times the days
                        ' is raised to that amount.
                        If SICOSS_REMUNERACION_MINIMO(j) <> Decimal.MinValue Then
                            If SUMA_REMUNERACION_14_w(j) >= (SICOSS_REMUNERACION_MINIMO(j) / 30) * cant_licencias_vacaciones Then
                                sume_remunerativos_imponibles14 = SUMA_REMUNERACION_14_w(j)
                            Else
                                sume_remunerativos_imponibles14 = (SICOSS_REMUNERACION_MINIMO(j) / 30) * cant_licencias_vacaciones
                                rLog.EVENTO = "Vacaciones " & j & " inferior al mínimo."
                            End If
                        Else
                            ' No limits are configured, so the vacation amount is kept as summed.
                            sume_remunerativos_imponibles14 = SUMA_REMUNERACION_14_w(j)
                        End If
                    End If

                    ' Each column total is the sum of the three separately clamped parts, so a low
                    ' base cannot be offset by a high SAC or vacation amount.
                    remunerativos_w(j) = sume_remunerativos_imponibles8_9 + sume_remunerativos_imponibles10 + sume_remunerativos_imponibles14

                End If

            Next
            ' The log row is checked once, after all columns, so it holds at most one message for
            ' this employee. It is added whatever the validation outcome below.
            If Not rLog.IsNull("EVENTO") Then
                dtLog.Rows.Add(rLog)
            End If
            ' Counts spouse rows across every file that shares the CUIL under this company, not
            ' only the given file number.
            sql0 = "SELECT COUNT(*) " &
                    "FROM SJ_TABLA_LEGAJOS_FAMILIARES " &
                    "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_FAMILIARES.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_FAMILIARES.LEGAJO " &
                    "WHERE " &
                    "SJ_TABLA_LEGAJOS_FAMILIARES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                    "SJ_TABLA_LEGAJOS.CUIL = @CUIL AND " &
                    "SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_PARENTESCO = " & TIPOS_DE_PARENTESCO.Conyuge
            Using cmd As New SqlCommand(sql0, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                ' Any count above zero means a spouse is declared, whatever the number of rows.
                Dim cantidad_2 As Integer = cmd.ExecuteScalar
                If cantidad_2 > 0 Then
                    hay_conyuge = True
                Else
                    hay_conyuge = False
                End If
            End Using
            sql0 = "SELECT COUNT(*) " &
                    "FROM SJ_TABLA_LEGAJOS_FAMILIARES " &
                    "INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_TABLA_LEGAJOS_FAMILIARES.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_TABLA_LEGAJOS_FAMILIARES.LEGAJO " &
                    "WHERE " &
                    "SJ_TABLA_LEGAJOS_FAMILIARES.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND " &
                    "SJ_TABLA_LEGAJOS.CUIL = @CUIL AND " &
                    "SJ_TABLA_LEGAJOS_FAMILIARES.TIPO_PARENTESCO = " & TIPOS_DE_PARENTESCO.Hijo
            ' Counts child rows across every file with the same CUIL, so a child entered under two
            ' files of the same person counts twice.
            Using cmd As New SqlCommand(sql0, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                ' The Integer count is narrowed to Short on assignment.
                cantidad_hijos = cmd.ExecuteScalar
            End Using

            ' Selects the status-history rows dated in or before the active month, newest first.
            ' Year and month are compared as "YYYY/MM" text with a zero-padded month, so "/09"
            ' sorts before "/10". Without the padding, September would sort after October.
            sql0 = "SELECT * FROM SJ_TABLA_LEGAJOS_HISTORIAL_SITUACION_SICOSS WHERE REGISTRO_CUIT = " & REGISTRO_CUIT & " AND LEGAJO = " & legajo & " AND LTRIM(STR(YEAR(FECHA))) + '/' + RIGHT('00' + LTRIM(STR(MONTH(FECHA))),2) <= '" & Format(SJ_ANIO_ACTIVADO, "0000") & "/" & Format(SJ_MES_ACTIVADO, "00") & "' ORDER BY FECHA DESC"
            ' Unlike the amount queries, the status history is read by file number, not by CUIL.
            Using cmd As New SqlCommand(sql0, cn)
                Dim r0 As SqlDataReader = cmd.ExecuteReader()
                ' At least one history row on or before the active month must exist, since its
                ' fields are read straight after this call.
                r0.Read()
                ' Format with "00" pads a numeric code to two digits, so 1 becomes "01". That is
                ' the form compared with "01" in the zero-pay check.
                lSICOSS_CODIGO_SITUACION(1) = Format(r0("CODIGO"), "00")
                ' A row dated inside the active month records its day. A row from an earlier month
                ' means the status was already in force on the 1st, so "01" is stored.
                If Year(r0("FECHA")) = SJ_ANIO_ACTIVADO And Month(r0("FECHA")) = SJ_MES_ACTIVADO Then
                    lSICOSS_DIA_MES_SITUACION(1) = Format(r0.Item("FECHA"), "dd")
                Else
                    lSICOSS_DIA_MES_SITUACION(1) = "01"
                End If
                ' Example with the active month holding changes on the 20th (code C) and the 10th
                ' (code B), and an earlier month (code A). The result is slot 1 = A/"01", slot 2 =
                ' B/"10", slot 3 = C/"20", with situaciones = 3. Slots that are never filled keep
                ' "01"/"00".
                situaciones = 1

                ' A change on a day after the 1st means the older status also applied for part of
                ' this month. In that case the next older row is read and the slots shift up, so
                ' slot 1 always holds the earliest status and the newest ends in the highest slot.
                ' At most three rows are read. The day text comparison works only because days are
                ' two digits ("09" > "01").
                If lSICOSS_DIA_MES_SITUACION(1) > "01" Then
                    ' Reads the next older row. If there is none, slot 1 keeps the in-month change
                    ' and situaciones stays 1.
                    If r0.Read Then
                        ' Saves the newest status so it can move to slot 2 after slot 1 is
                        ' overwritten.
                        Dim t_s As String = lSICOSS_CODIGO_SITUACION(1)
                        Dim t_d As String = lSICOSS_DIA_MES_SITUACION(1)

                        ' Slot 1 now takes the older status, which applied from the 1st or from
                        ' its own earlier day in the month.
                        lSICOSS_CODIGO_SITUACION(1) = Format(r0("CODIGO"), "00")
                        If Year(r0("FECHA")) = SJ_ANIO_ACTIVADO And Month(r0("FECHA")) = SJ_MES_ACTIVADO Then
                            lSICOSS_DIA_MES_SITUACION(1) = Format(r0.Item("FECHA"), "dd")
                        Else
                            lSICOSS_DIA_MES_SITUACION(1) = "01"
                        End If
                        ' The newer change moves to slot 2.
                        lSICOSS_CODIGO_SITUACION(2) = t_s
                        lSICOSS_DIA_MES_SITUACION(2) = t_d

                        ' Example: a change on the 15th with an older status from last month gives
                        ' slot 1 = older/"01" and slot 2 = new/"15", with situaciones = 2.
                        situaciones = 2
                        ' A second in-month day means yet another older status may apply from the
                        ' 1st, so one more row is tried.
                        If lSICOSS_DIA_MES_SITUACION(1) > "01" Then
                            t_s = lSICOSS_CODIGO_SITUACION(1)
                            t_d = lSICOSS_DIA_MES_SITUACION(1)
                            ' Keeps the current middle and newest entries so they can move to
                            ' slots 2 and 3 if an older row exists. If none does, the two-slot
                            ' layout above is left as it is.
                            Dim t2_s = lSICOSS_CODIGO_SITUACION(2)
                            Dim t2_d = lSICOSS_DIA_MES_SITUACION(2)
                            ' A third row is read only here. If none exists, the two-slot layout
                            ' stands.
                            If r0.Read Then
                                lSICOSS_CODIGO_SITUACION(2) = t_s
                                lSICOSS_DIA_MES_SITUACION(2) = t_d

                                ' The newest change, held in t2_s and t2_d, ends in slot 3.
                                lSICOSS_CODIGO_SITUACION(3) = t2_s
                                lSICOSS_DIA_MES_SITUACION(3) = t2_d
                                situaciones = 3
                                ' Slot 1 takes the oldest of the three rows read. A fourth row is
                                ' never read, so at most three statuses are exported.
                                lSICOSS_CODIGO_SITUACION(1) = Format(r0("CODIGO"), "00")
                                If Year(r0("FECHA")) = SJ_ANIO_ACTIVADO And Month(r0("FECHA")) = SJ_MES_ACTIVADO Then
                                    lSICOSS_DIA_MES_SITUACION(1) = Format(r0.Item("FECHA"), "dd")
                                Else
                                    lSICOSS_DIA_MES_SITUACION(1) = "01"
                                End If
                            End If
                        End If

                    End If

                End If
                ' Only the history reader is closed here. r_legajos stays open and is read again
                ' below.
                r0.Close()
            End Using
            ' The code in the highest filled slot is the latest status of the month, and the
            ' zero-pay check below depends on it.
            situacion = lSICOSS_CODIGO_SITUACION(situaciones)

            oSJ_TABLA_CONVENIOS.SELECT_SICOSS_UNIDAD_TIEMPO(oSJ_TABLA_CATEGORIAS.CODIGO_CONVENIO(r_legajos.Item("CODIGO_CATEGORIA")))
            ' Days worked come from DiasTrabajadosMes30 for this file number and the active year
            ' and month, and are exported as DIAS_TRABAJADOS_MES.
            Dim dias_trabajado_del_mes_0930 As Decimal = mSJ_FUNCIONES_LEGAJOS.DiasTrabajadosMes30(CInt(r_legajos.Item("LEGAJO")), SJ_ANIO_ACTIVADO, SJ_MES_ACTIVADO)
            Dim HorasTrabajadaDelMes As Decimal = 0

            Dim codigo_zona As Short
            ' A missing zone is stored as 0, which the zone validation below rejects.
            If r_legajos.Item("SICOSS_CODIGO_ZONA") IsNot DBNull.Value Then
                ' Assigned from the reader value, so it is converted to Short.
                codigo_zona = r_legajos.Item("SICOSS_CODIGO_ZONA")
            Else
                codigo_zona = 0
            End If

            ' Starts true. The first failed check clears it, and every later check is then
            ' skipped.
            Dim CUMPLE_CON_REQUISITOS As Boolean = True
            ' Stays empty for a valid row, and that empty text is exported as DESCRIPCION_ERROR.
            Dim ERROR_DESCRIPCION As String = ""

            ' The checks run in order and each is guarded by CUMPLE_CON_REQUISITOS, so only the
            ' first failure's message is stored. Reordering them changes which error the user
            ' sees.
            If CUMPLE_CON_REQUISITOS And remuneraciones_imponibles_w(11) <> 0 And meses_para_SAC = 0 Then
                ' Triggers when type 11 items net to non-zero but the hire and leave dates leave
                ' no months in the half-year window.
                ERROR_DESCRIPCION = "Debe indicar la cantidad de meses trabajados en el campo CANTIDAD del concepto de pago de SAC."
                CUMPLE_CON_REQUISITOS = False
            End If
            ' Triggers when type 14 items net to non-zero while the CANTIDAD of those items sums
            ' to 0.
            If CUMPLE_CON_REQUISITOS And remuneraciones_imponibles_w(14) <> 0 And cant_licencias_vacaciones = 0 Then
                ERROR_DESCRIPCION = "Debe indicar la cantidad de días de vacaciones en el campo CANTIDAD del concepto de pago de Vacaciones."
                CUMPLE_CON_REQUISITOS = False
            End If
            ' This applies only when the latest status code is "01". It requires a non-zero sum of
            ' types 10, 11, 12, 14, 17 and 18.
            If CUMPLE_CON_REQUISITOS And situacion = "01" AndAlso remuneraciones_imponibles_w(10) + remuneraciones_imponibles_w(11) + remuneraciones_imponibles_w(12) + remuneraciones_imponibles_w(14) + remuneraciones_imponibles_w(17) + remuneraciones_imponibles_w(18) = 0 Then
                ' The condition is evaluated left to right, so the type sum is only computed when
                ' the row is still valid and the latest status is "01".
                ERROR_DESCRIPCION = "La suma de Sueldo + Adicionales + Premios + Importe Horas Extras + SAC + Vacaciones arrojó cero."
                CUMPLE_CON_REQUISITOS = False
            End If

            ' A zone of 0 here covers both a null column and a stored 0.
            If CUMPLE_CON_REQUISITOS And codigo_zona = 0 Then
                ERROR_DESCRIPCION = "No estableció el código de zona."
                CUMPLE_CON_REQUISITOS = False
            End If

            ' Each single-line If runs all of its colon-separated statements only when the null
            ' test holds. Debug.Print writes the file number to the debug output in debug builds.
            If CUMPLE_CON_REQUISITOS Then If r_legajos.Item("SICOSS_CODIGO_SITUACION") Is DBNull.Value Then ERROR_DESCRIPCION = "Código de situación inválido." : Debug.Print(legajo) : CUMPLE_CON_REQUISITOS = False
            If CUMPLE_CON_REQUISITOS Then If r_legajos.Item("SICOSS_CODIGO_CONDICION") Is DBNull.Value Then ERROR_DESCRIPCION = "Código de condición inválido." : Debug.Print(legajo) : CUMPLE_CON_REQUISITOS = False
            If CUMPLE_CON_REQUISITOS Then If r_legajos.Item("SICOSS_CODIGO_ACTIVIDAD") Is DBNull.Value Then ERROR_DESCRIPCION = "Código de actividad inválido." : Debug.Print(legajo) : CUMPLE_CON_REQUISITOS = False
            If CUMPLE_CON_REQUISITOS Then If r_legajos.Item("SICOSS_CODIGO_SINIESTRADO") Is DBNull.Value Then ERROR_DESCRIPCION = "Código de siniestrado." : CUMPLE_CON_REQUISITOS = False
            If CUMPLE_CON_REQUISITOS Then If r_legajos.Item("SICOSS_PORC_APORTE_ADICIONAL_SS") Is DBNull.Value Then ERROR_DESCRIPCION = "Código de aporte adicional." : Debug.Print(legajo) : CUMPLE_CON_REQUISITOS = False
            If CUMPLE_CON_REQUISITOS Then If r_legajos.Item("SICOSS_CODIGO_CONTRATACION") Is DBNull.Value Then ERROR_DESCRIPCION = "Código de contratación." : Debug.Print(legajo) : CUMPLE_CON_REQUISITOS = False
            ' ToString turns DBNull into "", so a null code and an empty code both fail here.
            If CUMPLE_CON_REQUISITOS Then If r_legajos.Item("SICOSS_CODIGO_OS").ToString = "" Then ERROR_DESCRIPCION = "Código de obra social inválido." : Debug.Print(legajo) : CUMPLE_CON_REQUISITOS = False

            ' Totals for the record. Each is filled by one query below and exported alongside the
            ' expected remuneration.
            Dim sume_remunerativos As Decimal = 0
            Dim sume_descuentos As Decimal = 0
            Dim sume_SAC As Decimal = 0
            Dim sume_no_remunerativos As Decimal = 0
            Dim sume_redondeo As Decimal = 0
            Dim SUMA_NO_IMPONIBLES_INDEMNIZACIONES As Decimal = 0
            Dim SUMA_otros_no_imponibles As Decimal = 0
            Dim SUMA_omitidos_931 As Decimal = 0
            Dim remuneracion_esperada As Decimal = 0


            ' These totals join the file table on CUIL, so they gather every file number of the
            ' same person under this employer. They are not limited to the given one.
            Dim sql1 As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Remunerativos & " AND SJ_TABLA_LEGAJOS.CUIL = @CUIL"
            ' Raw MONTO sums by concept TIPO, without the sign flip used earlier, so deductions
            ' come back positive and are subtracted in the expected-remuneration formula. These
            ' queries do not test SICOSS_OMITIR_931, so files marked as omitted are included here
            ' and taken out later through SUMA_omitidos_931.
            Using cmd As New SqlCommand(sql1, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim dr_leg_con As SqlDataReader = cmd.ExecuteReader
                ' Same one-row aggregate pattern: when no items match, the sum is null and the
                ' total becomes 0.
                If dr_leg_con.Read Then
                    If dr_leg_con(0) IsNot DBNull.Value Then
                        sume_remunerativos = dr_leg_con(0)
                    Else
                        sume_remunerativos = 0
                    End If
                Else
                    sume_remunerativos = 0
                End If
                dr_leg_con.Close()
            End Using
            ' Deductions are summed as positive amounts here.
            Dim sql2 As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Deducciones & " AND SJ_TABLA_LEGAJOS.CUIL = @CUIL"
            Using cmd As New SqlCommand(sql2, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim dr_leg_con As SqlDataReader = cmd.ExecuteReader
                If dr_leg_con.Read Then
                    If dr_leg_con(0) IsNot DBNull.Value Then
                        sume_descuentos = dr_leg_con(0)
                    Else
                        sume_descuentos = 0
                    End If
                Else
                    sume_descuentos = 0
                End If
                dr_leg_con.Close()
            End Using
            ' Selects by concept TIPO SAC, which is separate from the TIPO_SICOSS 11 used for the
            ' SAC limits above.
            Dim sql3 As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.SAC & " AND SJ_TABLA_LEGAJOS.CUIL = @CUIL"
            Using cmd As New SqlCommand(sql3, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim dr_leg_con As SqlDataReader = cmd.ExecuteReader
                If dr_leg_con.Read Then
                    If dr_leg_con(0) IsNot DBNull.Value Then
                        sume_SAC = dr_leg_con(0)
                    Else
                        sume_SAC = 0
                    End If
                Else
                    sume_SAC = 0
                End If
                dr_leg_con.Close()
            End Using
            ' Non-remunerative concept total, added to the expected remuneration.
            Dim sql4 As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.No_remunerativos & " AND SJ_TABLA_LEGAJOS.CUIL = @CUIL"
            Using cmd As New SqlCommand(sql4, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim dr_leg_con As SqlDataReader = cmd.ExecuteReader
                If dr_leg_con.Read Then
                    If dr_leg_con(0) IsNot DBNull.Value Then
                        sume_no_remunerativos = dr_leg_con(0)
                    Else
                        sume_no_remunerativos = 0
                    End If
                Else
                    sume_no_remunerativos = 0
                End If
                dr_leg_con.Close()
            End Using
            ' Rounding-item total; like the others, a null sum gives 0.
            Dim sql5 As String = "SELECT SUM(MONTO) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Extraordinariosl_Redondeo & " AND SJ_TABLA_LEGAJOS.CUIL = @CUIL"
            Using cmd As New SqlCommand(sql5, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim dr_leg_con As SqlDataReader = cmd.ExecuteReader
                If dr_leg_con.Read Then
                    If dr_leg_con(0) IsNot DBNull.Value Then
                        sume_redondeo = dr_leg_con(0)
                    Else
                        sume_redondeo = 0
                    End If
                Else
                    sume_redondeo = 0
                End If
                dr_leg_con.Close()
            End Using

            ' Type 22 items of files not marked as omitted. They are subtracted from the expected
            ' remuneration below, with deductions counted negative.
            Dim sql6 As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & conceptos_tipos.Deducciones & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 22 & " AND (SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Remunerativos & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Deducciones & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.SAC & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.No_remunerativos & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Extraordinariosl_Redondeo & ") AND SJ_TABLA_LEGAJOS.CUIL = @CUIL"
            ' Only files with SICOSS_OMITIR_931 = 0 count here, because sql7 takes omitted files
            ' out whole. Counting them here too would subtract their type 22 items twice.
            Using cmd As New SqlCommand(sql6, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim dr_leg_con As SqlDataReader = cmd.ExecuteReader
                If dr_leg_con.Read Then
                    If dr_leg_con(0) IsNot DBNull.Value Then
                        SUMA_NO_IMPONIBLES_INDEMNIZACIONES = dr_leg_con(0)
                    Else
                        SUMA_NO_IMPONIBLES_INDEMNIZACIONES = 0
                    End If
                Else
                    SUMA_NO_IMPONIBLES_INDEMNIZACIONES = 0
                End If
                dr_leg_con.Close()
            End Using
            ' Every item of files marked SICOSS_OMITIR_931 = 1, whatever their TIPO_SICOSS. This
            ' keeps omitted files out of the expected amount.
            Dim sql7 As String = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & conceptos_tipos.Deducciones & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 1 AND (SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Remunerativos & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Deducciones & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.SAC & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.No_remunerativos & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Extraordinariosl_Redondeo & ") AND SJ_TABLA_LEGAJOS.CUIL = @CUIL"
            ' Limited to the five concept TIPOs also summed above, so what is subtracted matches
            ' what was added.
            Using cmd As New SqlCommand(sql7, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim dr_leg_con As SqlDataReader = cmd.ExecuteReader
                If dr_leg_con.Read Then
                    If dr_leg_con(0) IsNot DBNull.Value Then
                        SUMA_omitidos_931 = dr_leg_con(0)
                    Else
                        SUMA_omitidos_931 = 0
                    End If
                Else
                    SUMA_omitidos_931 = 0
                End If
                dr_leg_con.Close()
            End Using
            ' Type 23 items of files not marked as omitted, also subtracted below.
            sql0 = "SELECT SUM(CASE WHEN SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO <> " & conceptos_tipos.Deducciones & " THEN MONTO ELSE -1 * MONTO END) FROM SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS INNER JOIN SJ_TABLA_LEGAJOS ON SJ_TABLA_LEGAJOS.REGISTRO_CUIT = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT AND SJ_TABLA_LEGAJOS.LEGAJO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO INNER JOIN SJ_TABLA_CONCEPTOS ON SJ_TABLA_CONCEPTOS.CODIGO = SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO WHERE SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.REGISTRO_CUIT = " & REGISTRO_CUIT & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = " & SJ_ANIO_ACTIVADO & " AND SJ_LIQUIDACIONES_RECIBOS_CONCEPTOS.MES = " & SJ_MES_ACTIVADO & " AND SJ_TABLA_LEGAJOS.SICOSS_OMITIR_931 = 0 AND SJ_TABLA_CONCEPTOS.TIPO_SICOSS = " & 23 & " AND (SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Remunerativos & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Deducciones & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.SAC & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.No_remunerativos & " OR SJ_TABLA_CONCEPTOS.TIPO = " & conceptos_tipos.Extraordinariosl_Redondeo & ") AND SJ_TABLA_LEGAJOS.CUIL = @CUIL"
            ' Also restricted to files that are not omitted, for the same reason as the type 22
            ' total.
            Using cmd As New SqlCommand(sql0, cn)
                cmd.Parameters.AddWithValue("@CUIL", cuil)
                Dim dr_leg_con As SqlDataReader = cmd.ExecuteReader
                If dr_leg_con.Read Then
                    If dr_leg_con(0) IsNot DBNull.Value Then
                        SUMA_otros_no_imponibles = dr_leg_con(0)
                    Else
                        SUMA_otros_no_imponibles = 0
                    End If
                Else
                    SUMA_otros_no_imponibles = 0
                End If
                dr_leg_con.Close()
            End Using
            ' Example: remunerative 1,000, deductions 200, SAC 500, non-remunerative 100, rounding
            ' 0.5, type 22 0, omitted 0 and type 23 50. The expected remuneration is then 1,000 -
            ' 200 + 500 + 100 + 0.5 - 0 - 0 - 50 = 1,350.5.
            remuneracion_esperada = sume_remunerativos - sume_descuentos + sume_SAC + sume_no_remunerativos + sume_redondeo - SUMA_NO_IMPONIBLES_INDEMNIZACIONES - SUMA_omitidos_931 - SUMA_otros_no_imponibles
            ' The row is created from dtPadron and filled field by field. It joins the table only
            ' at the end.
            Dim rRegistro931 As DataSetLISTADOS_SICOSS.REGISTROS931Row = dtPadron.NewREGISTROS931Row

            ' The lower-case names below still resolve, because the reader's name lookup falls
            ' back to a case-insensitive match.
            rRegistro931.LEGAJO = r_legajos.Item("LEGAJO")
            rRegistro931.CUIL = r_legajos.Item("cuil").ToString
            rRegistro931.NOMBRE = r_legajos.Item("nombre").ToString
            rRegistro931.LOCALIDAD = r_legajos.Item("sicoss_localidad").ToString
            rRegistro931.CONYUGE = hay_conyuge
            rRegistro931.CANTIDAD_HIJOS = cantidad_hijos
            ' Fields whose source column is null are left unset on the row and keep the row's
            ' default.
            If r_legajos.Item("SICOSS_CODIGO_SITUACION") IsNot DBNull.Value Then
                ' Assigned from the reader value and converted to the column type of the typed
                ' row.
                rRegistro931.CODIGO_SITUACION = r_legajos.Item("SICOSS_CODIGO_SITUACION")
            End If
            If r_legajos.Item("SICOSS_CODIGO_CONDICION") IsNot DBNull.Value Then
                rRegistro931.CODIGO_CONDICION = r_legajos.Item("SICOSS_CODIGO_CONDICION")
            End If
            If r_legajos.Item("SICOSS_CODIGO_ACTIVIDAD") IsNot DBNull.Value Then
                rRegistro931.CODIGO_ACTIVIDAD = r_legajos.Item("SICOSS_CODIGO_ACTIVIDAD")
            End If
            If r_legajos.Item("SICOSS_CODIGO_SINIESTRADO") IsNot DBNull.Value Then
                rRegistro931.CODIGO_SINIESTRADO = r_legajos.Item("SICOSS_CODIGO_SINIESTRADO")
            End If
            ' Exported even when 0. In that case the zone check has already marked the row
            ' invalid, unless an earlier check did.
            rRegistro931.CODIGO_ZONA = codigo_zona
            If r_legajos.Item("SICOSS_PORC_APORTE_ADICIONAL_SS") IsNot DBNull.Value Then
                rRegistro931.PORCENTAJE_APORTE_ADICIONAL_SS = r_legajos.Item("SICOSS_PORC_APORTE_ADICIONAL_SS")
            End If
            If r_legajos.Item("SICOSS_CODIGO_CONTRATACION") IsNot DBNull.Value Then
                rRegistro931.CODIGO_CONTRATACION = r_legajos.Item("SICOSS_CODIGO_CONTRATACION")
            End If
            ' An empty obra social code leaves the field unset, matching the validation that
            ' treats null and empty alike.
            If r_legajos.Item("SICOSS_CODIGO_OS").ToString <> "" Then
                rRegistro931.CODIGO_OBRA_SOCIAL = r_legajos.Item("SICOSS_CODIGO_OS").ToString
            End If
            If r_legajos.Item("SICOSS_CORRESPONDE_REDUCCION") IsNot DBNull.Value Then
                rRegistro931.CORRESPONDE_REDUCCION = r_legajos.Item("SICOSS_CORRESPONDE_REDUCCION")
            End If
            If r_legajos.Item("SICOSS_TRABAJADOR_CONVENCIONADO") IsNot DBNull.Value Then
                rRegistro931.TRABAJADOR_CONVENCIONADO = r_legajos.Item("SICOSS_TRABAJADOR_CONVENCIONADO")
            End If
            ' TIPO_EMPLEADOR comes from shared state, not from the file row, so every record of
            ' the run gets the same value.
            rRegistro931.TIPO_EMPLEADOR = TIPO_EMPLEADOR
            ' ADHERENTES_OS, SICOSS_PORC_TD, SICOSS_SCVO and sicoss_omitir_931 are assigned
            ' without a DBNull test, so the file row must hold values in them.
            rRegistro931.ADHERENTES_OS = r_legajos.Item("ADHERENTES_OS")
            ' Slots 1 to 3 are exported in order, earliest status first. Unused slots carry "01"
            ' and "00".
            rRegistro931.CODIGO_SITUACION_REVISTA1 = lSICOSS_CODIGO_SITUACION(1)
            rRegistro931.DIA_SITUACION_REVISTA1 = lSICOSS_DIA_MES_SITUACION(1)
            rRegistro931.CODIGO_SITUACION_REVISTA2 = lSICOSS_CODIGO_SITUACION(2)
            rRegistro931.DIA_SITUACION_REVISTA2 = lSICOSS_DIA_MES_SITUACION(2)
            rRegistro931.CODIGO_SITUACION_REVISTA3 = lSICOSS_CODIGO_SITUACION(3)
            rRegistro931.DIA_SITUACION_REVISTA3 = lSICOSS_DIA_MES_SITUACION(3)
            ' Exported as returned by DiasTrabajadosMes30 above.
            rRegistro931.DIAS_TRABAJADOS_MES = dias_trabajado_del_mes_0930
            rRegistro931.HORAS_TRABAJADAS_MES = HorasTrabajadaDelMes
            ' Rounded overtime count built from TIPO_SICOSS 12 quantities.
            rRegistro931.CANTIDAD_HORAS_EXTRAS = cant_jornadas_horas_extras
            rRegistro931.PORCENTAJE_TAREA_DIFERENCIAL = r_legajos.Item("SICOSS_PORC_TD")
            rRegistro931.SCVO = r_legajos.Item("SICOSS_SCVO")
            ' Copies types 1-24 by column name; type 31 is copied separately below. Other indexes
            ' are not exported.
            For i As Integer = 1 To 24
                ' Columns are addressed by built names, so the typed table must have
                ' REMUNERACION_TIPO1 through REMUNERACION_TIPO24.
                rRegistro931("REMUNERACION_TIPO" & i) = remuneraciones_imponibles_w(i)
            Next

            ' Type 31 also feeds the base amount of each remuneration column through the limit
            ' loop.
            rRegistro931.REMUNERACION_TIPO31 = remuneraciones_imponibles_w(31)
            ' Net total of SICOSS_TIPOREMT = 1 items, not clamped by any limit.
            rRegistro931.REMUNERACION_TOTAL = REMUNERACION_TOTAL
            ' REMUNERACION10 receives 0 because that column is skipped in the limit loop.
            For i As Integer = 1 To 11
                ' Clamped per-column values from the limit loop, written by name to REMUNERACION1
                ' through REMUNERACION11.
                rRegistro931("REMUNERACION" & i) = remunerativos_w(i)
            Next
            ' Types 15 and 16 are copied unclamped from the per-type sums.
            rRegistro931.LRT_FIJO_PAGADO = remuneraciones_imponibles_w(15)
            rRegistro931.LRT_VARIABLE_PAGADO = remuneraciones_imponibles_w(16)
            ' The total is the sum of the fixed (type 15) and variable (type 16) amounts paid.
            rRegistro931.LRT_TOTAL_PAGADO = remuneraciones_imponibles_w(15) + remuneraciones_imponibles_w(16)
            ' Type 21 amount, copied unclamped like the LRT fields.
            rRegistro931.SCVO_PAGADO = remuneraciones_imponibles_w(21)
            ' The omit flag is copied to the row; this method does not skip omitted files itself.
            rRegistro931.OMITIR931 = r_legajos.Item("sicoss_omitir_931")
            ' False, with the first failing check's message, or true with an empty description.
            rRegistro931.VALIDO = CUMPLE_CON_REQUISITOS
            rRegistro931.DESCRIPCION_ERROR = ERROR_DESCRIPCION

            ' The component totals are stored next to REMUNERACION_ESPERADA_9, so the expected
            ' figure can be traced back from the row.
            rRegistro931.REMUNERATIVOS = sume_remunerativos
            rRegistro931.DESCUENTO = sume_descuentos
            rRegistro931.SAC = sume_SAC
            rRegistro931.NO_REMUNERATIVOS = sume_no_remunerativos
            rRegistro931.REDONDEO = sume_redondeo
            rRegistro931.NO_IMPONIBLE_INDEMNIZACIONES = SUMA_NO_IMPONIBLES_INDEMNIZACIONES
            rRegistro931.TIPO_SICOSS_OTROS_NO_IMPONIBLES = SUMA_otros_no_imponibles
            rRegistro931.REMUNERACION_ESPERADA_9 = remuneracion_esperada
            ' RENGLON starts at 0 for every row built here.
            rRegistro931.RENGLON = 0
            ' The row is added whether or not it passed validation.
            dtPadron.AddREGISTROS931Row(rRegistro931)
        End Using
    End Sub

#End Region

End Class
