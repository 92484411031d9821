Imports System.IO
Imports System.Xml

''' <summary>
''' Configuration of this installation: SQL Server location and login, subscriber number and
''' licence, hardware-key settings, web-service URLs, update notices and proxy. Kept in
''' PATH_ACTUAL\CONFIGURACION.XML, beside the per-CUIT files of oConfiguracionLocalCUIT. Init must
''' run before any other member; setters change only the document until Grabar.
''' </summary>
Public Class oConfiguracionLocal

  ' configuration xml
  Public Shared PATH_CONFIGURACION_XML As String
  ''' <summary>
  ''' The document every property below reads and writes; it stays Nothing until Init runs, so
  ''' touching any property or Grabar earlier fails with a NullReferenceException.
  ''' </summary>
  Public Shared XmlConfiguracion As XmlDocument

  ''' <summary>
  ''' Every key starts empty except the two web-service URLs, INFORMAR_ACTUALIZACION_DISPONIBLE
  ''' ("False") and TOOLTIP ("1"). LI_TIPO_VALIDACION_DOCUMENTOS_AFIP is not in the template, so its
  ''' element appears only when its setter first runs.
  ''' </summary>
  Private Shared plantilla As String = _
                       "<CONFIGURACION>" & _
                        "<VERSION>1</VERSION>" & _
                        "<SERVIDOR_SQLSERVER></SERVIDOR_SQLSERVER>" & _
                        "<INSTANCIA_SQLSERVER></INSTANCIA_SQLSERVER>" & _
                        "<NOMBRE_BASE_DATOS></NOMBRE_BASE_DATOS>" & _
                        "<LOGIN_NAME_SQLSERVER></LOGIN_NAME_SQLSERVER>" & _
                        "<PASSWORD_SQLSERVER></PASSWORD_SQLSERVER>" & _
                        "<NUMERO_ABONADO></NUMERO_ABONADO>" & _
                        "<LICENCIA_FINGERPRINT></LICENCIA_FINGERPRINT>" & _
                        "<HARDKEY_CONEXION></HARDKEY_CONEXION>" & _
                        "<HARDKEY_IP></HARDKEY_IP>" & _
                        "<HARDKEY_AUTODESCONEXION></HARDKEY_AUTODESCONEXION>" & _
                        "<HARDKEY_REINTENTOSRED></HARDKEY_REINTENTOSRED>" & _
                        "<HARDKEY_TIMEOUT></HARDKEY_TIMEOUT>" & _
                        "<HARDKEY_WATCHDOGS></HARDKEY_WATCHDOGS>" & _
                        "<wsLLAVES>http://www.vendor.example/wsLLAVES/TABLA_LLAVES.asmx</wsLLAVES>" & _
                        "<wsVERSION>http://www.vendor.example/wsVERSION/VERSIONES.asmx</wsVERSION>" & _
                        "<INFORMAR_ACTUALIZACION_DISPONIBLE>False</INFORMAR_ACTUALIZACION_DISPONIBLE>" & _
                        "<VERSION_ACTUALIZACION_INFORMADA></VERSION_ACTUALIZACION_INFORMADA>" & _
                        "<NOVEDADES_VERSION></NOVEDADES_VERSION>" & _
                        "<TOOLTIP>1</TOOLTIP>" & _
                        "<PROXY_URI></PROXY_URI>" & _
                        "<PROXY_USER></PROXY_USER>" & _
                        "<PROXY_PASSWORD></PROXY_PASSWORD>" & _
                       "</CONFIGURACION>"

  ''' <summary>
  ''' Reads PATH_ACTUAL\CONFIGURACION.XML, or writes it from the template when it does not exist.
  ''' </summary>
  Public Shared Sub Init()

    ' PATH_ACTUAL is read as it stands at this moment, so it must be set before Init; an empty
    ' PATH_ACTUAL yields "\CONFIGURACION.XML", the root of the current drive.
    PATH_CONFIGURACION_XML = oConfiguracionPATHs.PATH_ACTUAL & "\" & "CONFIGURACION.XML"
    XmlConfiguracion = New XmlDocument

    ' On first run the template is loaded and written out at once, so the file exists on disk
    ' after Init even if no setter or Grabar call follows.
    If Not System.IO.File.Exists(PATH_CONFIGURACION_XML) Then
      XmlConfiguracion.LoadXml(plantilla)
      Grabar()
    Else
      ' The file is opened read-only and shared for reading, and the stream is disposed right
      ' after Load, so the file is not held open between calls; malformed XML makes Load throw to
      ' the caller.
      Using fs As FileStream = New FileStream(PATH_CONFIGURACION_XML, FileMode.Open, FileAccess.Read, FileShare.Read)
        XmlConfiguracion.Load(fs)
      End Using
    End If

  End Sub

  Public Shared Sub Grabar()
    ' FileMode.Create truncates an existing file, so the whole in-memory document replaces it;
    ' FileShare.None keeps other processes from opening it during the write.
    Using fs As FileStream = New FileStream(PATH_CONFIGURACION_XML, FileMode.Create, FileAccess.Write, FileShare.None)
      XmlConfiguracion.Save(fs)
    End Using
  End Sub

  ''' <summary>
  ''' A key missing from the file reads as an empty text and is added on the first write.
  ''' </summary>
  Private Shared Property Dato(nombre As String) As String
    Get
      ' The name is used as an XPath step after "//", so the first element with that name anywhere
      ' in the document is found; nombre must be a valid element name or SelectSingleNode throws.
      Dim nodo As XmlNode = XmlConfiguracion.SelectSingleNode("//" & nombre)
      If nodo Is Nothing Then Return ""
      Return nodo.InnerText
    End Get
    Set(value As String)
      Dim nodo As XmlNode = XmlConfiguracion.SelectSingleNode("//" & nombre)
      ' A missing key is appended as the last child of the root element and given the value below,
      ' so the getter finds it on the next read.
      If nodo Is Nothing Then nodo = XmlConfiguracion.DocumentElement.AppendChild(XmlConfiguracion.CreateElement(nombre))
      nodo.InnerText = value
    End Set
  End Property

  ''' <summary>
  ''' An empty or non-numeric text reads as 0.
  ''' </summary>
  Private Shared Function DatoEntero(nombre As String) As Integer
    Dim valor As Integer
    ' TryParse leaves valor at 0 when it fails: "30" gives 30, while "" or "abc" give 0, so a zero
    ' stored value and a broken one read the same.
    Integer.TryParse(Dato(nombre), valor)
    Return valor
  End Function

  ''' <summary>
  ''' Each property maps to the element of the same name through Dato, so the key text, not the
  ''' property name, links it to files already saved; changing a key makes old values read as empty.
  ''' </summary>
  Public Shared Property SERVIDOR_SQLSERVER As String
    Get
      Return Dato("SERVIDOR_SQLSERVER")
    End Get
    Set(value As String)
      Dato("SERVIDOR_SQLSERVER") = value
    End Set
  End Property

  Public Shared Property INSTANCIA_SQLSERVER As String
    Get
      Return Dato("INSTANCIA_SQLSERVER")
    End Get
    Set(value As String)
      Dato("INSTANCIA_SQLSERVER") = value
    End Set
  End Property

  Public Shared Property NOMBRE_BASE_DATOS As String
    Get
      Return Dato("NOMBRE_BASE_DATOS")
    End Get
    Set(value As String)
      Dato("NOMBRE_BASE_DATOS") = value
    End Set
  End Property

  Public Shared Property LOGIN_NAME_SQLSERVER As String
    Get
      Return Dato("LOGIN_NAME_SQLSERVER")
    End Get
    Set(value As String)
      Dato("LOGIN_NAME_SQLSERVER") = value
    End Set
  End Property

  Public Shared Property PASSWORD_SQLSERVER As String
    Get
      Return Dato("PASSWORD_SQLSERVER")
    End Get
    Set(value As String)
      Dato("PASSWORD_SQLSERVER") = value
    End Set
  End Property

  Public Shared Property NUMERO_ABONADO As String
    Get
      Return Dato("NUMERO_ABONADO")
    End Get
    Set(value As String)
      Dato("NUMERO_ABONADO") = value
    End Set
  End Property

  ''' <summary>
  ''' The DES-encrypted expiry date, subscriber number and PC fingerprint.
  ''' </summary>
  Public Shared Property LICENCIA_FINGERPRINT As String
    Get
      Return Dato("LICENCIA_FINGERPRINT")
    End Get
    Set(value As String)
      Dato("LICENCIA_FINGERPRINT") = value
    End Set
  End Property

  ''' <summary>
  ''' "LOCAL", "LAN" or "IP"; empty until the key location is configured.
  ''' </summary>
  Public Shared Property HARDKEY_CONEXION As String
    Get
      Return Dato("HARDKEY_CONEXION")
    End Get
    Set(value As String)
      Dato("HARDKEY_CONEXION") = value
    End Set
  End Property

  Public Shared Property HARDKEY_IP As String
    Get
      Return Dato("HARDKEY_IP")
    End Get
    Set(value As String)
      Dato("HARDKEY_IP") = value
    End Set
  End Property

  Public Shared Property HARDKEY_AUTODESCONEXION As Integer
    Get
      Return DatoEntero("HARDKEY_AUTODESCONEXION")
    End Get
    Set(value As Integer)
      ' The integer setters store value.ToString, which DatoEntero parses back: 5 is written as
      ' "5" and read as 5.
      Dato("HARDKEY_AUTODESCONEXION") = value.ToString
    End Set
  End Property

  Public Shared Property HARDKEY_REINTENTOSRED As Integer
    Get
      Return DatoEntero("HARDKEY_REINTENTOSRED")
    End Get
    Set(value As Integer)
      Dato("HARDKEY_REINTENTOSRED") = value.ToString
    End Set
  End Property

  Public Shared Property HARDKEY_TIMEOUT As Integer
    Get
      Return DatoEntero("HARDKEY_TIMEOUT")
    End Get
    Set(value As Integer)
      Dato("HARDKEY_TIMEOUT") = value.ToString
    End Set
  End Property

  Public Shared Property HARDKEY_WATCHDOGS As Integer
    Get
      Return DatoEntero("HARDKEY_WATCHDOGS")
    End Get
    Set(value As Integer)
      Dato("HARDKEY_WATCHDOGS") = value.ToString
    End Set
  End Property

  ''' <summary>
  ''' URL of the licence web service.
  ''' </summary>
  Public Shared Property wsLLAVES As String
    Get
      ' Dato does not consult the template, so a file that lacks this element reads it as empty
      ' rather than as the template URL.
      Return Dato("wsLLAVES")
    End Get
    Set(value As String)
      Dato("wsLLAVES") = value
    End Set
  End Property

  ''' <summary>
  ''' URL of the versions web service.
  ''' </summary>
  Public Shared Property wsVERSION As String
    Get
      Return Dato("wsVERSION")
    End Get
    Set(value As String)
      Dato("wsVERSION") = value
    End Set
  End Property

  Public Shared Property INFORMAR_ACTUALIZACION_DISPONIBLE As Boolean
    Get
      ' Only text equal to Boolean.TrueString, the form the setter writes, reads as True; a
      ' missing or empty element reads as False.
      Return Dato("INFORMAR_ACTUALIZACION_DISPONIBLE") = Boolean.TrueString
    End Get
    Set(value As Boolean)
      Dato("INFORMAR_ACTUALIZACION_DISPONIBLE") = value.ToString
    End Set
  End Property

  Public Shared Property VERSION_ACTUALIZACION_INFORMADA As String
    Get
      Return Dato("VERSION_ACTUALIZACION_INFORMADA")
    End Get
    Set(value As String)
      Dato("VERSION_ACTUALIZACION_INFORMADA") = value
    End Set
  End Property

  Public Shared Property NOVEDADES_VERSION As String
    Get
      Return Dato("NOVEDADES_VERSION")
    End Get
    Set(value As String)
      Dato("NOVEDADES_VERSION") = value
    End Set
  End Property

  ''' <summary>
  ''' 1 shows the tooltips of the forms.
  ''' </summary>
  Public Shared Property TOOLTIP As Integer
    Get
      ' Any value other than 1 is possible here, including 0 from an empty or non-numeric element.
      Return DatoEntero("TOOLTIP")
    End Get
    Set(value As Integer)
      Dato("TOOLTIP") = value.ToString
    End Set
  End Property

  Public Shared Property PROXY_URI As String
    Get
      Return Dato("PROXY_URI")
    End Get
    Set(value As String)
      Dato("PROXY_URI") = value
    End Set
  End Property

  Public Shared Property PROXY_USER As String
    Get
      Return Dato("PROXY_USER")
    End Get
    Set(value As String)
      Dato("PROXY_USER") = value
    End Set
  End Property

  Public Shared Property PROXY_PASSWORD As String
    Get
      Return Dato("PROXY_PASSWORD")
    End Get
    Set(value As String)
      Dato("PROXY_PASSWORD") = value
    End Set
  End Property

  ''' <summary>
  ''' The TIPO of LI_TIPOS_VALIDACION_DOCUMENTOS_AFIP; a missing key reads as Preguntar.
  ''' </summary>
  Public Shared Property LI_TIPO_VALIDACION_DOCUMENTOS_AFIP As mLI_TIPOS.TiposLIValidacionDocumentosAFIPENUM
    Get
      ' DatoEntero turns a missing or non-numeric element into 0 before the cast, so whatever
      ' member has the value 0 is what such a file yields.
      Return CType(DatoEntero("LI_TIPO_VALIDACION_DOCUMENTOS_AFIP"), mLI_TIPOS.TiposLIValidacionDocumentosAFIPENUM)
    End Get
    Set(value As mLI_TIPOS.TiposLIValidacionDocumentosAFIPENUM)
      ' The value is stored through CByte, so an enum value outside 0 to 255 throws an
      ' OverflowException before the document changes.
      Dato("LI_TIPO_VALIDACION_DOCUMENTOS_AFIP") = CByte(value).ToString
    End Set
  End Property

End Class
