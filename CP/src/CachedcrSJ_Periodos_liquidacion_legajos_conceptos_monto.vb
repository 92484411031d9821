' Supplies the Crystal report cache with one report type and its settings. The properties report
' constant values, and their setters throw away assignments. CreateReport is the only method that
' creates anything; it returns a new report each time. GetCustomizedCacheKey never contributes a
' key. The class holds no fields, so instances are interchangeable.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedcrSJ_Periodos_liquidacion_legajos_conceptos_monto
    Inherits Component
    Implements ICachedReport
    
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always true: this report is declared cacheable, and the empty setter prevents
            ' overriding that.
            Return true
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always false, whatever is assigned to the property.
            Return false
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Uses the shared default timeout constant instead of a value set on this instance.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rptDoc As crSJ_Periodos_liquidacion_legajos_conceptos_monto
        rptDoc = New crSJ_Periodos_liquidacion_legajos_conceptos_monto
        ' The fresh report is given this component's Site, which is Nothing when the component has
        ' not been placed in a container.
        rptDoc.Site = Me.Site
        Return rptDoc
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' Nothing is returned, so this component adds no request-specific cache key.
        key = Nothing
        Return key
    End Function
End Class
