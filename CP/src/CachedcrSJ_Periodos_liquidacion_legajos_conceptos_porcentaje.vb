' Registers one Crystal report type with the engine's report cache through ICachedReport. Three
' read-only settings answer the cache's questions: cacheable, no shared logon info, and the
' default timeout. CreateReport returns a freshly constructed report each time.
' GetCustomizedCacheKey gives Nothing for every request. The setters are empty, so the values
' never change.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedcrSJ_Periodos_liquidacion_legajos_conceptos_porcentaje
    Inherits Component
    Implements ICachedReport
    
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Returns true on every get; the empty setter ignores assignments, so caching stays
            ' enabled.
            Return true
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Returns false on every get; any assignment is dropped.
            Return false
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rptDoc As crSJ_Periodos_liquidacion_legajos_conceptos_porcentaje
        rptDoc = New crSJ_Periodos_liquidacion_legajos_conceptos_porcentaje
        ' Each call builds a new report and passes it this component's Site, so the report is
        ' unsited whenever this component is.
        rptDoc.Site = Me.Site
        Return rptDoc
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' The key stays Nothing, so no request ever receives a customized cache key from this
        ' component.
        key = Nothing
        Return key
    End Function
End Class
