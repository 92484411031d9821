Imports System.Data.Sql
Imports System.Data.SqlClient

Public Module mSJ_FUNCIONES_LEGAJOS


  ''' <summary>
  ''' Age in completed years. DateDiff with "yyyy" counts calendar-year boundaries, so one is taken
  ''' off when the birthday has not yet come round in Hasta's year.
  ''' </summary>
  Public Function CalculaEdad(ByVal Desde As Date, ByVal Hasta As Date) As Short
    CalculaEdad = 0
    CalculaEdad = DateDiff("yyyy", Desde, Hasta)
    ' The zero-padded "MMdd" strings compare in calendar order. Desde "1005" and Hasta "0301" give
    ' the DateDiff result minus one. Someone born on 29 February gets "0228" < "0229" in a
    ' non-leap year, so the year counts only from 1 March.
    If Format(Hasta, "MMdd") < Format(Desde, "MMdd") Then
      CalculaEdad -= 1
    End If
  End Function


  ' Entrada de la fecha del ingreso del legajo o la fecha del ultimo cambio de cargo
  ' y las fechas del periodo activo.
  ' Retorna la fecha_desde a tener en cuenta para calcular el sueldo.
  Public Function CalculaFechaDesdeComputable( _
                       ByVal fecha_inicial As Date, _
                       ByVal fecha_periodo_desde As Date, _
                       ByVal fecha_periodo_hasta As Date) As Date

    ' Returns Nothing (Date.MinValue) when the start falls after the period. Callers test for
    ' Nothing to skip the calculation.
    If fecha_inicial > fecha_periodo_desde Then
      If fecha_inicial <= fecha_periodo_hasta Then
        Return fecha_inicial
      Else
        Return Nothing
      End If
    Else
      Return fecha_periodo_desde
    End If

  End Function


  '         Si es cero, pone la del mes
  '         Si no es cero y la del recibo es mayor a la fecha hasta del mes
  '           pone la fecha hasta del mes
  '         Si no es cero y la hasta es menor a la desde
  '           No hay computo
  Public Function CalculaFechaHastaComputable( _
                       ByVal fecha As Date, _
                       ByVal fecha_desde As Date, _
                       ByVal fecha_hasta As Date) As Date

    ' A Nothing fecha means no exit date, so the period end is used. An exit before fecha_desde
    ' returns Nothing, which means there is nothing to compute.
    If fecha = Nothing Then
      Return fecha_hasta
    ElseIf fecha < fecha_hasta Then
      If fecha >= fecha_desde Then
        Return fecha
      Else
        Return Nothing
      End If
    Else
      Return fecha_hasta
    End If
  End Function

  ' Determina cuantos dias tien si mes
  Private Function CuantosDiasTieneElmes(ByVal anio As Integer, ByVal mes As Integer) As Integer
    ' Day 0 of the next month is the last day of this month. For mes 12, DateSerial rolls over
    ' into the next year.
    Dim fecha As Date = DateSerial(anio, mes + 1, 0)
    Return (Day(fecha))
  End Function


  ' =======================================================================
  '     Calcula la cantidad de años entre dos fechas
  ' =======================================================================
  Public Function Anios(ByVal desde As DateTime, ByVal hasta As DateTime) As Integer
    ' -1 is returned as a marker when hasta has no value.
    If hasta = Nothing Then
      Return -1
    End If
    Dim result As Long
    If Format(hasta, "MMdd") < Format(desde, "MMdd") Then
      result = DateDiff(DateInterval.Year, desde, hasta) - 1
    Else
      result = DateDiff(DateInterval.Year, desde, hasta)
    End If
    Return result
  End Function

  ''' <summary>
  ''' Seniority in whole years at the end of the given month, plus recognised years. Example: 29
  ''' complete months and 1.5 recognised years give 29/12 + 1.5 = 3.92, and Int gives 3.
  ''' </summary>
  Public Function CalculaAntiguedad(ByVal anio_actual As Short, ByVal mes_actual As Short, ByVal ingreso As Date, ByVal antiguedad_reconocida As Double) As Double
    Dim calculo As Double
    Dim ultimo_dia_mes_actual = DateSerial(anio_actual, mes_actual + 1, 0)
    calculo = DateDiff("m", ingreso, ultimo_dia_mes_actual)
    ' DateDiff("m") counts month boundaries. One is taken off when the entry day is later than the
    ' last day of the month, for example entry on the 31st against a 30-day month.
    If Format(ultimo_dia_mes_actual, "dd") < Format(ingreso, "dd") Then
      calculo -= 1
    End If
    Return Int(calculo / 12 + antiguedad_reconocida)
  End Function

  ' Esta funcion retorna la cantidad de dias correspondientes a una quincena
  ' pero con un mes de 30 dias.
  '  Se toma en cuenta los dias de licencia sin goce de sueldo.
  Public Function DiasTrabajadosQuincena30(ByVal legajo As Long, ByVal anio As Integer, ByVal mes As Integer, ByVal quincena As Byte) As Integer
    Dim dias_trabajados As Integer = 0

    '  Obtiene los datos de ingreso y egreso del legajo
    Dim fecha_ingreso As Date
    Dim fecha_egreso As Date
    Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      Using cmd = New SqlClient.SqlCommand("SELECT FECHA_INGRESO, FECHA_EGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' The legajo must exist and FECHA_INGRESO must not be null. Reading the columns with no
        ' row, or assigning DBNull to a Date, raises an exception.
        rd.Read()

        fecha_ingreso = rd("FECHA_INGRESO")
        If Not IsDBNull(rd("FECHA_EGRESO")) Then
          fecha_egreso = rd("FECHA_EGRESO")
        Else
          ' Nothing stands for "no exit". CalculaFechaHastaComputable then uses the period end.
          fecha_egreso = Nothing
        End If

        rd.Close()
      End Using
    End Using

    '  Determina la fecha inicial de la quincena del mes
    Dim fecha_periodo_desde As Date
    Dim fecha_periodo_hasta As Date
    ' Quincena 1 is days 1 to 15. Any other value means day 16 to the last day of the month.
    If quincena = 1 Then
      fecha_periodo_desde = DateSerial(anio, mes, 1)
      fecha_periodo_hasta = DateSerial(anio, mes, 15)
    Else
      fecha_periodo_desde = DateSerial(anio, mes, 16)
      fecha_periodo_hasta = DateSerial(anio, mes + 1, 0)
    End If


    '  Si hay estabilidad solo en alguna de las quincenas ejecuta el calculo
    Dim fecha_desde As Date = CalculaFechaDesdeComputable(fecha_ingreso, fecha_periodo_desde, fecha_periodo_hasta)
    ' Checked against fecha_desde, so an exit before the computable start gives Nothing.
    Dim fecha_hasta As Date = CalculaFechaHastaComputable(fecha_egreso, fecha_desde, fecha_periodo_hasta)

    If fecha_desde <> Nothing And fecha_hasta <> Nothing Then

      ' Inclusive count: days 16 to 31 give 16.
      Dim cantidad_dias_real As Integer = DateDiff(DateInterval.Day, fecha_desde, fecha_hasta) + 1

      ' ------------------------------------------------------------------------
      '   Calculo de cantidad de dias de licencia sin goce de sueldo
      '
      Dim licencia_sin_goce = DiasLicenciaSinGoce(legajo, fecha_desde, fecha_hasta)

      '  Calculo la cantidad de días Trabajados tomando en cuenta las licencias sin goce
      Dim cantidad_dias_laborables As Integer = cantidad_dias_real - licencia_sin_goce

      If cantidad_dias_laborables > 0 Then

        If quincena = 1 Then

          dias_trabajados = cantidad_dias_laborables

        Else
          '  Calculo los dias de la quincena
          Dim dia_hasta = Day(fecha_periodo_hasta)

          ' The second half is scaled to a 30-day month, where a full half is 15 days. In a 31-day
          ' month, 16 days become 15 and exactly 15 become 14. In February a full half (14 or 13
          ' days) counts as 15. Shorter counts pass through unchanged.
          Select Case dia_hasta
            Case 31
              If cantidad_dias_laborables < 15 Then
                dias_trabajados = cantidad_dias_laborables
              ElseIf cantidad_dias_laborables = 15 Then
                dias_trabajados = 14
              Else
                dias_trabajados = 15
              End If
            Case 30
              dias_trabajados = cantidad_dias_laborables
            Case 29
              If cantidad_dias_laborables < 14 Then
                dias_trabajados = cantidad_dias_laborables
              Else
                dias_trabajados = 15
              End If

            Case 28

              If cantidad_dias_laborables < 13 Then
                dias_trabajados = cantidad_dias_laborables
              Else
                dias_trabajados = 15
              End If
          End Select
        End If
      Else
        dias_trabajados = 0
      End If
    Else
      dias_trabajados = 0
    End If

    Return (dias_trabajados)

  End Function


  ' Cargar dias fijando como mes de 30 dias.
  ' (Excepcion febrero.)
  Public Function DiasTrabajadosMes30(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Integer

    Dim dias_trabajados As Integer = 0
    ' A count stored for this legajo, year and month takes precedence and is returned as it is,
    ' without recalculation.
    If oSJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.EXISTE(legajo, anio, mes) = False Then
      '  Obtiene los datos de ingreso y egreso del legajo
      Dim fecha_ingreso As Date
      Dim fecha_egreso As Date
      Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
        cnn.Open()
        Using cmd = New SqlClient.SqlCommand("SELECT FECHA_INGRESO, FECHA_EGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", cnn)
          cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
          cmd.Parameters.AddWithValue("@LEGAJO", legajo)
          Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
          rd.Read()

          fecha_ingreso = rd("FECHA_INGRESO")
          If Not IsDBNull(rd("FECHA_EGRESO")) Then
            fecha_egreso = rd("FECHA_EGRESO")
          Else
            fecha_egreso = Nothing
          End If

          rd.Close()
        End Using
      End Using

      '  Si hay estabilidad solo en alguna de las quincenas ejecuta el calculo
      Dim fecha_desde As Date = CalculaFechaDesdeComputable(fecha_ingreso, DateSerial(anio, mes, 1), DateSerial(anio, mes + 1, 0))
      Dim fecha_hasta As Date = CalculaFechaHastaComputable(fecha_egreso, DateSerial(anio, mes, 1), DateSerial(anio, mes + 1, 0))

      If fecha_desde <> Nothing And fecha_hasta <> Nothing Then

        Dim cantidad_dias_real As Integer = DateDiff(DateInterval.Day, fecha_desde, fecha_hasta) + 1

        ' ------------------------------------------------------------------------
        '   Calculo de cantidad de dias de licencia sin goce de sueldo
        '
        Dim licencia_sin_goce = DiasLicenciaSinGoce(legajo, fecha_desde, fecha_hasta)

        '  Calculo la cantidad de días Trabajados 
        Dim cantidad_dias_laborables As Integer = cantidad_dias_real - licencia_sin_goce

        If cantidad_dias_laborables > 0 Then
          ' Months are counted as 30 days. A 31-day month is capped at 30, and a full February (28
          ' or 29 days) counts as 30. A partial month keeps its real count, so 27 days in a 28-day
          ' February stay 27.
          Select Case Day(DateSerial(anio, mes + 1, 0))
            Case 31
              If cantidad_dias_laborables < 30 Then
                dias_trabajados = cantidad_dias_laborables
              Else
                dias_trabajados = 30
              End If

            Case 30
              dias_trabajados = cantidad_dias_laborables

            Case 29

              If cantidad_dias_laborables < 29 Then
                dias_trabajados = cantidad_dias_laborables
              Else
                dias_trabajados = 30
              End If

            Case 28
              If cantidad_dias_laborables < 28 Then
                dias_trabajados = cantidad_dias_laborables
              Else
                dias_trabajados = 30
              End If

          End Select
        Else
          dias_trabajados = 0
        End If
      Else
        dias_trabajados = 0
      End If
    Else
      dias_trabajados = oSJ_TABLA_LEGAJOS_DIAS_TRABAJADOS.SELECT_CANTIDAD(legajo, anio, mes)

    End If

    Return (dias_trabajados)

  End Function


  ''' <summary>
  ''' The cargo value is passed as the legajo to DiasTrabajadosMes30. Semestre 1 covers months 1 to
  ''' 6 and any other value covers 7 to 12, so a full semester gives 180. Stored monthly counts
  ''' apply.
  ''' </summary>
  Public Function DiasTrabajadosSemestreCargo30(ByVal cargo As Long, ByVal anio As Short, ByVal semestre As Byte) As Integer
    Dim result As Integer = 0
    If semestre = 1 Then
      For mes As Short = 1 To 6
        result += DiasTrabajadosMes30(cargo, anio, mes)
      Next
    Else
      For mes As Short = 7 To 12
        result += DiasTrabajadosMes30(cargo, anio, mes)
      Next
    End If

    Return result
  End Function


  ' =======================================================================
  '        Calcula los días de licencia sin goce de sueldo entre
  '       dos fechas dadas.
  ' =======================================================================
  Public Function DiasLicenciaSinGoce(ByVal legajo As Long, ByVal desde As Date, ByVal hasta As Date) As Integer
    Dim result As Integer = 0
    ' Date.MaxValue, like an inverted range, returns 0 without querying.
    If desde = Date.MaxValue Then
      Return 0
    End If

    If desde > hasta Then
      Return 0
    End If
    ' The dates are sent as unseparated yyyyMMdd strings. SQL Server reads this format the same
    ' way whatever the session language or date format.
    Dim PERIODO_DESDE As String = Format(desde, "yyyyMMdd")
    Dim PERIODO_HASTA As String = Format(hasta, "yyyyMMdd")
    Using cnn = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      ' Selects every leave with TIPO = 2 that overlaps the window, including leaves that start
      ' before it or end after it.
      Using cmd = New SqlClient.SqlCommand("
          SELECT * 
          FROM SJ_TABLA_LEGAJOS_HISTORIAL_LICENCIAS 
          WHERE REGISTRO_CUIT = @REGISTRO_CUIT 
            AND LEGAJO = @LEGAJO 
            AND TIPO = 2 
            AND DESDE <= @PERIODO_HASTA 
            AND HASTA >= @PERIODO_DESDE 
          ORDER BY DESDE", cnn)
        cmd.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@LEGAJO", legajo)
        cmd.Parameters.AddWithValue("@PERIODO_HASTA", PERIODO_HASTA)
        cmd.Parameters.AddWithValue("@PERIODO_DESDE", PERIODO_DESDE)
        Dim rd = cmd.ExecuteReader
        While rd.Read
          Dim DESDE_INICIAL As Date = rd("desde")
          Dim HASTA_INICIAL As Date = rd("hasta")
          ' Each leave is clipped to the window and counted inclusively. A leave from the 10th to
          ' the 20th against a window from the 16th to the 31st adds 5 days.
          Dim DESDE_ As Date
          If DESDE_INICIAL > desde Then
            DESDE_ = DESDE_INICIAL
          Else
            DESDE_ = desde
          End If
          Dim HASTA_ As Date
          If HASTA_INICIAL > hasta Then
            HASTA_ = hasta
          Else
            HASTA_ = HASTA_INICIAL
          End If

          result += DateDiff(DateInterval.Day, DESDE_, HASTA_) + 1
        End While
      End Using
    End Using
    Return result
  End Function

  ' =======================================================================
  '        Cacula los días en el periodo activo del legajo.
  '            fecha de ingreso
  '            fecha de egreso
  '            periodo
  ' =======================================================================
  Public Function DiasActivoLegajo(ByVal legajo As Long, ByVal periodo_desde As Date, ByVal periodo_hasta As Date) As Integer
    ' Inclusive days between entry and exit, clipped to the period. Date.MaxValue marks an entry
    ' after the period, and Nothing marks an exit before it; either gives 0.
    Dim result As Integer

    Dim fecha_ingreso As Date
    Dim fecha_egreso As Date

    Using CONEXION = New SqlClient.SqlConnection(CADENA_CONEXION_SQLSERVER)
      CONEXION.Open()
      Using COMANDO = New SqlClient.SqlCommand("SELECT FECHA_INGRESO, FECHA_EGRESO FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @REGISTRO_CUIT AND LEGAJO = @LEGAJO", CONEXION)
        COMANDO.Parameters.AddWithValue("@REGISTRO_CUIT", REGISTRO_CUIT)
        COMANDO.Parameters.AddWithValue("@LEGAJO", legajo)
        Dim READER = COMANDO.ExecuteReader
        READER.Read()

        If CDate(READER("FECHA_INGRESO")) < periodo_desde Then
          fecha_ingreso = periodo_desde
        ElseIf CDate(READER("FECHA_INGRESO")) <= periodo_hasta Then
          fecha_ingreso = CDate(READER("FECHA_INGRESO"))
        Else
          fecha_ingreso = Date.MaxValue
          result = 0
        End If

        If fecha_ingreso <> Date.MaxValue Then
          If Not IsDBNull(READER("FECHA_EGRESO")) Then
            If CDate(READER("FECHA_EGRESO")) > periodo_hasta Then
              fecha_egreso = periodo_hasta
            ElseIf CDate(READER("FECHA_EGRESO")) >= periodo_desde Then
              fecha_egreso = CDate(READER("FECHA_EGRESO"))
            Else
              fecha_egreso = Nothing
              result = 0
            End If
          Else
            ' A null exit means the legajo is still active, so the period end is used.
            fecha_egreso = periodo_hasta
          End If
        End If

      End Using
    End Using

    If fecha_ingreso <> Date.MaxValue And fecha_egreso <> Nothing Then
      result = DateDiff(DateInterval.Day, fecha_ingreso, fecha_egreso) + 1
    Else
      result = 0
    End If

    Return result
  End Function

  ''' <summary>
  ''' Whole years at the end of the month, plus recognised years, minus unpaid leave over the whole
  ''' career at 360 days per year. Example: 10 years with 400 leave days gives 10 - 1.11 = 8.89,
  ''' which returns 8.
  ''' </summary>
  Public Function AntiguedadLegajo(ByVal legajo As Long, ByVal anio As Short, ByVal mes As Short) As Integer
    Dim fecha_ingreso As Date
    Dim antiguedad_reconocida As Decimal

    ' Obtener datos del empleado
    Using cnn As New SqlConnection(CADENA_CONEXION_SQLSERVER)
      cnn.Open()
      Using cmd As New SqlCommand("SELECT FECHA_INGRESO, ANTIGUEDAD_RECONOCIDA FROM SJ_TABLA_LEGAJOS WHERE REGISTRO_CUIT = @CUIT AND LEGAJO = @LEGAJO", cnn)
        cmd.Parameters.AddWithValue("@CUIT", REGISTRO_CUIT)
        cmd.Parameters.AddWithValue("@LEGAJO", legajo)

        Using lector As SqlDataReader = cmd.ExecuteReader()
          If lector.Read() Then
            ' Verificar si FECHA_INGRESO es DBNull
            If IsDBNull(lector("FECHA_INGRESO")) Then
              ' A missing legajo or a null entry date gives 0 years.
              Return 0 ' Si no hay fecha de ingreso, la antigüedad es 0
            Else
              fecha_ingreso = CDate(lector("FECHA_INGRESO"))
            End If

            ' Verificar si ANTIGUEDAD_RECONOCIDA es DBNull
            antiguedad_reconocida = If(IsDBNull(lector("ANTIGUEDAD_RECONOCIDA")), 0, CDec(lector("ANTIGUEDAD_RECONOCIDA")))
          Else
            Return 0 ' Si no se encuentra el legajo, retorna 0
          End If
        End Using
      End Using
    End Using

    ' Crear la fecha de referencia (último día del mes y año pasado por parámetro)
    Dim fecha_referencia As Date = New Date(anio, mes, Date.DaysInMonth(anio, mes))

    ' Calcular antigüedad en años, meses y días
    Dim años As Integer = fecha_referencia.Year - fecha_ingreso.Year
    If fecha_referencia.Month < fecha_ingreso.Month OrElse (fecha_referencia.Month = fecha_ingreso.Month AndAlso fecha_referencia.Day < fecha_ingreso.Day) Then
      años -= 1
    End If

    ' Calcular los días de la licencia sin goce de sueldo
    Dim dias_licencia_sin_goce As Integer = DiasLicenciaSinGoce(legajo, fecha_ingreso, fecha_referencia)

    ' Calcular la equivalencia de los días de licencia sin goce de sueldo correctamente usando decimal
    Dim equivalencia_licencia As Decimal = dias_licencia_sin_goce / 360D ' 360 Días = 1 Año

    ' Antigüedad final en decimales
    Dim antiguedad_total As Decimal = años + antiguedad_reconocida - equivalencia_licencia

    ' Retornar solo la parte entera (truncar)
    Return Convert.ToInt32(Math.Floor(antiguedad_total))
  End Function

End Module
