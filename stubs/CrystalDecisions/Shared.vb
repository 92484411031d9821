' Stand-in for CrystalDecisions.Shared (Crystal Reports runtime): the option, connection and
' parameter types the program passes to its reports. Only the members the program uses.
Namespace CrystalDecisions.Shared

    Public Interface IParameterField
        ReadOnly Property Name As String
    End Interface

    Public Interface IConnectionInfo
        Sub SetConnection(ByVal server As String, ByVal database As String, ByVal useIntegratedSecurity As Boolean)
        Sub SetLogon(ByVal user As String, ByVal password As String)
    End Interface

    ''' <summary>Request handed to a cached report to build its cache key.</summary>
    Public Class RequestContext
    End Class

    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

    Public Enum PaperOrientation
        Portrait = 1
        Landscape = 2
    End Enum

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

End Namespace
