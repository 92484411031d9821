' Part of the SQL Server stand-in (stubs/SqlServer): reads the typed values of RPC parameters and hands
' them to PostgreSQL as text of unspecified type, so that PostgreSQL infers each type from its context
' as SQL Server converts implicitly (a string compared with a number, 'yyyyMMdd' with a date, bit 1/0);
' fractional numbers go as numeric or double.
Imports System.Globalization
Imports System.Numerics

Module Parametros

  ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
  ReadOnly Base1900 As New DateTime(1900, 1, 1)

  Function LeerPlp(m As Byte(), ByRef p As Integer) As Byte()
    Dim total = BitConverter.ToInt64(m, p)
    p += 8
    If total = -1 Then Return Nothing
    Dim ms As New IO.MemoryStream
    Do
      Dim k = CInt(BitConverter.ToUInt32(m, p))
      p += 4
      If k = 0 Then Exit Do
      ms.Write(m, p, k)
      p += k
    Loop
    Return ms.ToArray()
  End Function

  Function Entero(m As Byte(), p As Integer, largo As Integer) As Object
    Select Case largo
      Case 1 : Return m(p)
      Case 2 : Return BitConverter.ToInt16(m, p)
      Case 4 : Return BitConverter.ToInt32(m, p)
      Case Else : Return BitConverter.ToInt64(m, p)
    End Select
  End Function

  Function Flotante(m As Byte(), p As Integer, largo As Integer) As Object
    If largo = 4 Then Return BitConverter.ToSingle(m, p)
    Return BitConverter.ToDouble(m, p)
  End Function

  Function Fecha(m As Byte(), p As Integer, largo As Integer) As Object
    If largo = 4 Then Return Base1900.AddDays(BitConverter.ToUInt16(m, p)).AddMinutes(BitConverter.ToUInt16(m, p + 2))
    Dim dias = BitConverter.ToInt32(m, p)
    Dim tics = BitConverter.ToUInt32(m, p + 4)
    Return Base1900.AddDays(dias).AddTicks(CLng(Math.Round(tics * 10000000.0 / 300.0)))
  End Function

  Function Dinero(m As Byte(), p As Integer, largo As Integer) As Object
    If largo = 4 Then Return BitConverter.ToInt32(m, p) / 10000D
    Dim v = (CLng(BitConverter.ToInt32(m, p)) << 32) Or BitConverter.ToUInt32(m, p + 4)
    Return v / 10000D
  End Function

  Function Texto(datos As Byte(), unicode As Boolean) As String
    If datos Is Nothing Then Return Nothing
    ' Non-Unicode text is always read as Latin-1 here, whatever collation the parameter carries,
    ' while SQL Server decodes VARCHAR, CHAR and TEXT values with the code page of their
    ' collation.
    Return If(unicode, Encoding.Unicode.GetString(datos), Encoding.Latin1.GetString(datos))
  End Function

  ' Reads TYPE_INFO and the value of one RPC parameter.
  Function LeerValor(m As Byte(), ByRef p As Integer) As Object
    Dim tipo = m(p)
    p += 1
    Dim largo As Integer
    Select Case tipo
      Case &H30, &H34, &H38, &H7F ' INT1, INT2, INT4, INT8
        largo = If(tipo = &H30, 1, If(tipo = &H34, 2, If(tipo = &H38, 4, 8)))
        p += largo
        Return Entero(m, p - largo, largo)
      Case &H32 ' BIT
        p += 1
        Return m(p - 1) <> 0
      Case &H3B, &H3E ' FLT4, FLT8
        largo = If(tipo = &H3B, 4, 8)
        p += largo
        Return Flotante(m, p - largo, largo)
      Case &H3D, &H3A ' DATETIME, SMALLDATETIME
        largo = If(tipo = &H3D, 8, 4)
        p += largo
        Return Fecha(m, p - largo, largo)
      Case &H3C, &H7A ' MONEY, SMALLMONEY
        largo = If(tipo = &H3C, 8, 4)
        p += largo
        Return Dinero(m, p - largo, largo)
      Case &H26, &H68, &H6D, &H6F, &H6E, &H24 ' INTN, BITN, FLTN, DATETIMN, MONEYN, GUID
        p += 1
        largo = m(p)
        p += 1
        If largo = 0 Then Return DBNull.Value
        p += largo
        Select Case tipo
          Case &H26 : Return Entero(m, p - largo, largo)
          Case &H68 : Return m(p - 1) <> 0
          Case &H6D : Return Flotante(m, p - largo, largo)
          Case &H6F : Return Fecha(m, p - largo, largo)
          Case &H6E : Return Dinero(m, p - largo, largo)
          Case Else
            Dim g(15) As Byte
            Buffer.BlockCopy(m, p - largo, g, 0, 16)
            Return New Guid(g)
        End Select
      Case &H6A, &H6C ' DECIMALN, NUMERICN
        Dim escala = m(p + 2)
        p += 3
        largo = m(p)
        p += 1
        If largo = 0 Then Return DBNull.Value
        Dim positivo = m(p) = 1
        Dim mag(largo - 1) As Byte ' magnitude, plus a zero byte so that BigInteger reads it as positive
        Buffer.BlockCopy(m, p + 1, mag, 0, largo - 1)
        p += largo
        Dim v As New BigInteger(mag)
        Dim d = CType(v, Decimal) / CDec(Math.Pow(10, escala))
        Return If(positivo, d, -d)
      Case &H28 ' DATEN
        largo = m(p)
        p += 1
        If largo = 0 Then Return DBNull.Value
        Dim dias = m(p) Or (CInt(m(p + 1)) << 8) Or (CInt(m(p + 2)) << 16)
        p += 3
        Return New DateTime(1, 1, 1).AddDays(dias)
      Case &H29, &H2A, &H2B ' TIMEN, DATETIME2N, DATETIMEOFFSETN
        Dim escala = m(p)
        p += 1
        largo = m(p)
        p += 1
        If largo = 0 Then Return DBNull.Value
        Dim bytesHora = If(escala <= 2, 3, If(escala <= 4, 4, 5))
        Dim t As Long = 0
        For i = bytesHora - 1 To 0 Step -1
          t = (t << 8) Or m(p + i)
        Next
        Dim hora = TimeSpan.FromTicks(t * CLng(Math.Pow(10, 7 - escala)))
        If tipo = &H29 Then
          p += largo
          Return New DateTime(1900, 1, 1).Add(hora)
        End If
        ' The two offset bytes after the date of a DATETIMEOFFSET are never read, so the value
        ' comes back as its UTC date and time with no offset, while SQL Server keeps the offset
        ' with the value.
        Dim q = p + bytesHora
        Dim dias = m(q) Or (CInt(m(q + 1)) << 8) Or (CInt(m(q + 2)) << 16)
        p += largo
        Return New DateTime(1, 1, 1).AddDays(dias).Add(hora)
      Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' NVARCHAR, VARCHAR, NCHAR, CHAR, VARBINARY, BINARY
        Dim maximo = BitConverter.ToUInt16(m, p)
        p += 2
        Dim binario = (tipo = &HA5 OrElse tipo = &HAD)
        If Not binario Then p += 5
        Dim datos As Byte()
        If maximo = &HFFFF Then
          datos = LeerPlp(m, p)
        Else
          Dim k = BitConverter.ToUInt16(m, p)
          p += 2
          If k = &HFFFF Then
            datos = Nothing
          Else
            datos = New Byte(k - 1) {}
            Buffer.BlockCopy(m, p, datos, 0, k)
            p += k
          End If
        End If
        If datos Is Nothing Then Return DBNull.Value
        If binario Then Return datos
        Return Texto(datos, tipo = &HE7 OrElse tipo = &HEF)
      Case &H22, &H23, &H63 ' IMAGE, TEXT, NTEXT
        p += 4
        If tipo <> &H22 Then p += 5
        Dim k = BitConverter.ToInt32(m, p)
        p += 4
        If k < 0 Then Return DBNull.Value
        Dim datos(k - 1) As Byte
        Buffer.BlockCopy(m, p, datos, 0, k)
        p += k
        If tipo = &H22 Then Return datos
        Return Texto(datos, tipo = &H63)
      Case &HF1 ' XML
        Dim esquema = m(p)
        p += 1
        If esquema = 1 Then
          p += 1 + m(p) * 2
          p += 1 + m(p) * 2
          p += 2 + BitConverter.ToUInt16(m, p) * 2
        End If
        Dim datos = LeerPlp(m, p)
        If datos Is Nothing Then Return DBNull.Value
        Return Texto(datos, True)
      Case &H1F
        Return DBNull.Value
    End Select
    ' Any type code not handled above, such as sql_variant or a table-valued parameter, ends here
    ' in an exception, while SQL Server accepts those parameters.
    Throw New NotSupportedException("TDS type 0x" & tipo.ToString("X2"))
  End Function

  ' The value as PostgreSQL text, bound with no type (OID 0).
  Function ParaPostgres(v As Object) As NpgsqlParameter
    Dim p As New NpgsqlParameter With {.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Unknown}
    If v Is Nothing OrElse TypeOf v Is DBNull Then
      p.Value = DBNull.Value
      Return p
    End If
    ' Fractional numbers go typed, so that an int column compared with one is widened as SQL Server does.
    If TypeOf v Is Decimal Then
      Return New NpgsqlParameter With {.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Numeric, .Value = v}
    ElseIf TypeOf v Is Double OrElse TypeOf v Is Single Then
      Return New NpgsqlParameter With {.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Double, .Value = Convert.ToDouble(v)}
    End If
    Dim s As String
    Select Case True
      Case TypeOf v Is Boolean
        s = If(CBool(v), "1", "0")
      Case TypeOf v Is DateTime
        ' Only milliseconds are kept, so a DATETIME2 parameter loses the finer digits that SQL
        ' Server would keep.
        s = CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
      Case TypeOf v Is Byte()
        s = "\x" & Convert.ToHexString(CType(v, Byte()))
      Case TypeOf v Is String
        ' NUL characters are removed because PostgreSQL text cannot hold them; SQL Server keeps
        ' them in character values.
        s = CStr(v).Replace(ChrW(0), "")
      Case Else
        s = Convert.ToString(v, Inv)
    End Select
    p.Value = s
    Return p
  End Function

End Module
