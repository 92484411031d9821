' Part of the SQL Server stand-in (stubs/SqlServer): one client connection. It speaks TDS 7.4 as the
' program's SqlClient expects (PRELOGIN without encryption, LOGIN7 with a SQL login, SQL batches,
' sp_executesql RPCs, transaction-manager requests, attention) and, once logged in, the MARS session
' multiplexing layer (SMP). Every session shares one PostgreSQL connection and its transaction; each
' result is read whole before it is sent, so several readers can be open at once.
Imports System.Collections.Concurrent
Imports System.Numerics

Class Lector
  Private ReadOnly red As IO.Stream
  Private ReadOnly buf(65535) As Byte
  Private pos, largo As Integer

  Sub New(red As IO.Stream)
    Me.red = red
  End Sub

  Private Sub Llenar()
    If pos < largo Then Return
    largo = red.Read(buf, 0, buf.Length)
    pos = 0
    If largo <= 0 Then Throw New IO.EndOfStreamException()
  End Sub

  Function Mirar() As Byte
    Llenar()
    Return buf(pos)
  End Function

  Function Leer(n As Integer) As Byte()
    Dim r(n - 1) As Byte
    Dim hecho = 0
    While hecho < n
      Llenar()
      Dim k = Math.Min(n - hecho, largo - pos)
      Buffer.BlockCopy(buf, pos, r, hecho, k)
      pos += k
      hecho += k
    End While
    Return r
  End Function
End Class

' Builds a stream of TDS tokens.
Class Escritor
  Public ReadOnly M As New IO.MemoryStream

  Sub B(v As Integer)
    M.WriteByte(CByte(v And &HFF))
  End Sub
  Sub U16(v As Integer)
    B(v) : B(v >> 8)
  End Sub
  Sub U32(v As Long)
    M.Write(BitConverter.GetBytes(CUInt(v And &HFFFFFFFFL)), 0, 4)
  End Sub
  Sub I64(v As Long)
    M.Write(BitConverter.GetBytes(v), 0, 8)
  End Sub
  Sub Bytes(v As Byte())
    M.Write(v, 0, v.Length)
  End Sub
  ' B_VARCHAR: length in characters as a byte, then UCS-2.
  Sub BVar(s As String)
    B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
  End Sub
  ' US_VARCHAR: length in characters as two bytes, then UCS-2.
  Sub UsVar(s As String)
    U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
  End Sub
  Function ToArray() As Byte()
    Return M.ToArray()
  End Function

  Sub Done(token As Integer, estado As Integer, comando As Integer, filas As Long)
    B(token) : U16(estado) : U16(comando) : I64(filas)
  End Sub

  Sub EnvChange(tipo As Integer, nuevo As String, viejo As String)
    Dim w As New Escritor
    w.B(tipo) : w.BVar(nuevo) : w.BVar(viejo)
    B(&HE3) : U16(CInt(w.M.Length)) : Bytes(w.ToArray())
  End Sub

  Sub EnvChangeBinario(tipo As Integer, nuevo As Byte(), viejo As Byte())
    Dim w As New Escritor
    w.B(tipo) : w.B(nuevo.Length) : w.Bytes(nuevo) : w.B(viejo.Length) : w.Bytes(viejo)
    B(&HE3) : U16(CInt(w.M.Length)) : Bytes(w.ToArray())
  End Sub

  Sub ErrorSql(numero As Integer, clase As Integer, mensaje As String)
    Dim w As New Escritor
    ' The server name is always SQLSTANDIN, the procedure name is empty, and the state and line
    ' number are always 1, where SQL Server reports the real ones.
    w.U32(numero) : w.B(1) : w.B(clase) : w.UsVar(mensaje) : w.BVar("SQLSTANDIN") : w.BVar("") : w.U32(1)
    B(&HAA) : U16(CInt(w.M.Length)) : Bytes(w.ToArray())
  End Sub
End Class

' An error to be sent to the client as a TDS ERROR token with SQL Server's number.
Class ErrorTds
  Inherits Exception
  Public ReadOnly Numero As Integer
  Public ReadOnly Clase As Integer
  Sub New(numero As Integer, mensaje As String, Optional clase As Integer = 16)
    MyBase.New(mensaje)
    Me.Numero = numero
    Me.Clase = clase
  End Sub
End Class

Class Conexion

  Class Sesion
    Public Id As Integer
    Public Recibidos As UInteger
    Public Enviados As UInteger
    Public Mensaje As New IO.MemoryStream
    Public Tipo As Byte
    Public Estado As Byte
    Public Enviando As Boolean
  End Class

  ' SQL_Latin1_General_CP1_CI_AS
  Shared ReadOnly Intercalacion As Byte() = {&H9, &H4, &HD0, &H0, &H34}
  ' Tables and their TINYINT columns (attnum), by database: PostgreSQL reports the domain's base type.
  Shared ReadOnly ColumnasTinyint As New ConcurrentDictionary(Of String, ConcurrentDictionary(Of UInteger, HashSet(Of Short)))

  Private ReadOnly cliente As TcpClient
  Private ReadOnly red As NetworkStream
  Private ReadOnly entrada As Lector
  Private tamPaquete As Integer = 4096
  Private marsPedido As Boolean
  Private pg As NpgsqlConnection
  Private trs As NpgsqlTransaction
  Private idTransaccion As Long
  Private baseInicial As String
  Private ReadOnly sesiones As New Dictionary(Of Integer, Sesion)

  Sub New(cliente As TcpClient)
    Me.cliente = cliente
    red = cliente.GetStream()
    entrada = New Lector(red)
  End Sub

  Sub Atender()
    Try
      Dim tipo As Byte, estado As Byte
      Dim m = LeerMensaje(tipo, estado)
      If tipo = &H12 Then
        Enviar(4, RespuestaPrelogin(m), Nothing)
        m = LeerMensaje(tipo, estado)
      End If
      If tipo <> &H10 OrElse Not Login(m) Then Return
      Do
        If entrada.Mirar() = &H53 Then
          LeerSmp()
        Else
          m = LeerMensaje(tipo, estado)
          Procesar(tipo, estado, m, Nothing)
        End If
      Loop
    Catch ex As IO.EndOfStreamException
    Catch ex As IO.IOException
    Catch ex As Exception
      Console.WriteLine("Connection: " & ex.ToString())
    Finally
      Try
        If trs IsNot Nothing Then trs.Rollback()
      Catch
      End Try
      If pg IsNot Nothing Then pg.Dispose()
      cliente.Close()
    End Try
  End Sub

  ' Reads a whole TDS message of plain packets (before MARS).
  Function LeerMensaje(ByRef tipo As Byte, ByRef estado As Byte) As Byte()
    Dim ms As New IO.MemoryStream
    Dim primero = True
    Do
      Dim h = entrada.Leer(8)
      Dim largo = (CInt(h(2)) << 8) Or h(3)
      If primero Then
        tipo = h(0) : estado = h(1) : primero = False
      End If
      If largo > 8 Then
        Dim d = entrada.Leer(largo - 8)
        ms.Write(d, 0, d.Length)
      End If
      If (h(1) And 1) <> 0 Then Return ms.ToArray()
    Loop
  End Function

  ' One SMP packet: SYN, ACK, FIN or DATA carrying one TDS packet of a session.
  Sub LeerSmp()
    Dim h = entrada.Leer(16)
    Dim flags = h(1)
    Dim sid = BitConverter.ToUInt16(h, 2)
    Dim largo = CInt(BitConverter.ToUInt32(h, 4))
    Dim datos = If(largo > 16, entrada.Leer(largo - 16), Array.Empty(Of Byte)())
    Dim ses As Sesion = Nothing
    If Not sesiones.TryGetValue(sid, ses) Then
      ses = New Sesion With {.Id = sid}
      sesiones(sid) = ses
    End If
    Select Case flags
      Case 1 ' SYN
        ses.Recibidos = 1
      Case 4 ' FIN
        sesiones.Remove(sid)
      Case 8 ' DATA
        ses.Recibidos += 1UI
        If datos.Length < 8 Then Return
        If Not ses.Enviando Then
          ses.Tipo = datos(0) : ses.Estado = datos(1) : ses.Enviando = True
        End If
        ses.Mensaje.Write(datos, 8, datos.Length - 8)
        If (datos(1) And 1) <> 0 Then
          Dim m = ses.Mensaje.ToArray()
          ses.Mensaje.SetLength(0)
          ses.Enviando = False
          Procesar(ses.Tipo, ses.Estado, m, ses)
        Else
          EnviarSmp(ses, 2, Array.Empty(Of Byte)())
        End If
    End Select
  End Sub

  Sub EnviarSmp(ses As Sesion, flags As Byte, datos As Byte())
    Dim h(15) As Byte
    h(0) = &H53 : h(1) = flags
    BitConverter.GetBytes(CUShort(ses.Id)).CopyTo(h, 2)
    BitConverter.GetBytes(CUInt(16 + datos.Length)).CopyTo(h, 4)
    BitConverter.GetBytes(ses.Enviados).CopyTo(h, 8)
    If flags = 8 Then ses.Enviados += 1UI
    BitConverter.GetBytes(ses.Recibidos + 4UI).CopyTo(h, 12)
    red.Write(h, 0, 16)
    If datos.Length > 0 Then red.Write(datos, 0, datos.Length)
  End Sub

  ' Sends a TDS message split in packets of the agreed size, inside SMP when the session is given.
  Sub Enviar(tipo As Byte, datos As Byte(), ses As Sesion)
    Dim salida As New IO.MemoryStream
    Dim porPaquete = tamPaquete - 8
    Dim pos = 0
    Dim numero = 1
    Do
      Dim k = Math.Min(porPaquete, datos.Length - pos)
      Dim ultimo = pos + k >= datos.Length
      Dim p(k + 7) As Byte
      p(0) = tipo : p(1) = CByte(If(ultimo, 1, 0))
      p(2) = CByte((k + 8) >> 8) : p(3) = CByte((k + 8) And &HFF)
      ' Every connection reports SPID 51 in the packet header, where SQL Server gives each session
      ' its own.
      p(4) = 0 : p(5) = 51 : p(6) = CByte(numero And &HFF) : p(7) = 0
      Buffer.BlockCopy(datos, pos, p, 8, k)
      If ses Is Nothing Then
        salida.Write(p, 0, p.Length)
      Else
        Dim h(15) As Byte
        h(0) = &H53 : h(1) = 8
        BitConverter.GetBytes(CUShort(ses.Id)).CopyTo(h, 2)
        BitConverter.GetBytes(CUInt(16 + p.Length)).CopyTo(h, 4)
        BitConverter.GetBytes(ses.Enviados).CopyTo(h, 8)
        ses.Enviados += 1UI
        BitConverter.GetBytes(ses.Recibidos + 4UI).CopyTo(h, 12)
        salida.Write(h, 0, 16)
        salida.Write(p, 0, p.Length)
      End If
      pos += k
      numero += 1
      If ultimo Then Exit Do
    Loop
    salida.WriteTo(red)
    red.Flush()
  End Sub

  Function RespuestaPrelogin(m As Byte()) As Byte()
    Dim mars As Byte = 0
    Dim i = 0
    While i < m.Length AndAlso m(i) <> &HFF
      Dim opcion = m(i)
      Dim desde = (CInt(m(i + 1)) << 8) Or m(i + 2)
      Dim largo = (CInt(m(i + 3)) << 8) Or m(i + 4)
      If opcion = 4 AndAlso largo > 0 Then mars = m(desde)
      i += 5
    End While
    marsPedido = mars = 1
    ' VERSION 10.50.1600, ENCRYPTION not supported, INSTOPT ok, THREADID, MARS as asked.
    Dim opciones = New(Byte, Byte())() {
      (CByte(0), New Byte() {10, 50, 6, 64, 0, 0}),
      (CByte(1), New Byte() {2}),
      (CByte(2), New Byte() {0}),
      (CByte(3), Array.Empty(Of Byte)()),
      (CByte(4), New Byte() {mars})}
    Dim w As New Escritor
    Dim datos As New Escritor
    Dim inicio = opciones.Length * 5 + 1
    For Each o In opciones
      w.B(o.Item1)
      Dim d = inicio + CInt(datos.M.Length)
      w.B(d >> 8) : w.B(d) : w.B(o.Item2.Length >> 8) : w.B(o.Item2.Length)
      datos.Bytes(o.Item2)
    Next
    w.B(&HFF)
    w.Bytes(datos.ToArray())
    Return w.ToArray()
  End Function

  Shared Function Texto(m As Byte(), posicion As Integer) As String
    Dim desde = BitConverter.ToUInt16(m, posicion)
    Dim largo = BitConverter.ToUInt16(m, posicion + 2)
    Return Encoding.Unicode.GetString(m, desde, largo * 2)
  End Function

  Function Login(m As Byte()) As Boolean
    Dim paquete = BitConverter.ToInt32(m, 8)
    Dim usuario = Texto(m, 40)
    Dim desde = BitConverter.ToUInt16(m, 44)
    Dim largo = BitConverter.ToUInt16(m, 46)
    Dim clave(largo * 2 - 1) As Byte
    For i = 0 To clave.Length - 1
      Dim b = m(desde + i) Xor &HA5
      clave(i) = CByte(((b And &HF) << 4) Or (b >> 4))
    Next
    Dim contrasena = Encoding.Unicode.GetString(clave)
    Dim catalogo = Texto(m, 68)
    ' An empty catalog always means master here, where SQL Server falls back to the login's
    ' default database.
    If catalogo = "" Then catalogo = "master"
    Dim w As New Escritor
    ' Only the single login and password in the configuration are accepted.
    If Not String.Equals(usuario, Valor("Login"), StringComparison.OrdinalIgnoreCase) OrElse contrasena <> Valor("Password") Then
      w.ErrorSql(18456, 14, "Login failed for user '" & usuario & "'.")
      w.Done(&HFD, 2, 0, 0)
      Enviar(4, w.ToArray(), Nothing)
      Return False
    End If
    Dim base = BaseDatos.NombreReal(catalogo)
    If base Is Nothing Then
      w.ErrorSql(4060, 11, "Cannot open database """ & catalogo & """ requested by the login. The login failed.")
      w.ErrorSql(18456, 14, "Login failed for user '" & usuario & "'.")
      w.Done(&HFD, 2, 0, 0)
      Enviar(4, w.ToArray(), Nothing)
      Return False
    End If
    baseInicial = base
    pg = New NpgsqlConnection(BaseDatos.Cadena(base))
    pg.Open()
    If paquete >= 512 AndAlso paquete <= 32767 Then tamPaquete = paquete
    w.EnvChange(1, catalogo, "master")
    ' Collation and language are fixed, whatever the LOGIN7 message asked for.
    w.EnvChangeBinario(7, Intercalacion, Array.Empty(Of Byte)())
    w.EnvChange(2, "us_english", "")
    ' LOGINACK: SQL_TSQL, TDS 7.4, program name and version.
    Dim a As New Escritor
    a.B(1) : a.B(&H74) : a.B(0) : a.B(0) : a.B(4) : a.BVar("Microsoft SQL Server") : a.B(10) : a.B(50) : a.B(6) : a.B(64)
    w.B(&HAD) : w.U16(CInt(a.M.Length)) : w.Bytes(a.ToArray())
    w.EnvChange(4, tamPaquete.ToString(), "4096")
    w.Done(&HFD, 0, 0, 0)
    Enviar(4, w.ToArray(), Nothing)
    Return True
  End Function

  Shared Function SaltarEncabezados(m As Byte()) As Integer
    If m.Length >= 4 Then
      Dim total = BitConverter.ToInt32(m, 0)
      If total >= 4 AndAlso total <= m.Length AndAlso total < 1024 Then Return total
    End If
    Return 0
  End Function

  Sub Procesar(tipo As Byte, estado As Byte, m As Byte(), ses As Sesion)
    Dim w As New Escritor
    If (estado And &H18) <> 0 Then Reiniciar((estado And &H10) <> 0)
    Select Case tipo
      Case 1
        Dim p = SaltarEncabezados(m)
        EjecutarLote(Encoding.Unicode.GetString(m, p, m.Length - p), Nothing, w, False)
      Case 3
        Rpc(m, w)
      Case 14
        Transaccion(m, w)
      Case 6
        ' Attention is only acknowledged with the DONE attention bit. Each request is run to
        ' completion before the next one is read, so nothing is left to cancel.
        w.Done(&HFD, &H20, 0, 0)
      Case Else
        ' Other message types, such as bulk load, get error 50000 instead of being served.
        w.ErrorSql(50000, 16, "Unsupported TDS message type " & tipo & ".")
        w.Done(&HFD, 2, 0, 0)
    End Select
    Enviar(4, w.ToArray(), ses)
  End Sub

  ' Connection reset of a pooled connection: an open transaction ends, the catalog is the login's.
  Sub Reiniciar(conservarTransaccion As Boolean)
    If trs IsNot Nothing AndAlso Not conservarTransaccion Then
      Try
        trs.Rollback()
      Catch
      End Try
      trs = Nothing
    End If
  End Sub

  Sub Transaccion(m As Byte(), w As Escritor)
    Dim p = SaltarEncabezados(m)
    Dim pedido = BitConverter.ToUInt16(m, p)
    Try
      Select Case pedido
        Case 5 ' begin
          If trs Is Nothing Then trs = pg.BeginTransaction()
          idTransaccion += 1
          w.EnvChangeBinario(8, BitConverter.GetBytes(idTransaccion), Array.Empty(Of Byte)())
        Case 7 ' commit
          If trs IsNot Nothing Then trs.Commit()
          trs = Nothing
          w.EnvChangeBinario(9, Array.Empty(Of Byte)(), BitConverter.GetBytes(idTransaccion))
        Case 8 ' rollback
          If trs IsNot Nothing Then trs.Rollback()
          trs = Nothing
          w.EnvChangeBinario(10, Array.Empty(Of Byte)(), BitConverter.GetBytes(idTransaccion))
        Case 9 ' save
          If trs IsNot Nothing Then
            Dim largo = m(p + 2)
            trs.Save(Encoding.Unicode.GetString(m, p + 3, largo * 2))
          End If
        ' Other transaction-manager requests, such as promotion to a distributed transaction, are
        ' acknowledged with DONE and have no effect.
        Case Else
      End Select
      w.Done(&HFD, 0, 0, 0)
    Catch ex As Exception
      trs = Nothing
      w.ErrorSql(3903, 16, ex.Message)
      w.Done(&HFD, 2, 0, 0)
    End Try
  End Sub

  ' RPC: sp_executesql with the statement, the declarations and the parameter values.
  Sub Rpc(m As Byte(), w As Escritor)
    Dim p = SaltarEncabezados(m)
    Dim nombreLargo = BitConverter.ToUInt16(m, p)
    p += 2
    Dim procedimiento As String
    If nombreLargo = &HFFFF Then
      procedimiento = If(BitConverter.ToUInt16(m, p) = 10, "sp_executesql", "#" & BitConverter.ToUInt16(m, p))
      p += 2
    Else
      procedimiento = Encoding.Unicode.GetString(m, p, nombreLargo * 2)
      p += nombreLargo * 2
    End If
    p += 2
    Dim valores As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Dim posicionales As New List(Of Object)
    Try
      While p < m.Length
        If m(p) = &H80 OrElse m(p) = &HFF Then Exit While
        Dim largoNombre = m(p)
        Dim nombre = Encoding.Unicode.GetString(m, p + 1, largoNombre * 2)
        p += 1 + largoNombre * 2 + 1
        Dim v = Parametros.LeerValor(m, p)
        If nombre = "" Then posicionales.Add(v) Else valores(nombre.ToUpperInvariant()) = v
      End While
    Catch ex As Exception
      w.ErrorSql(8016, 16, "Malformed RPC parameters: " & ex.Message)
      w.Done(&HFE, 2, 0, 0)
      Return
    End Try
    ' Only sp_executesql is run. Any other procedure, including the system ones SQL Server has,
    ' gets error 2812.
    If Not procedimiento.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
      w.ErrorSql(2812, 16, "Could not find stored procedure '" & procedimiento & "'.")
      w.Done(&HFE, 2, 0, 0)
      Return
    End If
    Dim sql As String = Nothing
    If posicionales.Count > 0 Then sql = TryCast(posicionales(0), String)
    If sql Is Nothing AndAlso valores.ContainsKey("@STMT") Then sql = CStr(valores("@STMT"))
    Dim bien = EjecutarLote(If(sql, ""), valores, w, True)
    w.B(&H79) : w.U32(If(bien, 0, 1))
    w.Done(&HFE, If(bien, 0, 2), 0, 0)
  End Sub

  Function EjecutarLote(sql As String, valores As Dictionary(Of String, Object), w As Escritor, enProc As Boolean) As Boolean
    Dim sentencias As List(Of Sentencia)
    Try
      sentencias = Traductor.Traducir(sql)
    Catch ex As Exception
      w.ErrorSql(102, 15, "Incorrect syntax: " & ex.Message)
      w.Done(If(enProc, &HFF, &HFD), If(enProc, 3, 2), 0, 0)
      Return False
    End Try
    If sentencias.Count = 0 Then
      w.Done(If(enProc, &HFF, &HFD), If(enProc, 1, 0), 0, 0)
      Return True
    End If
    For i = 0 To sentencias.Count - 1
      Dim mas = enProc OrElse i < sentencias.Count - 1
      If Not Ejecutar(sentencias(i), valores, w, enProc, mas) Then Return False
    Next
    Return True
  End Function

  Function Ejecutar(s As Sentencia, valores As Dictionary(Of String, Object), w As Escritor, enProc As Boolean, mas As Boolean) As Boolean
    Dim token = If(enProc, &HFF, &HFD)
    Dim masBit = If(mas, 1, 0)
    Try
      Select Case s.Accion
        Case AccionEspecial.Nada
          w.Done(token, masBit, 0, 0)
          Return True
        Case AccionEspecial.Comenzar
          If trs Is Nothing Then trs = pg.BeginTransaction()
          w.Done(token, masBit, 0, 0)
          Return True
        Case AccionEspecial.Confirmar, AccionEspecial.Deshacer
          If trs IsNot Nothing AndAlso s.Accion = AccionEspecial.Confirmar Then trs.Commit()
          If trs IsNot Nothing AndAlso s.Accion = AccionEspecial.Deshacer Then trs.Rollback()
          trs = Nothing
          w.Done(token, masBit, 0, 0)
          Return True
        Case AccionEspecial.CrearBase
          If BaseDatos.NombreReal(s.Nombre) IsNot Nothing Then
            Throw New ErrorTds(1801, "Database '" & s.Nombre & "' already exists. Choose a different database name.")
          End If
          BaseDatos.Crear(s.Nombre)
          w.Done(token, masBit, 0, 0)
          Return True
        Case AccionEspecial.DeshabilitarClaves
          Dim claves As New List(Of (String, String))
          Using c As New NpgsqlCommand("SELECT conrelid::regclass::text, conname FROM pg_constraint WHERE contype = 'f' AND conname LIKE 'FK\_%' AND connamespace = 'public'::regnamespace", pg, trs)
            Using r = c.ExecuteReader()
              While r.Read()
                claves.Add((r.GetString(0), r.GetString(1)))
              End While
            End Using
          End Using
          For Each k In claves
            Using c As New NpgsqlCommand("ALTER TABLE " & k.Item1 & " DROP CONSTRAINT " & Traductor.Comillas(k.Item2), pg, trs)
              c.ExecuteNonQuery()
            End Using
          Next
          w.Done(token, masBit, 0, 0)
          Return True
        Case AccionEspecial.Respaldar
          BaseDatos.Respaldar(s.Nombre, s.Argumentos(0))
          w.Done(token, masBit, 0, 0)
          Return True
        Case AccionEspecial.Reindexar
          Using c As New NpgsqlCommand("DO $$DECLARE r record; BEGIN FOR r IN SELECT oid::regclass AS t FROM pg_class WHERE relkind = 'r' AND relnamespace = 'public'::regnamespace LOOP EXECUTE 'REINDEX TABLE ' || r.t; END LOOP; END$$", pg, trs)
            c.ExecuteNonQuery()
          End Using
          w.Done(token, masBit, 0, 0)
          Return True
      End Select
      Dim sql = s.Sql
      If s.Accion = AccionEspecial.Renombrar Then
        sql = Traductor.Renombrar(s.Argumentos.Select(Function(a) If(a.StartsWith("'"), a.Substring(1), Convert.ToString(ValorParametro(valores, a)))).ToList())
      End If
      If s.EsDdl Then ColumnasTinyint.TryRemove(pg.Database, Nothing)
      If s.IndiceNombre IsNot Nothing Then
        ' Index names are per table in SQL Server and per schema in PostgreSQL.
        Using c As New NpgsqlCommand("SELECT count(*) FROM pg_class WHERE relname = $1 AND relnamespace = 'public'::regnamespace", pg, trs)
          c.Parameters.AddWithValue(s.IndiceNombre)
          If CLng(c.ExecuteScalar()) > 0 Then
            Dim nuevo = (s.IndiceNombre & "_" & s.IndiceTabla)
            If nuevo.Length > 63 Then nuevo = nuevo.Substring(0, 63)
            sql = sql.Replace(Traductor.Comillas(s.IndiceNombre), Traductor.Comillas(nuevo))
          End If
        End Using
      End If
      Dim lote As New NpgsqlBatch(pg, trs)
      If trs IsNot Nothing Then lote.BatchCommands.Add(New NpgsqlBatchCommand("SAVEPOINT tsql"))
      Dim cmd As New NpgsqlBatchCommand(sql)
      For Each nombre In s.Parametros
        cmd.Parameters.Add(Parametros.ParaPostgres(ValorParametro(valores, nombre)))
      Next
      lote.BatchCommands.Add(cmd)
      If trs IsNot Nothing Then lote.BatchCommands.Add(New NpgsqlBatchCommand("RELEASE SAVEPOINT tsql"))
      Dim resultado As Resultado = Nothing
      Try
        Using r = lote.ExecuteReader()
          Do
            If r.FieldCount > 0 Then
              resultado = Resultado.Leer(r, s)
              Exit Do
            End If
          Loop While r.NextResult()
          While r.NextResult()
          End While
        End Using
      Catch ex As PostgresException
        If trs IsNot Nothing Then
          Using c As New NpgsqlCommand("ROLLBACK TO SAVEPOINT tsql; RELEASE SAVEPOINT tsql", pg, trs)
            c.ExecuteNonQuery()
          End Using
        End If
        Throw
      End Try
      Dim filas = cmd.RecordsAffected
      If resultado IsNot Nothing Then
        MarcarTinyint(resultado)
        resultado.Escribir(w)
        filas = resultado.Filas.Count
      End If
      Dim comando = 0
      Select Case s.Tipo
        Case TipoSentencia.Consulta : comando = &HC1
        Case TipoSentencia.Insercion : comando = &HC3
        Case TipoSentencia.Borrado : comando = &HC4
        Case TipoSentencia.Actualizacion : comando = &HC5
      End Select
      Dim conCuenta = If(comando <> 0, &H10, 0)
      w.Done(token, masBit Or conCuenta, comando, Math.Max(filas, 0))
      Return True
    Catch ex As ErrorTds
      w.ErrorSql(ex.Numero, ex.Clase, ex.Message)
    Catch ex As PostgresException
      ' Every PostgreSQL error goes out with class 16, where SQL Server sends some of the mapped
      ' numbers at another severity, such as 14 for 2627 and 13 for 1205.
      w.ErrorSql(NumeroSqlServer(ex.SqlState), 16, ex.MessageText & If(Valor("Debug") = "1", " [" & s.Sql & "]", ""))
      Console.WriteLine("ERROR " & ex.SqlState & " " & ex.MessageText & vbLf & "  " & s.Sql)
    Catch ex As Exception
      w.ErrorSql(50000, 16, ex.Message)
      Console.WriteLine("ERROR " & ex.ToString() & vbLf & "  " & s.Sql)
    End Try
    w.Done(token, 2 Or If(enProc, 1, 0), 0, 0)
    Return False
  End Function

  Shared Function ValorParametro(valores As Dictionary(Of String, Object), nombre As String) As Object
    Dim v As Object = Nothing
    If valores Is Nothing OrElse Not valores.TryGetValue(nombre, v) Then
      Throw New ErrorTds(137, "Must declare the scalar variable """ & nombre & """.", 15)
    End If
    Return v
  End Function

  Shared Function NumeroSqlServer(estado As String) As Integer
    Select Case estado
      Case "23505" : Return 2627
      Case "23503" : Return 547
      Case "23502" : Return 515
      Case "42P01" : Return 208
      Case "42703" : Return 207
      Case "42P07", "42710" : Return 2714
      Case "42704" : Return 3701
      Case "22P02", "22007", "22008" : Return 245
      Case "22003" : Return 8115
      Case "22012" : Return 8134
      Case "22001" : Return 8152
      Case "42601" : Return 102
      Case "40P01" : Return 1205
      Case "3D000" : Return 911
    End Select
    ' A state with no match becomes 50000, the number SQL Server gives to user-raised errors, so
    ' the client cannot tell these errors apart by number.
    Return 50000
  End Function

  ' TINYINT columns arrive from PostgreSQL as smallint; they go back as TDS tinyint (Byte).
  Sub MarcarTinyint(r As Resultado)
    Dim porTabla = ColumnasTinyint.GetOrAdd(pg.Database, Function(x) New ConcurrentDictionary(Of UInteger, HashSet(Of Short)))
    For Each col In r.Columnas
      If col.Tipo <> GetType(Short) OrElse col.Tabla = 0 Then Continue For
      Dim conjunto As HashSet(Of Short) = Nothing
      If Not porTabla.TryGetValue(col.Tabla, conjunto) Then
        conjunto = New HashSet(Of Short)
        Using c As New NpgsqlCommand("SELECT attnum FROM pg_attribute WHERE attrelid = $1 AND atttypid = to_regtype('tinyint')", pg, trs)
          c.Parameters.AddWithValue(NpgsqlTypes.NpgsqlDbType.Oid, col.Tabla)
          Using rd = c.ExecuteReader()
            While rd.Read()
              conjunto.Add(rd.GetInt16(0))
            End While
          End Using
        End Using
        porTabla(col.Tabla) = conjunto
      End If
      If conjunto.Contains(col.Atributo) Then col.Tipo = GetType(Byte)
    Next
  End Sub

End Class
