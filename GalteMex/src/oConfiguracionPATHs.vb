' Keeps a list of folder paths in PATH_CONFIGURACION.XML under PATH_ARCHIVOS_DE_PROGRAMA, through
' one shared XmlDocument and its file path. Init must run first, since VERSION, PATHS and Grabar
' all use that shared document. When the file is absent, Init builds it from the template. When
' the PATHS list is empty, Init seeds a default path. When the file is older, Init moves its
' single top-level PATH into a PATHS container. The setters change only the in-memory document,
' and Grabar writes it to disk.
Imports System.IO
Imports System.Xml

Public Class oConfiguracionPATHs
    ''' <summary>
    ''' Template for a new file: version 2 with one empty PATH, which Init replaces with the default
    ''' entry before saving.
    ''' </summary>
    Private Shared plantilla As String = "<CONFIGURACION>" & vbCrLf &
                                          "<VERSION>2</VERSION>" & vbCrLf &
                                          "<PATHS>" & vbCrLf &
                                          "<PATH></PATH>" & vbCrLf &
                                          "</PATHS>" & vbCrLf &
                                          "</CONFIGURACION>"
    Private Shared xmlDoc As XmlDocument
    Private Shared PathXml As String

    Public Shared PATH_ACTUAL As String = ""

    Public Shared Sub Init()
        xmlDoc = New System.Xml.XmlDocument()
        PathXml = PATH_ARCHIVOS_DE_PROGRAMA & "\PATH_CONFIGURACION.XML"

        If File.Exists(PathXml) Then
            xmlDoc.Load(PathXml)

            ' AndAlso keeps the PATHS getter from running on an older file, where //PATHS is
            ' missing and the getter would dereference Nothing.
            If xmlDoc.SelectSingleNode("//PATHS") IsNot Nothing AndAlso PATHS.Count = 0 Then
                Dim lista As New List(Of String)

                lista.Add("C:\Melrilia Contadores Publicos (CP)")

                PATHS = lista
                Grabar()
            End If
        Else
            xmlDoc.LoadXml(plantilla)

            Dim lista As New List(Of String)
            lista.Add("C:\Melrilia Contadores Publicos (CP)")
            PATHS = lista
            Grabar()
        End If


        If VERSION < 2 Then
            Dim viejo_path As String = xmlDoc.SelectSingleNode("//PATH").InnerText
            ' RemoveChild works here only because the old PATH sits directly under CONFIGURACION.
            xmlDoc.SelectSingleNode("CONFIGURACION").RemoveChild(xmlDoc.SelectSingleNode("//PATH"))
            xmlDoc.SelectSingleNode("CONFIGURACION").AppendChild(xmlDoc.CreateElement("PATHS")).AppendChild(xmlDoc.CreateElement("PATH")).AppendChild(xmlDoc.CreateTextNode(viejo_path))

            VERSION = 2
            Grabar()
        End If

    End Sub

    Public Shared Sub Grabar()
        xmlDoc.Save(PathXml)
    End Sub

    Public Shared Property VERSION() As Integer
        Get
            Return Integer.Parse(xmlDoc.SelectSingleNode("//VERSION").InnerText)
        End Get
        Set(ByVal value As Integer)
            xmlDoc.SelectSingleNode("//VERSION").InnerText = value.ToString
        End Set
    End Property


    ''' <summary>
    ''' The getter builds a new list on each call, so editing that list changes nothing; assign it
    ''' back and call Grabar to keep changes.
    ''' </summary>
    Public Shared Property PATHS() As List(Of String)
        Get

            Dim lista As New List(Of String)

            Dim node_paths As XmlNode = xmlDoc.SelectSingleNode("//PATHS")
            For i As Integer = 0 To node_paths.ChildNodes.Count - 1
                lista.Add(node_paths.ChildNodes(i).InnerText)
            Next

            Return lista

        End Get
        Set(ByVal value As List(Of String))
            Dim node_paths As XmlNode = xmlDoc.SelectSingleNode("//PATHS")
            node_paths.RemoveAll()

            For Each valor As String In value
                Dim elem As XmlElement = xmlDoc.CreateElement("PATH")
                elem.AppendChild(xmlDoc.CreateTextNode(valor))
                node_paths.AppendChild(elem)
            Next

        End Set

    End Property

End Class
