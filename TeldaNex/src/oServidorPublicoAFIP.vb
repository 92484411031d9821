' Fetches a taxpayer by CUIT from the registry URL in application settings, then parses the JSON
' reply as a success reply or, when success is false, as an error reply.
Imports System.Net
Imports System.Runtime.Serialization.Json
Imports System.IO
Imports System.Text

Public Class oServidorPublicoAFIP

    ''' <summary>
    ''' No return type is declared, so this returns Object; callers must test whether it is
    ''' ClassContribuyenteAFIP or ClassContribuyenteAFIPErr.
    ''' </summary>
    Public Shared Function ObtenerDatosContribuyente(ByVal cuit As String)

        Dim Web As New WebClient
        Dim Respuesta As String
        Respuesta = Web.DownloadString(My.Settings.URL_SR_PERSONA_V2 & cuit)

        Dim js = New DataContractJsonSerializer(GetType(ClassContribuyenteAFIP))
        Dim info As ClassContribuyenteAFIP
        Dim err As ClassContribuyenteAFIPErr
        Using memoryStream As New MemoryStream(Encoding.Unicode.GetBytes(Respuesta))
            info = js.ReadObject(memoryStream)
        End Using
        If info.success Then
            Return info
        Else

            ' Parses the same text again because the first pass skips the error object, which only
            ' the error type declares.
            Using stream As New MemoryStream(System.Text.Encoding.Unicode.GetBytes(Respuesta))
                Dim jx = New DataContractJsonSerializer(GetType(ClassContribuyenteAFIPErr))
                err = jx.ReadObject(stream)
            End Using

            Return err
        End If


    End Function


End Class
