Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' Returning Nothing adds no request-specific part to this report's cache key.
''' </summary>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcListados_movimientos_ddjj_iibb_percepciones_sufridas
    Inherits Component
    Implements ICachedReport
    Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
      
        Return Nothing

    End Function

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt = New cListados_movimientos_ddjj_iibb_percepciones_sufridas()
        ' The new report takes this component's Site, so both sit in the same container.
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' The setter discards its value, so the report is always cacheable unless a subclass overrides
    ''' this property.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' This is fixed at False in the same way: database logon info is not shared between
            ' cached instances, and any assignment is ignored.
            Return False
        End Get
        Set
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The timeout always comes from the shared default constant, and assigned values are
            ' dropped.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property

End Class
