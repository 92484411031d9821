' Part of the SQL Server stand-in (stubs/SqlServer): one result set read whole from PostgreSQL and
' written as TDS COLMETADATA and ROW tokens, in the types SqlClient gives the program: bit as Boolean,
' smallint as Int16, tinyint as Byte, numeric as Decimal with its scale, timestamp as DateTime,
' text as String (NVARCHAR), bytea as Byte() (VARBINARY(MAX)).
Imports System.Numerics

Class Columna
  Public Nombre As String
  Public Tipo As Type
  Public Tabla As UInteger
  Public Atributo As Short
  Public Precision As Integer
  Public Escala As Integer
End Class

Class Resultado
  Public Columnas As New List(Of Columna)
  Public Filas As New List(Of Object())

  Shared ReadOnly Base1900 As New DateTime(1900, 1, 1)
  Shared ReadOnly Intercalacion As Byte() = {&H9, &H4, &HD0, &H0, &H34}

  Shared Function Leer(r As NpgsqlDataReader, s As Sentencia) As Resultado
    Dim res As New Resultado
    Dim esquema = r.GetColumnSchema()
    For i = 0 To r.FieldCount - 1
      Dim nombre = r.GetName(i)
      ' Names PostgreSQL makes up for expressions ("count", "?column?") are empty in SQL Server.
      If nombre = "?column?" OrElse (nombre <> nombre.ToUpperInvariant() AndAlso Not s.Identificadores.Contains(nombre)) Then nombre = ""
      Dim c As New Columna With {.Nombre = nombre, .Tipo = r.GetFieldType(i)}
      Dim e = esquema(i)
      c.Tabla = e.TableOID
      If e.ColumnAttributeNumber.HasValue Then c.Atributo = e.ColumnAttributeNumber.Value
      If e.NumericPrecision.HasValue Then c.Precision = e.NumericPrecision.Value
      c.Escala = If(e.NumericScale.HasValue, e.NumericScale.Value, -1)
      res.Columnas.Add(c)
    Next
    While r.Read()
      Dim fila(r.FieldCount - 1) As Object
      For i = 0 To fila.Length - 1
        fila(i) = r.GetValue(i)
      Next
      res.Filas.Add(fila)
    End While
    Return res
  End Function

  Sub Escribir(w As Escritor)
    Dim n = Columnas.Count
    Dim largos(n - 1) As Boolean
    For i = 0 To n - 1
      Dim c = Columnas(i)
      If c.Tipo = GetType(Decimal) AndAlso (c.Escala < 0 OrElse c.Precision <= 0) Then
        ' numeric without a declared scale (SUM, expressions): the largest scale of its values.
        Dim escala = 0
        For Each f In Filas
          If TypeOf f(i) Is Decimal Then escala = Math.Max(escala, (Decimal.GetBits(CDec(f(i)))(3) >> 16) And &HFF)
        Next
        c.Precision = 38
        c.Escala = Math.Min(escala, 28)
      End If
      If c.Tipo <> GetType(Byte()) AndAlso Not EsNumerico(c.Tipo) Then
        For Each f In Filas
          If Not TypeOf f(i) Is DBNull AndAlso Convert.ToString(f(i)).Length > 4000 Then largos(i) = True : Exit For
        Next
      End If
    Next
    w.B(&H81) : w.U16(n)
    For i = 0 To n - 1
      Dim c = Columnas(i)
      ' Every column is declared with user type 0 and flags 1 (nullable), whatever the PostgreSQL
      ' column allows, while SQL Server reports each column's real nullability.
      w.U32(0) : w.U16(1)
      Select Case c.Tipo
        Case GetType(Boolean) : w.B(&H68) : w.B(1)
        Case GetType(Byte) : w.B(&H26) : w.B(1)
        Case GetType(Short) : w.B(&H26) : w.B(2)
        Case GetType(Integer) : w.B(&H26) : w.B(4)
        Case GetType(Long), GetType(UInteger) : w.B(&H26) : w.B(8)
        Case GetType(Decimal) : w.B(&H6A) : w.B(17) : w.B(Math.Min(38, Math.Max(c.Precision, 1))) : w.B(c.Escala)
        Case GetType(Single) : w.B(&H6D) : w.B(4)
        Case GetType(Double) : w.B(&H6D) : w.B(8)
        ' Dates, timestamps and offsets all go as 8-byte DATETIME, so a date arrives as a DateTime
        ' and an offset value as local time without its offset, where SQL Server would send DATE,
        ' DATETIME2 or DATETIMEOFFSET.
        Case GetType(DateTime), GetType(DateTimeOffset), GetType(DateOnly) : w.B(&H6F) : w.B(8)
        Case GetType(Byte()) : w.B(&HA5) : w.U16(&HFFFF)
        Case Else
          ' Every other type, uuid included, goes as NVARCHAR of 8000 bytes or MAX with one fixed
          ' collation, so a uuid reaches the program as a String, where SQL Server sends a Guid
          ' and each column's declared length.
          w.B(&HE7) : w.U16(If(largos(i), &HFFFF, 8000)) : w.Bytes(Intercalacion)
      End Select
      w.BVar(c.Nombre)
    Next
    For Each f In Filas
      w.B(&HD1)
      For i = 0 To n - 1
        EscribirValor(w, Columnas(i), f(i), largos(i))
      Next
    Next
  End Sub

  Shared Function EsNumerico(t As Type) As Boolean
    Return t = GetType(Boolean) OrElse t = GetType(Byte) OrElse t = GetType(Short) OrElse t = GetType(Integer) OrElse
      t = GetType(Long) OrElse t = GetType(UInteger) OrElse t = GetType(Decimal) OrElse t = GetType(Single) OrElse
      t = GetType(Double) OrElse t = GetType(DateTime) OrElse t = GetType(DateTimeOffset) OrElse t = GetType(DateOnly)
  End Function

  Shared Sub Plp(w As Escritor, datos As Byte())
    If datos Is Nothing Then
      w.I64(-1)
      Return
    End If
    w.I64(datos.Length)
    If datos.Length > 0 Then
      w.U32(datos.Length)
      w.Bytes(datos)
    End If
    w.U32(0)
  End Sub

  Shared Sub EscribirValor(w As Escritor, c As Columna, v As Object, largo As Boolean)
    Dim nulo = v Is Nothing OrElse TypeOf v Is DBNull
    Select Case c.Tipo
      Case GetType(Boolean)
        If nulo Then w.B(0) Else w.B(1) : w.B(If(CBool(v), 1, 0))
      Case GetType(Byte)
        If nulo Then w.B(0) Else w.B(1) : w.B(Convert.ToInt32(v))
      Case GetType(Short)
        If nulo Then w.B(0) Else w.B(2) : w.U16(Convert.ToInt16(v))
      Case GetType(Integer)
        If nulo Then w.B(0) Else w.B(4) : w.U32(Convert.ToInt32(v))
      Case GetType(Long), GetType(UInteger)
        If nulo Then w.B(0) Else w.B(8) : w.I64(Convert.ToInt64(v))
      Case GetType(Decimal)
        If nulo Then
          w.B(0)
        Else
          Dim d = Decimal.Round(CDec(v), c.Escala, MidpointRounding.AwayFromZero)
          Dim bits = Decimal.GetBits(d)
          Dim e = (bits(3) >> 16) And &HFF
          Dim mag = (New BigInteger(bits(2) And &HFFFFFFFFL) << 64) Or (New BigInteger(bits(1) And &HFFFFFFFFL) << 32) Or New BigInteger(bits(0) And &HFFFFFFFFL)
          If c.Escala > e Then mag *= BigInteger.Pow(10, c.Escala - e)
          Dim b = mag.ToByteArray()
          Dim dieciseis(15) As Byte
          Array.Copy(b, dieciseis, Math.Min(16, b.Length))
          w.B(17) : w.B(If(bits(3) < 0, 0, 1)) : w.Bytes(dieciseis)
        End If
      Case GetType(Single)
        If nulo Then w.B(0) Else w.B(4) : w.Bytes(BitConverter.GetBytes(CSng(v)))
      Case GetType(Double)
        If nulo Then w.B(0) Else w.B(8) : w.Bytes(BitConverter.GetBytes(CDbl(v)))
      Case GetType(DateTime), GetType(DateTimeOffset), GetType(DateOnly)
        If nulo Then
          w.B(0)
        Else
          Dim f As DateTime
          If TypeOf v Is DateTimeOffset Then
            f = CType(v, DateTimeOffset).LocalDateTime
          ElseIf TypeOf v Is DateOnly Then
            f = CType(v, DateOnly).ToDateTime(TimeOnly.MinValue)
          Else
            f = CDate(v)
          End If
          Dim dias = CInt((f.Date - Base1900).TotalDays)
          Dim tics = CLng(Math.Round(f.TimeOfDay.Ticks * 300.0 / 10000000.0))
          If tics >= 25920000 Then dias += 1 : tics = 0
          w.B(8) : w.U32(dias) : w.U32(tics)
        End If
      Case GetType(Byte())
        Plp(w, If(nulo, Nothing, CType(v, Byte())))
      Case Else
        Dim s = If(nulo, Nothing, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
        If largo Then
          Plp(w, If(s Is Nothing, Nothing, Encoding.Unicode.GetBytes(s)))
        ElseIf s Is Nothing Then
          w.U16(&HFFFF)
        Else
          Dim b = Encoding.Unicode.GetBytes(s)
          w.U16(b.Length) : w.Bytes(b)
        End If
    End Select
  End Sub

End Class
