Imports System.IO
Imports GalteMex

''' <summary>
''' frmIniciar's Herramientas > Generar certificado digital X.509: the request and the pkcs12 conversion, run through
''' the cmd.exe stand-in (stubs/cmd) on Debian's openssl, linked where the program looks for OpenSSL-Win32.
''' </summary>
Partial Public Class ProgramaTests

    <Fact>
    Public Sub CertificadoDigitalPedidoYConversion()
        IniciarPrograma()
        oPARAMETROS.UPDATE_CUIT("20123456786")
        Dim anterior As String = Environment.CurrentDirectory
        Dim clave As String = "", sujeto As String = ""
        ' The program's working folder holds OpenSSL-Win32 as start.sh installs it: Debian's openssl and its configuration.
        Environment.CurrentDirectory = oConfiguracionPATHs.PATH_ACTUAL
        Try
            Proceso("ln", "-s /usr/bin/openssl ""C:\OpenSSL-Win32\bin\openssl.exe""")
            Proceso("ln", "-s /usr/lib/ssl/openssl.cnf ""C:\OpenSSL-Win32\bin\openssl.cfg""")
            EnFormularioPrincipal(Sub(f)
                                      PulsarMenu(f, "GenerarPedidocsrToolStripMenuItem")
                                      PulsarMenu(f, "ConvertirAlFormatoPkcs12ToolStripMenuItem")
                                  End Sub)
            clave = Proceso("openssl", "rsa -check -noout -in ""C:\OpenSSL-Win32\bin\privada""")
            sujeto = Proceso("openssl", "req -noout -subject -in ""C:\OpenSSL-Win32\bin\pedido.csr""")
        Finally
            Environment.CurrentDirectory = anterior
        End Try
        Assert.Equal("RSA key ok", clave.Trim)
        Assert.Contains("O = ESTUDIO 20123456786", sujeto)
        Assert.Contains("serialNumber = CUIT 20123456786", sujeto)
        Assert.StartsWith("El pedido pedido.csr fue generado en  C:\OpenSSL-Win32\bin\pedido.csr", Mensajes(0))
        ' No certificado.crt from AFIP yet: openssl fails, and the program says so.
        Assert.StartsWith("El archivo C:\OpenSSL-Win32\bin\alias.p12 no ha sido generado.", Mensajes.Last)
    End Sub

    ''' <summary>Runs the program in the working folder; returns what it printed.</summary>
    Private Shared Function Proceso(programa As String, argumentos As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(programa, argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim salida As String = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return salida
        End Using
    End Function

End Class
