''' <summary>
''' SMTP sink (stubs/Services): accepts every mail on 127.0.0.1, any login included, and writes each one as it came
''' (headers and MIME body, attachments inside) to a .eml file in the folder of Services.xml. TLS is not offered.
''' </summary>
Public Class oSMTP
    Private Shared NUMERO As Integer = 0

    Public Shared Sub Iniciar(ByVal puerto As Integer, ByVal carpeta As String)
        Directory.CreateDirectory(carpeta)
        Dim escucha As New TcpListener(IPAddress.Loopback, puerto)
        escucha.Start()
        Dim hilo As New Thread(Sub()
                                   Do
                                       Dim cliente As TcpClient = escucha.AcceptTcpClient()
                                       ThreadPool.QueueUserWorkItem(Sub(estado) Atender(cliente, carpeta))
                                   Loop
                               End Sub)
        hilo.Start()
    End Sub

    Private Shared Sub Atender(ByVal cliente As TcpClient, ByVal carpeta As String)
        Try
            Using cliente
                Dim flujo As NetworkStream = cliente.GetStream()
                Dim lector As New StreamReader(flujo, Encoding.Latin1)
                Dim escritor As New StreamWriter(flujo, Encoding.Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                escritor.WriteLine("220 127.0.0.1 ESMTP")
                Do
                    Dim linea As String = lector.ReadLine()
                    If linea Is Nothing Then Exit Do
                    Dim partes As String() = linea.Split(" "c)
                    Select Case partes(0).ToUpperInvariant()
                        Case "EHLO"
                            escritor.WriteLine("250-127.0.0.1" & vbCrLf & "250-AUTH LOGIN PLAIN" & vbCrLf & "250 8BITMIME")
                        Case "HELO"
                            escritor.WriteLine("250 127.0.0.1")
                        Case "AUTH"
                            If partes.Length < 3 Then
                                escritor.WriteLine(If(partes(1).ToUpperInvariant() = "LOGIN", "334 VXNlcm5hbWU6", "334 "))
                                lector.ReadLine()
                            End If
                            If partes(1).ToUpperInvariant() = "LOGIN" Then
                                escritor.WriteLine("334 UGFzc3dvcmQ6")
                                lector.ReadLine()
                            End If
                            escritor.WriteLine("235 2.7.0 Authentication successful")
                        ' MAIL and RCPT are accepted in any order and their addresses are not
                        ' kept; only the DATA text is saved, so a recipient named only in RCPT (a
                        ' Bcc) leaves no trace in the .eml, unlike a server that delivers to each
                        ' RCPT address.
                        Case "MAIL", "RCPT", "RSET", "NOOP"
                            escritor.WriteLine("250 2.0.0 OK")
                        Case "DATA"
                            escritor.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim correo As New StringBuilder()
                            Do
                                linea = lector.ReadLine()
                                If linea Is Nothing OrElse linea = "." Then Exit Do
                                correo.Append(If(linea.StartsWith(".."), linea.Substring(1), linea)).Append(vbCrLf)
                            Loop
                            Dim archivo As String = Path.Combine(carpeta, Format(Now, "yyyyMMdd_HHmmss_fff") & "_" & Interlocked.Increment(NUMERO) & ".eml")
                            File.WriteAllText(archivo, correo.ToString(), Encoding.Latin1)
                            Registrar("SMTP " & archivo)
                            escritor.WriteLine("250 2.0.0 OK queued")
                        Case "QUIT"
                            escritor.WriteLine("221 2.0.0 Bye")
                            Exit Do
                        Case Else
                            escritor.WriteLine("502 5.5.2 Command not implemented")
                    End Select
                Loop
            End Using
        Catch ex As IOException
            Registrar("SMTP " & ex.Message)
        End Try
    End Sub

End Class
