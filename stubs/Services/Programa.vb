' Stand-in for the outside servers the program calls (stubs/Services): AFIP WSAA, WSFEv1, Padrón A5 and sr-padron v2,
' the vendor's licence service wsLLAVES (always refuses) and version service wsVERSION, an SMTP sink that writes each
' mail to a folder and an FTP server for the update download. One console program on 127.0.0.1; ports and folders
' are in Services.xml beside it, the data it answers from in contribuyentes.xml, wsfev1.xml and version.xml.
Module Programa

    Public ReadOnly CARPETA As String = AppContext.BaseDirectory

    Public Function Ruta(ByVal relativa As String) As String
        Return Path.GetFullPath(Path.Combine(CARPETA, relativa))
    End Function

    Public Sub Registrar(ByVal texto As String)
        Console.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & texto)
    End Sub

    Sub Main()
        Dim conf As XElement = XElement.Load(Ruta("Services.xml"))
        oWSAA.Iniciar(conf.<wsaa>.@clave, CInt(conf.<wsaa>.@horas))
        oWSFEV1.Iniciar(Ruta("wsfev1.xml"))
        oPadron.Iniciar(Ruta("contribuyentes.xml"))
        oServidorHTTP.Iniciar(CInt(conf.<http>.@puerto))
        oSMTP.Iniciar(CInt(conf.<smtp>.@puerto), Ruta(conf.<smtp>.@carpeta))
        oFTP.Iniciar(CInt(conf.<ftp>.@puerto), Ruta(conf.<ftp>.@carpeta), conf.<ftp>.@usuario, conf.<ftp>.@password)
        Registrar("Services: HTTP " & conf.<http>.@puerto & ", SMTP " & conf.<smtp>.@puerto & ", FTP " & conf.<ftp>.@puerto & " en 127.0.0.1")
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
