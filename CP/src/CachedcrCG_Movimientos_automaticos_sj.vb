''' <summary>
''' Gives Crystal Reports a cacheable report source for crCG_Movimientos_automaticos_sj. The engine
''' reads the cache settings, calls CreateReport to build a new report document, and calls
''' GetCustomizedCacheKey for a per-request key. Every setting is fixed: each getter returns a
''' constant, and each setter throws away the value it is given.
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrCG_Movimientos_automaticos_sj
    Inherits Global.System.ComponentModel.Component
    Implements Global.CrystalDecisions.ReportSource.ICachedReport
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("CrystalDecisions", "14.0.2000.0")>  _
    Public Overridable Property IsCacheable As Boolean Implements Global.CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' The setter is empty, so assigning False has no effect and the report always counts
            ' as cacheable.
            Return true
        End Get
        Set
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("CrystalDecisions", "14.0.2000.0")>  _
    Public Overridable Property ShareDBLogonInfo As Boolean Implements Global.CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' This stays False whatever is assigned, so database logon details are not marked for
            ' sharing.
            Return false
        End Get
        Set
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("CrystalDecisions", "14.0.2000.0")>  _
    Public Overridable Property CacheTimeOut As Global.System.TimeSpan Implements Global.CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' This uses the library's default timeout constant, and assigned values are ignored.
            Return Global.CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Function CreateReport() As Global.CrystalDecisions.CrystalReports.Engine.ReportDocument Implements Global.CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As crCG_Movimientos_automaticos_sj = New crCG_Movimientos_automaticos_sj
        ' The new report gets this component's Site, so it sits in the same container as its
        ' source.
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(request As Global.CrystalDecisions.Shared.RequestContext) As String Implements Global.CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The key is never set, so no request data affects it.
        Dim key As String = Nothing
        
        Return key
    End Function
    
End Class
