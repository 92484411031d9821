' Wraps the crListados_movimientos_legajos_conceptos report in a component that Crystal Reports
' caching can use. CreateReport builds a fresh report instance and hands it this component's Site.
' Each setter discards its value, so the getters always report cacheable, no shared logon info and
' the default timeout.
Imports System.ComponentModel
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.[Shared]

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(Global.CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class CachedcrListados_movimientos_legajos_conceptos 
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT

        End Get
        Set(ByVal value As TimeSpan)

        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rptDoc As ReportDocument

        Dim Report As New crListados_movimientos_legajos_conceptos()
        rptDoc = Report
        ' Copying Site gives the new report the same container as this component.
        rptDoc.Site = Me.Site

        Return rptDoc
    End Function


    ''' <summary>
    ''' Always returns Nothing and never reads request, so no request-specific key is produced.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String

        key = Nothing

        Return key

    End Function
End Class
