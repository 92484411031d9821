' Part of the SQL Server stand-in (stubs/SqlServer): translates the program's T-SQL to PostgreSQL.
' Identifiers are upper-cased and quoted, @parameters become $n (matched case-insensitively), and the
' T-SQL forms PostgreSQL lacks are rewritten; the functions and operators it also lacks come from
' Bootstrap.sql, installed in every database. Translations are cached by the statement text.
Imports System.Collections.Concurrent

Public Enum TipoSentencia
  Consulta
  Insercion
  Actualizacion
  Borrado
  Otra
End Enum

Public Enum AccionEspecial
  Ninguna
  Nada
  CrearBase
  DeshabilitarClaves
  Renombrar
  Respaldar
  Reindexar
  Comenzar
  Confirmar
  Deshacer
End Enum

Public Class Sentencia
  Public Sql As String
  Public Parametros As New List(Of String)
  Public Tipo As TipoSentencia = TipoSentencia.Otra
  Public Accion As AccionEspecial = AccionEspecial.Ninguna
  Public Nombre As String
  Public Identificadores As New HashSet(Of String)
  Public EsDdl As Boolean
  Public IndiceNombre As String
  Public IndiceTabla As String
  Public Argumentos As List(Of String)
End Class

Public Module Traductor

  Enum TT
    Palabra
    Nombre
    Cadena
    Numero
    Parametro
    Variable
    Simbolo
  End Enum

  Class Token
    Public Tipo As TT
    Public Texto As String
    Public Salida As String
    Public Sub New(tipo As TT, texto As String)
      Me.Tipo = tipo
      Me.Texto = texto
    End Sub
    Public ReadOnly Property Mayus As String
      Get
        Return Texto.ToUpperInvariant()
      End Get
    End Property
    Public Function Es(palabra As String) As Boolean
      Return Tipo = TT.Palabra AndAlso String.Equals(Texto, palabra, StringComparison.OrdinalIgnoreCase)
    End Function
    Public Function EsSimbolo(s As String) As Boolean
      Return Tipo = TT.Simbolo AndAlso Texto = s
    End Function
  End Class

  ReadOnly Claves As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
    "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "NULL", "IS", "IN", "EXISTS", "AS", "ON", "JOIN", "INNER",
    "LEFT", "RIGHT", "OUTER", "FULL", "CROSS", "GROUP", "BY", "ORDER", "ASC", "DESC", "HAVING", "UNION", "ALL",
    "DISTINCT", "INSERT", "INTO", "VALUES", "UPDATE", "SET", "DELETE", "CREATE", "TABLE", "ALTER", "ADD", "DROP",
    "CONSTRAINT", "PRIMARY", "KEY", "FOREIGN", "REFERENCES", "INDEX", "DEFAULT", "CASE", "WHEN", "THEN", "ELSE",
    "END", "BETWEEN", "LIKE", "ILIKE", "WITH", "COLUMN", "TOP", "CHECK", "COLLATE", "ESCAPE", "LIMIT", "CAST",
    "NULLS", "FIRST", "LAST", "TRUE", "FALSE", "UNIQUE", "ANY", "SOME", "RENAME", "TO", "USING", "TYPE",
    "VALID", "INTERSECT", "EXCEPT", "OFFSET"}

  ReadOnly Funciones As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
    {"LTRIM", "ltrim"}, {"RTRIM", "rtrim"}, {"STR", "str"}, {"RIGHT", "right"}, {"LEFT", "left"}, {"SUM", "sum"},
    {"COUNT", "count"}, {"MAX", "max"}, {"MIN", "min"}, {"AVG", "avg"}, {"ISNULL", "isnull"}, {"COALESCE", "coalesce"},
    {"NULLIF", "nullif"}, {"REPLACE", "replace"}, {"UPPER", "upper"}, {"LOWER", "lower"}, {"YEAR", "year"},
    {"MONTH", "month"}, {"DAY", "day"}, {"ABS", "abs"}, {"ROUND", "round"}, {"FLOOR", "floor"},
    {"CEILING", "ceiling"}, {"POWER", "power"}, {"DATEDIFF", "datediff"}, {"OBJECT_ID", "object_id"},
    {"OBJECT_NAME", "object_name"}, {"LEN", "length"}, {"SUBSTRING", "substring"}, {"GETDATE", "getdate"},
    {"STRING_AGG", "string_agg"}, {"CAST", "CAST"}}

  ' T-SQL column types and their PostgreSQL forms (strings get the case-insensitive collation).
  ReadOnly Tipos As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
    "NVARCHAR", "VARCHAR", "NCHAR", "CHAR", "NTEXT", "TEXT", "MONEY", "SMALLMONEY", "SMALLINT", "DATETIME",
    "SMALLDATETIME", "DATETIME2", "DATE", "INT", "INTEGER", "TINYINT", "BIT", "BIGINT", "REAL", "FLOAT",
    "IMAGE", "VARBINARY", "BINARY", "XML", "DECIMAL", "NUMERIC", "UNIQUEIDENTIFIER"}

  ReadOnly Cache As New ConcurrentDictionary(Of String, List(Of Sentencia))

  Public Function Traducir(sql As String) As List(Of Sentencia)
    Dim r As List(Of Sentencia) = Nothing
    If Cache.TryGetValue(sql, r) Then Return r
    r = New List(Of Sentencia)
    For Each partes In Dividir(Tokenizar(sql))
      r.Add(TraducirSentencia(partes))
    Next
    If Cache.Count > 50000 Then Cache.Clear()
    Cache(sql) = r
    Return r
  End Function

  Function Tokenizar(s As String) As List(Of Token)
    Dim r As New List(Of Token)
    Dim i = 0
    Dim n = s.Length
    While i < n
      Dim c = s(i)
      If Char.IsWhiteSpace(c) Then
        i += 1
      ElseIf c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
        While i < n AndAlso s(i) <> vbLf(0) AndAlso s(i) <> vbCr(0)
          i += 1
        End While
      ElseIf c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
        Dim f = s.IndexOf("*/", i + 2, StringComparison.Ordinal)
        i = If(f < 0, n, f + 2)
      ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
        If c <> "'"c Then i += 1
        Dim sb As New StringBuilder
        i += 1
        While i < n
          If s(i) = "'"c Then
            If i + 1 < n AndAlso s(i + 1) = "'"c Then
              sb.Append("'"c)
              i += 2
            Else
              i += 1
              Exit While
            End If
          Else
            sb.Append(s(i))
            i += 1
          End If
        End While
        r.Add(New Token(TT.Cadena, sb.ToString()))
      ElseIf c = "["c Then
        Dim sb As New StringBuilder
        i += 1
        While i < n
          If s(i) = "]"c Then
            If i + 1 < n AndAlso s(i + 1) = "]"c Then
              sb.Append("]"c)
              i += 2
            Else
              i += 1
              Exit While
            End If
          Else
            sb.Append(s(i))
            i += 1
          End If
        End While
        r.Add(New Token(TT.Nombre, sb.ToString()))
      ElseIf c = """"c Then
        ' A quoted name ends at the next double quote, so a doubled quote inside it is not read as
        ' one quote, as SQL Server reads it.
        Dim f = s.IndexOf(""""c, i + 1)
        If f < 0 Then f = n
        r.Add(New Token(TT.Nombre, s.Substring(i + 1, f - i - 1)))
        i = f + 1
      ElseIf c = "@"c Then
        Dim j = i + 1
        Dim tipo = TT.Parametro
        If j < n AndAlso s(j) = "@"c Then
          tipo = TT.Variable
          j += 1
        End If
        While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "#"c OrElse s(j) = "$"c)
          j += 1
        End While
        r.Add(New Token(tipo, s.Substring(i, j - i)))
        i = j
      ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1)) AndAlso
                                       (r.Count = 0 OrElse r(r.Count - 1).Tipo = TT.Simbolo)) Then
        Dim j = i
        While j < n AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
          j += 1
        End While
        If j < n AndAlso (s(j) = "e"c OrElse s(j) = "E"c) AndAlso j + 1 < n AndAlso
           (Char.IsDigit(s(j + 1)) OrElse ((s(j + 1) = "-"c OrElse s(j + 1) = "+"c) AndAlso j + 2 < n AndAlso Char.IsDigit(s(j + 2)))) Then
          j += 2
          While j < n AndAlso Char.IsDigit(s(j))
            j += 1
          End While
        End If
        r.Add(New Token(TT.Numero, s.Substring(i, j - i)))
        i = j
      ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
        Dim j = i + 1
        While j < n AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "#"c OrElse s(j) = "$"c)
          j += 1
        End While
        r.Add(New Token(TT.Palabra, s.Substring(i, j - i)))
        i = j
      Else
        Dim dos = If(i + 1 < n, s.Substring(i, 2), "")
        If dos = "<>" OrElse dos = "<=" OrElse dos = ">=" OrElse dos = "!=" OrElse dos = "!<" OrElse dos = "!>" OrElse dos = "||" Then
          r.Add(New Token(TT.Simbolo, dos))
          i += 2
        Else
          r.Add(New Token(TT.Simbolo, c.ToString()))
          i += 1
        End If
      End If
    End While
    Return r
  End Function

  ' Splits a batch into statements at ";" and before an ALTER TABLE or a SET NO_BROWSETABLE (SqlClient's key-info read)
  ' that follows another statement without a separator.
  Function Dividir(t As List(Of Token)) As List(Of List(Of Token))
    Dim r As New List(Of List(Of Token))
    Dim actual As New List(Of Token)
    Dim profundidad = 0
    Dim esLote = t.Count > 0 AndAlso t(0).Es("DECLARE")
    For k = 0 To t.Count - 1
      Dim x = t(k)
      If x.EsSimbolo("(") Then profundidad += 1
      If x.EsSimbolo(")") Then profundidad -= 1
      If esLote Then
        actual.Add(x)
        Continue For
      End If
      If x.EsSimbolo(";") AndAlso profundidad = 0 Then
        If actual.Count > 0 Then r.Add(actual)
        actual = New List(Of Token)
        Continue For
      End If
      If profundidad = 0 AndAlso actual.Count > 0 AndAlso k + 1 < t.Count AndAlso ((x.Es("ALTER") AndAlso t(k + 1).Es("TABLE")) OrElse (x.Es("SET") AndAlso t(k + 1).Es("NO_BROWSETABLE"))) Then
        r.Add(actual)
        actual = New List(Of Token)
      End If
      actual.Add(x)
    Next
    If actual.Count > 0 Then r.Add(actual)
    Return r
  End Function

  Function Comillas(nombre As String) As String
    Return """" & nombre.Replace("""", """""") & """"
  End Function

  Function EsIdentificador(x As Token) As Boolean
    Return x.Tipo = TT.Nombre OrElse (x.Tipo = TT.Palabra AndAlso Not Claves.Contains(x.Texto))
  End Function

  ' Finds the index of the ")" that closes the "(" at index abre.
  Function Cierre(t As List(Of Token), abre As Integer) As Integer
    Dim p = 0
    For k = abre To t.Count - 1
      If t(k).EsSimbolo("(") Then p += 1
      If t(k).EsSimbolo(")") Then
        p -= 1
        If p = 0 Then Return k
      End If
    Next
    Return t.Count
  End Function

  ' End of the expression level that holds index k: the ")" that closes it, or the end of the statement.
  Function FinNivel(t As List(Of Token), k As Integer) As Integer
    Dim p = 0
    For j = k To t.Count - 1
      If t(j).EsSimbolo("(") Then p += 1
      If t(j).EsSimbolo(")") Then
        p -= 1
        If p < 0 Then Return j
      End If
    Next
    Return t.Count
  End Function

  Function Palabra(texto As String) As Token
    Return New Token(TT.Palabra, texto) With {.Salida = texto}
  End Function

  Function TipoPostgres(nombre As String, largo As String) As String
    Select Case nombre.ToUpperInvariant()
      Case "NVARCHAR", "VARCHAR", "NCHAR", "CHAR"
        ' Without a length, a character type becomes varchar(1), as for a SQL Server column; in
        ' CAST and CONVERT, however, SQL Server's default length is 30.
        If largo Is Nothing Then largo = "1"
        If largo.Equals("MAX", StringComparison.OrdinalIgnoreCase) Then Return "text COLLATE ci"
        ' CHAR and NCHAR become varchar, so values are not padded with spaces to their length as
        ' SQL Server pads them.
        Return "varchar(" & largo & ") COLLATE ci"
      Case "NTEXT", "TEXT", "XML" : Return "text COLLATE ci"
      Case "MONEY" : Return "numeric(19,4)"
      Case "SMALLMONEY" : Return "numeric(10,4)"
      ' All three keep milliseconds, while SQL Server rounds DATETIME to 1/300 second and
      ' SMALLDATETIME to the minute, and gives DATETIME2 100-nanosecond precision by default.
      Case "DATETIME", "SMALLDATETIME", "DATETIME2" : Return "timestamp(3)"
      Case "DATE" : Return "date"
      Case "INT", "INTEGER" : Return "integer"
      Case "SMALLINT" : Return "smallint"
      Case "TINYINT" : Return "tinyint"
      Case "BIT" : Return "boolean"
      Case "BIGINT" : Return "bigint"
      Case "REAL" : Return "real"
      ' FLOAT(n) is always double precision here; SQL Server makes FLOAT(1) to FLOAT(24) a real.
      Case "FLOAT" : Return "double precision"
      Case "IMAGE", "VARBINARY", "BINARY" : Return "bytea"
      Case "UNIQUEIDENTIFIER" : Return "uuid"
      Case "DECIMAL", "NUMERIC" : Return If(largo Is Nothing, "numeric(18,0)", "numeric(" & largo & ")")
    End Select
    Return nombre
  End Function

  ' Replaces the type at index k (with its "(n)" if present) by its PostgreSQL form.
  Sub MapearTipo(t As List(Of Token), k As Integer)
    Dim largo As String = Nothing
    If k + 1 < t.Count AndAlso t(k + 1).EsSimbolo("(") Then
      Dim c = Cierre(t, k + 1)
      Dim sb As New StringBuilder
      For j = k + 2 To c - 1
        sb.Append(t(j).Texto)
      Next
      largo = sb.ToString()
      t.RemoveRange(k + 1, Math.Min(c, t.Count - 1) - k)
    End If
    t(k).Salida = TipoPostgres(t(k).Texto, largo)
  End Sub

  ' sp_rename 'table', 'new' or 'table.column', 'new'[, 'COLUMN'] as ALTER TABLE ... RENAME.
  Public Function Renombrar(args As List(Of String)) As String
    Dim partes = args(0).Split("."c).Where(Function(p) Not p.Trim("["c, "]"c).Equals("dbo", StringComparison.OrdinalIgnoreCase)).Select(Function(p) p.Trim("["c, "]"c).ToUpperInvariant()).ToList()
    ' Only the first two arguments are used, so a dotted name is always renamed as table.column,
    ' even when SQL Server would take the third argument to mean an index or another object.
    If partes.Count > 1 Then
      Return "ALTER TABLE " & Comillas(partes(0)) & " RENAME COLUMN " & Comillas(partes(1)) & " TO " & Comillas(args(1).ToUpperInvariant())
    End If
    Return "ALTER TABLE " & Comillas(partes(0)) & " RENAME TO " & Comillas(args(1).ToUpperInvariant())
  End Function

  Function TraducirSentencia(t As List(Of Token)) As Sentencia
    Dim s As New Sentencia
    Dim primera = If(t.Count > 0, t(0).Mayus, "")
    Dim segunda = If(t.Count > 1, t(1).Mayus, "")
    ' Administration and maintenance batches.
    If primera = "DECLARE" Then
      ' A batch that begins with DECLARE is never run: it only becomes the key, reindex or no-op
      ' action, while SQL Server would run each of its statements.
      s.Accion = If(t.Exists(Function(x) x.Es("NOCHECK")), AccionEspecial.DeshabilitarClaves, AccionEspecial.Nada)
      ' A cursor over the tables that runs ALTER INDEX on each: PostgreSQL's counterpart is REINDEX.
      If t.Exists(Function(x) x.Tipo = TT.Cadena AndAlso x.Texto.TrimStart().StartsWith("ALTER INDEX", StringComparison.OrdinalIgnoreCase)) Then s.Accion = AccionEspecial.Reindexar
      Return s
    End If
    ' BACKUP DATABASE x TO DISK = 'file' [WITH ...]
    If primera = "BACKUP" AndAlso segunda = "DATABASE" AndAlso t.Count > 6 AndAlso t(3).Es("TO") AndAlso t(6).Tipo = TT.Cadena Then
      s.Accion = AccionEspecial.Respaldar
      s.Nombre = t(2).Texto
      s.Argumentos = New List(Of String) From {t(6).Texto}
      Return s
    End If
    If primera = "CREATE" AndAlso segunda = "DATABASE" Then
      s.Accion = AccionEspecial.CrearBase
      s.Nombre = t(2).Texto
      Return s
    End If
    ' BEGIN TRANSACTION, COMMIT TRANSACTION and [IF @@TRANCOUNT > 0] ROLLBACK TRANSACTION sent as text.
    If primera = "BEGIN" AndAlso (segunda = "TRANSACTION" OrElse segunda = "TRAN") Then s.Accion = AccionEspecial.Comenzar : Return s
    If primera = "COMMIT" Then s.Accion = AccionEspecial.Confirmar : Return s
    ' The IF condition is not evaluated: any IF batch that contains ROLLBACK rolls back.
    If primera = "ROLLBACK" OrElse (primera = "IF" AndAlso t.Exists(Function(x) x.Es("ROLLBACK"))) Then s.Accion = AccionEspecial.Deshacer : Return s
    ' These are accepted and do nothing, so USE does not change the database and SET options have
    ' no effect, unlike in SQL Server.
    If (primera = "ALTER" AndAlso (segunda = "DATABASE" OrElse segunda = "LOGIN" OrElse segunda = "INDEX")) OrElse
       primera = "BACKUP" OrElse primera = "USE" OrElse primera = "DBCC" OrElse primera = "SET" OrElse primera = "PRINT" Then
      s.Accion = AccionEspecial.Nada
      Return s
    End If
    If primera = "SP_RENAME" OrElse ((primera = "EXEC" OrElse primera = "EXECUTE") AndAlso segunda = "SP_RENAME") Then
      s.Argumentos = t.Where(Function(x) x.Tipo = TT.Cadena OrElse x.Tipo = TT.Parametro).Select(Function(x) If(x.Tipo = TT.Parametro, x.Mayus, "'" & x.Texto)).ToList()
      s.EsDdl = True
      If t.Exists(Function(x) x.Tipo = TT.Parametro) Then
        s.Accion = AccionEspecial.Renombrar
      Else
        s.Sql = Renombrar(s.Argumentos.Select(Function(a) a.Substring(1)).ToList())
      End If
      Return s
    End If
    Select Case primera
      Case "SELECT", "WITH" : s.Tipo = TipoSentencia.Consulta
      Case "INSERT" : s.Tipo = TipoSentencia.Insercion
      Case "UPDATE" : s.Tipo = TipoSentencia.Actualizacion
      Case "DELETE" : s.Tipo = TipoSentencia.Borrado
    End Select
    Dim ddl = (primera = "CREATE" OrElse primera = "ALTER" OrElse primera = "DROP")
    s.EsDdl = ddl

    ' dbo.X -> X
    For k = t.Count - 2 To 0 Step -1
      If (t(k).Tipo = TT.Palabra OrElse t(k).Tipo = TT.Nombre) AndAlso t(k).Texto.Equals("dbo", StringComparison.OrdinalIgnoreCase) AndAlso t(k + 1).EsSimbolo(".") Then
        t.RemoveRange(k, 2)
      End If
    Next

    ' A table hint, X WITH (UPDLOCK, HOLDLOCK), is dropped: PostgreSQL has none (a WITH that opens the statement is a CTE).
    For k = t.Count - 2 To 1 Step -1
      If t(k).Es("WITH") AndAlso EsIdentificador(t(k - 1)) AndAlso t(k + 1).EsSimbolo("(") Then
        t.RemoveRange(k, Math.Min(Cierre(t, k + 1), t.Count - 1) - k + 1)
      End If
    Next

    If primera = "DELETE" AndAlso t.Count > 1 AndAlso Not t(1).Es("FROM") Then t.Insert(1, Palabra("FROM"))
    If primera = "INSERT" AndAlso t.Count > 1 AndAlso Not t(1).Es("INTO") Then t.Insert(1, Palabra("INTO"))

    If ddl Then TraducirDdl(t, s)
    If s.Sql IsNot Nothing Then Return s

    ' STUFF((SELECT sep + x FROM ... FOR XML PATH(''), TYPE).value('.', 'NVARCHAR(MAX)'), 1, n, '') -> (SELECT string_agg(x, sep) FROM ...)
    Dim k2 = 0
    While k2 < t.Count - 4
      If t(k2).Es("STUFF") AndAlso t(k2 + 1).EsSimbolo("(") AndAlso t(k2 + 2).EsSimbolo("(") AndAlso t(k2 + 3).Es("SELECT") AndAlso
         t(k2 + 4).Tipo = TT.Cadena AndAlso k2 + 5 < t.Count AndAlso t(k2 + 5).EsSimbolo("+") Then
        Dim finStuff = Cierre(t, k2 + 1)
        Dim finSelect = Cierre(t, k2 + 2)
        Dim desde = -1, paraXml = -1
        Dim p = 0
        For j = k2 + 6 To finSelect - 1
          If t(j).EsSimbolo("(") Then p += 1
          If t(j).EsSimbolo(")") Then p -= 1
          If p = 0 AndAlso desde < 0 AndAlso t(j).Es("FROM") Then desde = j
          If p = 0 AndAlso t(j).Es("FOR") AndAlso j + 1 < t.Count AndAlso t(j + 1).Es("XML") Then paraXml = j
        Next
        If desde > 0 AndAlso paraXml > desde Then
          Dim nueva As New List(Of Token) From {New Token(TT.Simbolo, "("), Palabra("SELECT"), Palabra("string_agg"), New Token(TT.Simbolo, "(")}
          nueva.AddRange(t.GetRange(k2 + 6, desde - k2 - 6))
          nueva.Add(New Token(TT.Simbolo, ","))
          nueva.Add(t(k2 + 4))
          nueva.Add(New Token(TT.Simbolo, ")"))
          nueva.AddRange(t.GetRange(desde, paraXml - desde))
          nueva.Add(New Token(TT.Simbolo, ")"))
          t.RemoveRange(k2, finStuff - k2 + 1)
          t.InsertRange(k2, nueva)
        End If
      End If
      k2 += 1
    End While

    AgruparExpresiones(t)

    Dim j2 = 0
    While j2 < t.Count
      Dim x = t(j2)
      If x.Es("TOP") AndAlso j2 + 1 < t.Count Then
        ' TOP n -> LIMIT n at the end of the same query level.
        Dim n As Token
        If t(j2 + 1).EsSimbolo("(") Then
          n = t(j2 + 2)
          t.RemoveRange(j2, 4)
        Else
          n = t(j2 + 1)
          t.RemoveRange(j2, 2)
        End If
        Dim fin = FinNivel(t, j2)
        t.Insert(fin, Palabra("LIMIT"))
        t.Insert(fin + 1, n)
        Continue While
      ElseIf x.Es("CONVERT") AndAlso j2 + 3 < t.Count AndAlso t(j2 + 1).EsSimbolo("(") Then
        ' CONVERT(type, expr) -> CAST(expr AS type)
        Dim fin = Cierre(t, j2 + 1)
        Dim tipoTok = t(j2 + 2)
        Dim coma = j2 + 3
        Dim largo As String = Nothing
        If t(coma).EsSimbolo("(") Then
          Dim c = Cierre(t, coma)
          largo = String.Concat(t.GetRange(coma + 1, c - coma - 1).Select(Function(y) y.Texto))
          coma = c + 1
        End If
        Dim tipoPg = TipoPostgres(tipoTok.Texto, largo).Replace(" COLLATE ci", "")
        t.Insert(fin, Palabra("AS"))
        t.Insert(fin + 1, Palabra(tipoPg))
        t.RemoveRange(j2 + 2, coma - j2 - 1)
        x.Salida = "CAST"
      ElseIf x.Es("CAST") AndAlso j2 + 1 < t.Count AndAlso t(j2 + 1).EsSimbolo("(") Then
        ' CAST(expr AS type): the T-SQL type by its PostgreSQL name.
        For j = Cierre(t, j2 + 1) - 1 To j2 + 2 Step -1
          If t(j).Es("AS") AndAlso j + 1 < t.Count AndAlso t(j + 1).Tipo = TT.Palabra AndAlso Tipos.Contains(t(j + 1).Texto) Then
            MapearTipo(t, j + 1)
            t(j + 1).Salida = t(j + 1).Salida.Replace(" COLLATE ci", "")
            Exit For
          End If
        Next
      ElseIf x.Es("COUNT") AndAlso j2 + 1 < t.Count AndAlso t(j2 + 1).EsSimbolo("(") Then
        ' COUNT is int in SQL Server, bigint in PostgreSQL.
        Dim fin = Cierre(t, j2 + 1)
        If fin < t.Count Then t.Insert(fin + 1, New Token(TT.Simbolo, "::int"))
      ElseIf x.Es("DATEDIFF") AndAlso j2 + 2 < t.Count AndAlso t(j2 + 1).EsSimbolo("(") AndAlso t(j2 + 2).Tipo = TT.Palabra Then
        t(j2 + 2) = New Token(TT.Cadena, t(j2 + 2).Mayus)
      ElseIf x.Es("LIKE") Then
        ' Case-insensitive LIKE, on the deterministic collation (PostgreSQL refuses LIKE on nondeterministic ones).
        Dim antes = j2 - 1
        If antes >= 0 AndAlso t(antes).Es("NOT") Then antes -= 1
        If antes >= 0 Then
          t.Insert(antes + 1, Palabra("COLLATE ""default"""))
          j2 += 1
        End If
        ' ILIKE gives no meaning to [ ] ranges, which SQL Server's LIKE reads as character
        ' classes, so such patterns match only literally.
        x.Salida = "ILIKE"
      ElseIf x.Es("REPLACE") AndAlso j2 + 1 < t.Count AndAlso t(j2 + 1).EsSimbolo("(") Then
        Dim p = 0
        For j = j2 + 1 To t.Count - 1
          If t(j).EsSimbolo("(") Then p += 1
          If t(j).EsSimbolo(")") Then p -= 1
          If p = 1 AndAlso t(j).EsSimbolo(",") Then
            t.Insert(j, Palabra("COLLATE ""default"""))
            Exit For
          End If
        Next
      ElseIf x.Es("ORDER") AndAlso j2 + 1 < t.Count AndAlso t(j2 + 1).Es("BY") Then
        ' SQL Server sorts NULL first in ascending order and last in descending order.
        Dim p = 0
        Dim j = j2 + 2
        While True
          Dim fin = j >= t.Count
          If Not fin Then
            If t(j).EsSimbolo("(") Then p += 1
            If t(j).EsSimbolo(")") Then p -= 1
            fin = p < 0 OrElse (p = 0 AndAlso (t(j).Es("LIMIT") OrElse t(j).Es("UNION") OrElse t(j).Es("FOR") OrElse t(j).Es("OFFSET")))
          End If
          If fin OrElse (p = 0 AndAlso t(j).EsSimbolo(",")) Then
            Dim desc = t(j - 1).Es("DESC")
            t.Insert(j, Palabra(If(desc, "NULLS LAST", "NULLS FIRST")))
            j += 1
            If fin Then Exit While
          End If
          j += 1
        End While
      End If
      j2 += 1
    End While

    s.Sql = Renderizar(t, s)
    Return s
  End Function

  ' Index of the first of the words at the level of desde, or of the end of that level (its ")", a UNION, the end).
  Function Clausula(t As List(Of Token), desde As Integer, ParamArray palabras() As String) As Integer
    Dim p = 0
    For j = desde To t.Count - 1
      If t(j).EsSimbolo("(") Then p += 1
      If t(j).EsSimbolo(")") Then p -= 1
      If p < 0 OrElse (p = 0 AndAlso (t(j).Es("UNION") OrElse t(j).Es("EXCEPT") OrElse t(j).Es("INTERSECT") OrElse palabras.Any(Function(w) t(j).Es(w)))) Then Return j
    Next
    Return t.Count
  End Function

  Function Iguales(t As List(Of Token), k As Integer, e As List(Of Token)) As Boolean
    If k + e.Count > t.Count Then Return False
    For i = 0 To e.Count - 1
      Dim a = t(k + i), b = e(i)
      If a.Mayus <> b.Mayus OrElse (a.Tipo <> b.Tipo AndAlso Not (EsIdentificador(a) AndAlso EsIdentificador(b))) Then Return False
    Next
    Return True
  End Function

  ' Whether index k is inside a parenthesized SELECT that starts after index desde.
  Function EnSubconsulta(t As List(Of Token), desde As Integer, k As Integer) As Boolean
    Dim p = 0
    For j = k - 1 To desde Step -1
      If t(j).EsSimbolo(")") Then p += 1
      If t(j).EsSimbolo("(") Then
        If p = 0 AndAlso t(j + 1).Es("SELECT") Then Return True
        p = Math.Max(p - 1, 0)
      End If
    Next
    Return False
  End Function

  ' SQL Server matches a GROUP BY expression wherever the query repeats it; PostgreSQL does not when it holds a
  ' parameter (each use is its own $n) or when a subquery uses it from the outer query. Such an expression is
  ' computed once in a LATERAL item added to the FROM, and the select list, GROUP BY, HAVING and ORDER BY read it there.
  Sub AgruparExpresiones(t As List(Of Token))
    Dim hechos As New HashSet(Of Token)
    Dim numero = 0
    Do
      Dim g = t.FindIndex(Function(x) x.Es("GROUP") AndAlso Not hechos.Contains(x))
      If g < 0 Then Return
      hechos.Add(t(g))
      Dim sel = -1, p = 0
      For j = g - 1 To 0 Step -1
        If t(j).EsSimbolo(")") Then p += 1
        If t(j).EsSimbolo("(") Then p -= 1
        If p < 0 Then Exit For
        If p = 0 AndAlso t(j).Es("SELECT") Then sel = j : Exit For
      Next
      If sel < 0 OrElse g + 2 >= t.Count OrElse Not t(g + 1).Es("BY") Then Continue Do
      Dim desde = Clausula(t, sel + 1, "FROM")
      If desde >= g Then Continue Do
      Dim finDesde = Clausula(t, desde + 1, "WHERE", "GROUP")
      Dim finGrupo = Clausula(t, g + 2, "HAVING", "ORDER")
      Dim finNivel = Clausula(t, g + 2)
      ' The GROUP BY items that are expressions, longest first.
      Dim items As New List(Of List(Of Token))
      Dim inicio = g + 2
      p = 0
      For j = g + 2 To finGrupo
        If j < finGrupo AndAlso t(j).EsSimbolo("(") Then p += 1
        If j < finGrupo AndAlso t(j).EsSimbolo(")") Then p -= 1
        If j = finGrupo OrElse (p = 0 AndAlso t(j).EsSimbolo(",")) Then
          Dim e = t.GetRange(inicio, j - inicio)
          Dim simple = e.Count = 1 OrElse (e.Count = 3 AndAlso e(1).EsSimbolo("."))
          Dim enSub = False
          For k = sel + 1 To finNivel - 1
            If (k < desde OrElse k >= finGrupo) AndAlso Iguales(t, k, e) AndAlso EnSubconsulta(t, sel + 1, k) Then enSub = True
          Next
          If Not simple AndAlso (enSub OrElse e.Exists(Function(x) x.Tipo = TT.Parametro)) Then items.Add(e)
          inicio = j + 1
        End If
      Next
      If items.Count = 0 Then Continue Do
      items.Sort(Function(a, b) b.Count.CompareTo(a.Count))
      numero += 1
      Dim nombre = Comillas("_g" & numero)
      ' Replaced from the end, so that the indexes before stay valid; the LATERAL goes in between.
      Dim tramos = {(g + 2, finNivel), (sel + 1, desde)}
      For n = 0 To 1
        For k = tramos(n).Item2 - 1 To tramos(n).Item1 Step -1
          For i = 0 To items.Count - 1
            If Iguales(t, k, items(i)) Then
              t.RemoveRange(k, items(i).Count)
              t.InsertRange(k, {New Token(TT.Nombre, "") With {.Salida = nombre}, New Token(TT.Simbolo, "."), New Token(TT.Nombre, "") With {.Salida = Comillas("_c" & i)}})
              Exit For
            End If
          Next
        Next
        If n = 1 Then Exit For
        Dim lateral As New List(Of Token) From {New Token(TT.Simbolo, ","), Palabra("LATERAL"), New Token(TT.Simbolo, "("), Palabra("SELECT")}
        Dim columnas As New List(Of String)
        For i = 0 To items.Count - 1
          If i > 0 Then lateral.Add(New Token(TT.Simbolo, ","))
          lateral.AddRange(items(i))
          columnas.Add(Comillas("_c" & i))
        Next
        lateral.Add(New Token(TT.Simbolo, ")"))
        lateral.Add(Palabra("AS " & nombre & "(" & String.Join(", ", columnas) & ")"))
        t.InsertRange(finDesde, lateral)
      Next
    Loop
  End Sub

  Sub TraducirDdl(t As List(Of Token), s As Sentencia)
    Dim primera = t(0).Mayus
    Dim segunda = If(t.Count > 1, t(1).Mayus, "")
    If primera = "CREATE" AndAlso segunda = "INDEX" AndAlso t.Count > 4 Then
      s.IndiceNombre = t(2).Texto.ToUpperInvariant()
      s.IndiceTabla = t(4).Texto.ToUpperInvariant()
    End If
    If primera = "ALTER" AndAlso segunda = "TABLE" AndAlso t.Count > 4 Then
      Dim tabla = t(2).Texto.ToUpperInvariant()
      Select Case t(3).Mayus
        Case "NOCHECK"
          ' PostgreSQL cannot disable a foreign key: it is dropped.
          If t(4).Es("CONSTRAINT") AndAlso t.Count > 5 Then
            s.Sql = "ALTER TABLE " & Comillas(tabla) & " DROP CONSTRAINT IF EXISTS " & Comillas(t(5).Texto.ToUpperInvariant())
          Else
            s.Accion = AccionEspecial.Nada
            s.Sql = ""
          End If
          Return
        ' CHECK CONSTRAINT does nothing here, so a foreign key dropped by NOCHECK stays dropped,
        ' while SQL Server enables it again.
        Case "CHECK"
          s.Accion = AccionEspecial.Nada
          s.Sql = ""
          Return
        Case "ALTER"
          If t(4).Es("COLUMN") AndAlso t.Count > 6 Then
            Dim col = Comillas(t(5).Texto.ToUpperInvariant())
            Dim resto = t.GetRange(6, t.Count - 6)
            MapearTipo(resto, 0)
            Dim tipo = resto(0).Salida
            Dim noNulo = resto.Exists(Function(x) x.Es("NOT"))
            s.Sql = "ALTER TABLE " & Comillas(tabla) & " ALTER COLUMN " & col & " TYPE " & tipo & " USING " & col & "::" &
              tipo.Replace(" COLLATE ci", "") & ", ALTER COLUMN " & col & If(noNulo, " SET NOT NULL", " DROP NOT NULL")
            Return
          End If
      End Select
    End If
    Dim sinVerificar = False
    Dim k = 0
    While k < t.Count
      Dim x = t(k)
      ' CLUSTERED and the ASC or DESC of a table's keys are dropped, so rows are not kept in key
      ' order and a DESC key is built ascending, unlike with SQL Server's clustered index.
      If x.Es("CLUSTERED") OrElse x.Es("NONCLUSTERED") OrElse ((x.Es("ASC") OrElse x.Es("DESC")) AndAlso t(1).Es("TABLE")) Then
        t.RemoveAt(k)
        Continue While
      End If
      If x.Es("ON") AndAlso k + 1 < t.Count AndAlso t(k + 1).Texto.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase) AndAlso
         Not (k + 2 < t.Count AndAlso t(k + 2).Es("KEY")) Then
        t.RemoveRange(k, 2)
        Continue While
      End If
      If x.Es("WITH") AndAlso k + 1 < t.Count AndAlso (t(k + 1).Es("NOCHECK") OrElse t(k + 1).Es("CHECK")) Then
        sinVerificar = t(k + 1).Es("NOCHECK")
        t.RemoveRange(k, 2)
        Continue While
      End If
      If x.Tipo = TT.Palabra AndAlso Tipos.Contains(x.Texto) AndAlso k > 0 AndAlso EsIdentificador(t(k - 1)) AndAlso
         Not t(k - 1).Es("TABLE") Then
        MapearTipo(t, k)
      End If
      k += 1
    End While
    If sinVerificar AndAlso t.Exists(Function(x) x.Es("FOREIGN")) Then t.Add(Palabra("NOT VALID"))
  End Sub

  Function Renderizar(t As List(Of Token), s As Sentencia) As String
    Dim sb As New StringBuilder
    Dim anterior As Token = Nothing
    For k = 0 To t.Count - 1
      Dim x = t(k)
      Dim texto As String
      If x.Salida IsNot Nothing Then
        texto = x.Salida
      Else
        Select Case x.Tipo
          Case TT.Palabra
            Dim siguienteAbre = k + 1 < t.Count AndAlso t(k + 1).EsSimbolo("(")
            Dim f As String = Nothing
            If Claves.Contains(x.Texto) Then
              texto = x.Mayus
            ElseIf siguienteAbre AndAlso Funciones.TryGetValue(x.Texto, f) Then
              texto = f
            Else
              Dim nombre = x.Mayus
              s.Identificadores.Add(nombre)
              texto = Comillas(nombre)
            End If
          Case TT.Nombre
            ' A plain name is upper-cased like any identifier; an alias with spaces or signs keeps its case.
            Dim nombre = x.Texto
            ' A bracketed name with other characters keeps its case and is quoted, so it matches
            ' only a name in the same case; a SQL Server database with a case-insensitive
            ' collation matches any case.
            If nombre.All(Function(c) Char.IsLetterOrDigit(c) OrElse c = "_"c) Then nombre = nombre.ToUpperInvariant()
            s.Identificadores.Add(nombre)
            texto = Comillas(nombre)
          Case TT.Cadena
            texto = "'" & x.Texto.Replace("'", "''") & "'"
          Case TT.Parametro
            ' Each use of a parameter gets its own $n, so that PostgreSQL infers each use's type on its own
            ' (SQL Server converts one typed value wherever it is used).
            s.Parametros.Add(x.Mayus)
            texto = "$" & s.Parametros.Count
            If anterior IsNot Nothing AndAlso anterior.Es("CASE") AndAlso k + 2 < t.Count AndAlso t(k + 1).Es("WHEN") AndAlso t(k + 2).Tipo = TT.Numero Then
              texto &= "::numeric"
            End If
          Case Else
            texto = x.Texto
        End Select
      End If
      If anterior IsNot Nothing AndAlso Not (x.EsSimbolo(".") OrElse anterior.EsSimbolo(".")) Then sb.Append(" "c)
      sb.Append(texto)
      anterior = x
    Next
    Return sb.ToString()
  End Function

End Module
