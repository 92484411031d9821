' Wraps FtpWebRequest calls against one server whose URI prefix and credentials are fixed in the
' constructor, and each method builds a fresh request with them. ExisteFolder probes a directory
' by listing it. SubirArchivo relies on ExisteFolder and CrearFolder to prepare the target
' directory before streaming a local file up in 2048-byte chunks. DescargarArchivoFTP streams a
' remote file to disk and raises Progreso after every chunk, so a handler can set the ByRef flag
' to stop it. Three methods return an empty string on success and the exception message on
' failure.
Imports System.IO
Imports System.Net

Public Class ClassFTP
    Dim host, usuario, password As String
    Public Event Progreso(ByRef cancelar As Boolean)
    ''' <summary>
    ''' Reset at the start of each download; Progreso handlers change it through the ByRef argument.
    ''' </summary>
    Dim cancelar As Boolean = False
    Public Sub New(ByVal host As String, ByVal usuario As String, ByVal password As String)
        Me.host = host
        Me.usuario = usuario
        Me.password = password
    End Sub
    ''' <summary>
    ''' Any exception, whether the directory is missing or the connection fails, yields False.
    ''' </summary>
    Public Function ExisteFolder(ByVal dir As String) As Boolean
        Dim req As FtpWebRequest = FtpWebRequest.Create(New Uri(host & dir))
        req.Credentials = New NetworkCredential(usuario, password)
        req.Method = WebRequestMethods.Ftp.ListDirectory
        req.UsePassive = False
        Dim response As FtpWebResponse
        Try
            response = req.GetResponse()
            response.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Takes a full URI rather than a path under host, and sends the FTP DELE command.
    ''' </summary>
    Public Function BorrarFolder(ByVal fichero As String) As String
        Dim req As FtpWebRequest = FtpWebRequest.Create(New Uri(fichero))
        req.Credentials = New NetworkCredential(usuario, password)
        req.Method = "DELE"
        req.UsePassive = False
        Dim response As FtpWebResponse
        Try
            response = req.GetResponse()
            response.Close()
            Return String.Empty
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    'Crear Folder
    Public Function CrearFolder(ByVal dir As String) As String
        ' Unlike the other requests, the default passive mode is left unchanged here.
        Dim req As FtpWebRequest = FtpWebRequest.Create(New Uri(host & dir))
        req.Credentials = New NetworkCredential(usuario, password)
        req.Method = "MKD"
        Dim response As FtpWebResponse
        Try
            response = req.GetResponse()
            response.Close()
            Return String.Empty
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    Public Function SubirArchivo(ByVal fichero As String, ByVal dir As String) As String
        Dim ficheroInfo As New FileInfo(fichero)
        Dim rutaRemota As String = host & "/" & dir & "/" & ficheroInfo.Name
        ' CrearFolder's result is ignored, so a failed directory creation only shows up when the
        ' upload itself fails.
        If Not ExisteFolder("/" & dir) Then
            CrearFolder("/" & dir)
        End If

        Dim req As FtpWebRequest = FtpWebRequest.Create(New Uri(rutaRemota))
        req.Credentials = New NetworkCredential(usuario, password)
        req.KeepAlive = False
        req.UsePassive = False
        req.Method = WebRequestMethods.Ftp.UploadFile
        req.UseBinary = True
        req.ContentLength = ficheroInfo.Length

        Dim buffer As Integer = 2048
        ' VB array bounds are upper indexes, so this allocates 2049 bytes while each Read fills at
        ' most 2048.
        Dim Contenido As Byte() = New Byte(buffer) {}
        Dim interruptor As Integer
        Dim FicheroLocal As FileStream = ficheroInfo.OpenRead()
        Dim Stream As Stream = Nothing
        Try
            Stream = req.GetRequestStream()
            interruptor = FicheroLocal.Read(Contenido, 0, buffer)
            ' Read returns 0 at end of file; each Write sends only the bytes just read, so a short
            ' last chunk is not padded.
            Do While interruptor <> 0
                Stream.Write(Contenido, 0, interruptor)
                interruptor = FicheroLocal.Read(Contenido, 0, buffer)
            Loop
            Stream.Close()
            FicheroLocal.Close()
            Return String.Empty
        Catch ex As Exception
            Return ex.Message
        Finally
            ' Finally runs on both paths, closing the file and request stream even when Read or
            ' Write throws.
            FicheroLocal.Close()
            If Stream IsNot Nothing Then Stream.Close()
        End Try
    End Function
    Private Sub BajarArchivo(ByVal Archivo As String, ByVal dirLocal As String)
        Dim Req As FtpWebRequest = FtpWebRequest.Create(Archivo)
        Req.Credentials = New NetworkCredential(usuario, password)
        Req.Method = WebRequestMethods.Ftp.DownloadFile
        ' The whole remote file is read as text into memory, then written under its remote name
        ' inside dirLocal with the system default encoding.
        Dim Sr As New StreamReader(Req.GetResponse().GetResponseStream())
        Dim Contenido As String = Sr.ReadToEnd()
        Dim writer As New StreamWriter(Path.Combine(dirLocal, Path.GetFileName(Archivo)), False, System.Text.Encoding.Default)
        writer.Write(Contenido)
        writer.Close()
        Sr.Close()
    End Sub
    Public Sub DescargarArchivoFTP(ByVal LocalFile As String, ByVal RemoteFile As String)
        cancelar = False
        ' Create is inherited from WebRequest and returns an FtpWebRequest for an ftp URI.
        Dim Ftp As FtpWebRequest = HttpWebRequest.Create(host & "/" & RemoteFile)
        Ftp.Credentials = New NetworkCredential(usuario, password)
        Ftp.KeepAlive = False
        Ftp.UseBinary = True
        Ftp.Method = WebRequestMethods.Ftp.DownloadFile
        Try
            Using FTPWEBresponse As FtpWebResponse = Ftp.GetResponse()
                Using resStream As Stream = FTPWEBresponse.GetResponseStream()
                    Using ARCH As FileStream = New FileStream(LocalFile, FileMode.Create)

                        Dim bytes(2047) As Byte
                        Dim conteo As Integer = 0
                        Do
                            ' The loop stops when the stream is exhausted or a handler sets
                            ' cancelar; a cancelled download leaves a partial local file.
                            conteo = resStream.Read(bytes, 0, bytes.Length)
                            ARCH.Write(bytes, 0, conteo)
                            ' Lets the UI process pending input between chunks, so a cancel
                            ' control can respond while the download runs.
                            Application.DoEvents()

                            RaiseEvent Progreso(cancelar)
                        Loop While Not cancelar AndAlso conteo <> 0

                        resStream.Close()
                        ARCH.Flush()
                        ARCH.Close()
                    End Using
                    resStream.Close()
                End Using
                FTPWEBresponse.Close()
            End Using
        Catch ex As Exception
            ' Errors are shown in a message box rather than returned to the caller.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
