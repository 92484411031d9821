' Stand-in for Microsoft SQL Server (the program's database server, which cannot run here).
' It listens on 127.0.0.1 for TDS 7.4 (with MARS) from the program's own SqlClient, answers the
' SQL Server Browser's instance lookup on UDP, translates each T-SQL statement to PostgreSQL and runs
' it there through Npgsql. Settings: SqlServer.conf beside the executable, or key=value arguments.
Module Programa

  Public Configuracion As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

  Function Valor(clave As String) As String
    Dim v As String = Nothing
    If Configuracion.TryGetValue(clave, v) Then Return v
    Return ""
  End Function

  Sub LeerConfiguracion(args As String())
    Dim lineas As New List(Of String)
    Dim archivo = IO.Path.Combine(AppContext.BaseDirectory, "SqlServer.conf")
    If IO.File.Exists(archivo) Then lineas.AddRange(IO.File.ReadAllLines(archivo))
    lineas.AddRange(args)
    For Each l In lineas
      Dim t = l.Trim()
      If t = "" OrElse t.StartsWith("#") Then Continue For
      Dim i = t.IndexOf("="c)
      If i > 0 Then Configuracion(t.Substring(0, i).Trim().TrimStart("-"c)) = t.Substring(i + 1).Trim()
    Next
  End Sub

  Sub Main(args As String())
    LeerConfiguracion(args)
    Dim puerto = Integer.Parse(Valor("Port"))
    BaseDatos.Iniciar()
    Dim navegador As New Thread(AddressOf AtenderNavegador) With {.IsBackground = True}
    navegador.Start()
    Dim oyente As New TcpListener(IPAddress.Loopback, puerto)
    oyente.Start()
    Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & puerto)
    Do
      Dim cliente = oyente.AcceptTcpClient()
      cliente.NoDelay = True
      Dim c As New Conexion(cliente)
      Dim hilo As New Thread(AddressOf c.Atender) With {.IsBackground = True}
      hilo.Start()
    Loop
  End Sub

  ' SQL Server Browser (SSRP): a CLNT_UCAST_INST request for any instance name is answered with
  ' the TCP port of this server, so that "server\INSTANCE" connection strings reach it.
  Sub AtenderNavegador()
    Dim puerto = Integer.Parse(Valor("BrowserPort"))
    Dim udp As UdpClient
    Try
      udp = New UdpClient(New IPEndPoint(IPAddress.Loopback, puerto))
    Catch ex As Exception
      Console.WriteLine("Browser port " & puerto & ": " & ex.Message)
      Return
    End Try
    Do
      Try
        Dim remoto As New IPEndPoint(IPAddress.Any, 0)
        Dim pedido = udp.Receive(remoto)
        If pedido.Length = 0 Then Continue Do
        Dim instancia = "MSSQLSERVER"
        If (pedido(0) = 4 OrElse pedido(0) = 3) AndAlso pedido.Length > 1 Then
          instancia = Encoding.ASCII.GetString(pedido, 1, pedido.Length - 1).TrimEnd(ChrW(0))
        ElseIf pedido(0) <> 2 AndAlso pedido(0) <> 3 Then
          Continue Do
        End If
        Dim texto = "ServerName;" & Environment.MachineName & ";InstanceName;" & instancia &
          ";IsClustered;No;Version;10.50.1600.1;tcp;" & Valor("Port") & ";;"
        Dim cuerpo = Encoding.ASCII.GetBytes(texto)
        Dim respuesta(cuerpo.Length + 2) As Byte
        respuesta(0) = 5
        respuesta(1) = CByte(cuerpo.Length And &HFF)
        respuesta(2) = CByte(cuerpo.Length >> 8)
        cuerpo.CopyTo(respuesta, 3)
        udp.Send(respuesta, respuesta.Length, remoto)
      Catch ex As Exception
        Console.WriteLine("Browser: " & ex.Message)
      End Try
    Loop
  End Sub

End Module
