''' <summary>
''' Stand-in for the vendor's version service wsVERSION (VERSIONES), for the CP operations the program calls. It
''' answers from version.xml: latest version and its date, the news of the versions after the installed one, and
''' where the setup file is served over FTP.
''' </summary>
Public Class oVersiones
    Private Shared ReadOnly NS As XNamespace = "http://updates.example:5001"

    Public Shared Function Atender(ByVal pedido As XElement) As XElement
        Dim version As XElement = XElement.Load(Ruta("version.xml"))
        Dim operacion As String = pedido.Name.LocalName
        Dim resultado As Object
        Select Case operacion
            Case "HelloWorld" : resultado = "Hello World"
            Case "dummy" : resultado = "OK"
            Case "VersionCP" : resultado = version.@numero
            Case "FechaVersionCP" : resultado = version.@fecha & "T00:00:00"
            Case "ResumenVersionCP" : resultado = String.Join(vbCrLf, version.<novedad>.Select(Function(n) n.Value))
            Case "ResumenVersionCPPreciso"
                Dim instalada As String = Valor(pedido, "version_instalada")
                resultado = version.<novedad>.Where(Function(n) String.CompareOrdinal(n.@version, instalada) > 0).Select(
                    Function(n) New XElement(NS + "string", n.@version & ": " & n.Value)).ToList()
            Case "NAMEInstaladorCP" : resultado = version.@archivo
            Case "PATHTInstaladorCP" : resultado = version.@carpeta
            Case "URLInstaladores" : resultado = version.@url
            Case "USERInstaladores" : resultado = version.@usuario
            Case "PASSWORDInstaladores" : resultado = version.@password
            Case Else
                Throw New FallaSOAP("soap:Client", "Operación no disponible: " & operacion)
        End Select
        Return New XElement(NS + (operacion & "Response"), New XElement(NS + (operacion & "Result"), resultado))
    End Function

End Class
