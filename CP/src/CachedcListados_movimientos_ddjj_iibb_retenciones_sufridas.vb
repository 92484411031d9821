' Wraps the report class so Crystal Reports can cache its instances: the cache reads the fixed
' settings here, calls CreateReport to build a fresh report when it needs one, and asks for a
' custom cache key. Every setter ignores its value, so these settings change only by overriding
' the properties in a subclass.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcListados_movimientos_ddjj_iibb_retenciones_sufridas
    Inherits Component
    Implements ICachedReport

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As cListados_movimientos_ddjj_iibb_retenciones_sufridas
        rpt = New cListados_movimientos_ddjj_iibb_retenciones_sufridas
        ' Passes this component's own site to the new report so both belong to the same container.
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returning Nothing supplies no custom key, so no report variations are told apart here.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'The key should be unique for every variation of the report
        Return Nothing
    End Function

End Class
