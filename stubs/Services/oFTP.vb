''' <summary>
''' FTP server (stubs/Services) for the update download: serves the files under the folder of Services.xml, read
''' only, to the user and password set there, over passive data connections on 127.0.0.1.
''' </summary>
Public Class oFTP

    Public Shared Sub Iniciar(ByVal puerto As Integer, ByVal raiz As String, ByVal usuario As String, ByVal password As String)
        Dim escucha As New TcpListener(IPAddress.Loopback, puerto)
        escucha.Start()
        Dim hilo As New Thread(Sub()
                                   Do
                                       Dim cliente As TcpClient = escucha.AcceptTcpClient()
                                       ThreadPool.QueueUserWorkItem(Sub(estado) Atender(cliente, raiz, usuario, password))
                                   Loop
                               End Sub)
        hilo.Start()
    End Sub

    ''' <summary>
    ''' Local path of an FTP path taken from the current folder, or "" when it leaves the root.
    ''' </summary>
    Private Shared Function Local(ByVal raiz As String, ByVal actual As String, ByVal ruta As String) As String
        Dim completa As String = If(ruta.StartsWith("/"), ruta, actual.TrimEnd("/"c) & "/" & ruta)
        Dim resultado As String = Path.GetFullPath(Path.Combine(raiz, completa.TrimStart("/"c)))
        Return If(resultado.StartsWith(Path.GetFullPath(raiz)), resultado, "")
    End Function

    Private Shared Sub Atender(ByVal cliente As TcpClient, ByVal raiz As String, ByVal usuario As String, ByVal password As String)
        Dim pasivo As TcpListener = Nothing
        Try
            Using cliente
                Dim flujo As NetworkStream = cliente.GetStream()
                Dim lector As New StreamReader(flujo, Encoding.UTF8)
                Dim escritor As New StreamWriter(flujo, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                Dim actual As String = "/", usuarioDado As String = "", dentro As Boolean = False
                escritor.WriteLine("220 127.0.0.1 FTP")
                Do
                    Dim linea As String = lector.ReadLine()
                    If linea Is Nothing Then Exit Do
                    Dim espacio As Integer = linea.IndexOf(" "c)
                    Dim orden As String = If(espacio < 0, linea, linea.Substring(0, espacio)).ToUpperInvariant()
                    Dim argumento As String = If(espacio < 0, "", linea.Substring(espacio + 1))
                    If Not dentro AndAlso orden <> "USER" AndAlso orden <> "PASS" AndAlso orden <> "QUIT" Then
                        escritor.WriteLine("530 Please login with USER and PASS.")
                        Continue Do
                    End If
                    Dim archivo As String = Local(raiz, actual, argumento)
                    Select Case orden
                        Case "USER"
                            usuarioDado = argumento
                            escritor.WriteLine("331 Password required.")
                        Case "PASS"
                            dentro = (usuarioDado = usuario AndAlso argumento = password)
                            escritor.WriteLine(If(dentro, "230 Logged in.", "530 Login incorrect."))
                        Case "QUIT"
                            escritor.WriteLine("221 Goodbye.")
                            Exit Do
                        Case "SYST"
                            escritor.WriteLine("215 UNIX Type: L8")
                        Case "FEAT"
                            escritor.WriteLine("211-Features:" & vbCrLf & " SIZE" & vbCrLf & " MDTM" & vbCrLf & " EPSV" & vbCrLf & " PASV" & vbCrLf & "211 End")
                        ' TYPE, MODE and STRU are answered 200 but ignored, so a transfer in ASCII
                        ' type still sends the file's bytes unchanged, whereas an FTP server
                        ' following RFC 959 converts line endings in ASCII mode.
                        Case "OPTS", "TYPE", "MODE", "STRU", "NOOP"
                            escritor.WriteLine("200 OK.")
                        Case "PWD", "XPWD"
                            escritor.WriteLine("257 """ & actual & """ is the current directory.")
                        Case "CWD", "CDUP"
                            If orden = "CDUP" Then archivo = Local(raiz, actual, "..")
                            If archivo <> "" AndAlso Directory.Exists(archivo) Then
                                actual = "/" & Path.GetRelativePath(Path.GetFullPath(raiz), archivo).Replace("\"c, "/"c).Replace(".", "").TrimStart("/"c)
                                escritor.WriteLine("250 Directory changed.")
                            Else
                                escritor.WriteLine("550 No such directory.")
                            End If
                        Case "PASV", "EPSV"
                            If pasivo IsNot Nothing Then pasivo.Stop()
                            pasivo = New TcpListener(IPAddress.Loopback, 0)
                            pasivo.Start()
                            Dim puerto As Integer = CType(pasivo.LocalEndpoint, IPEndPoint).Port
                            escritor.WriteLine(If(orden = "PASV", "227 Entering Passive Mode (127,0,0,1," & (puerto \ 256) & "," & (puerto Mod 256) & ").",
                                                  "229 Entering Extended Passive Mode (|||" & puerto & "|)"))
                        Case "SIZE"
                            escritor.WriteLine(If(archivo <> "" AndAlso File.Exists(archivo), "213 " & New FileInfo(archivo).Length, "550 No such file."))
                        Case "MDTM"
                            escritor.WriteLine(If(archivo <> "" AndAlso File.Exists(archivo), "213 " & File.GetLastWriteTimeUtc(archivo).ToString("yyyyMMddHHmmss"), "550 No such file."))
                        Case "RETR", "LIST", "NLST"
                            If pasivo Is Nothing Then
                                escritor.WriteLine("425 Use PASV first.")
                            ElseIf orden = "RETR" AndAlso (archivo = "" OrElse Not File.Exists(archivo)) Then
                                escritor.WriteLine("550 No such file.")
                            Else
                                escritor.WriteLine("150 Opening BINARY mode data connection.")
                                Using datos As TcpClient = pasivo.AcceptTcpClient()
                                    If orden = "RETR" Then
                                        Using origen As FileStream = File.OpenRead(archivo)
                                            origen.CopyTo(datos.GetStream())
                                        End Using
                                        Registrar("FTP RETR " & archivo)
                                    Else
                                        ' LIST sends the same bare names as NLST, one per line,
                                        ' with no sizes, dates or permissions, unlike the long
                                        ' listing most FTP servers give for LIST; an argument
                                        ' starting with "-" is taken as options and lists the
                                        ' current folder.
                                        Dim carpeta As String = Local(raiz, actual, If(argumento.StartsWith("-"), "", argumento))
                                        Dim nombres = If(Directory.Exists(carpeta), Directory.GetFileSystemEntries(carpeta).Select(Function(n) Path.GetFileName(n)), Enumerable.Empty(Of String)())
                                        Dim listado As Byte() = Encoding.UTF8.GetBytes(String.Concat(nombres.Select(Function(n) n & vbCrLf)))
                                        datos.GetStream().Write(listado, 0, listado.Length)
                                    End If
                                End Using
                                pasivo.Stop()
                                pasivo = Nothing
                                escritor.WriteLine("226 Transfer complete.")
                            End If
                        Case Else
                            escritor.WriteLine("502 Command not implemented.")
                    End Select
                Loop
            End Using
        Catch ex As IOException
            Registrar("FTP " & ex.Message)
        Finally
            If pasivo IsNot Nothing Then pasivo.Stop()
        End Try
    End Sub

End Class
