' Adapts one Crystal report class to the ICachedReport contract. The cache reads three constant
' settings: caching on, logon sharing off and the default timeout. It then calls CreateReport for
' each new instance. The per-request key hook always yields Nothing. The setters discard values,
' so these settings cannot be altered at run time.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedcrSJ_Periodos_liquidacion_legajos_conceptos_incluir
    Inherits Component
    Implements ICachedReport
    
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' The caching flag stays true regardless of what is assigned to the property.
            Return true
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Constant false; any value assigned through the setter is lost.
            Return false
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The timeout is read from the shared constant on every get rather than stored per
            ' instance.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property
    
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rptDoc As crSJ_Periodos_liquidacion_legajos_conceptos_incluir
        rptDoc = New crSJ_Periodos_liquidacion_legajos_conceptos_incluir
        ' Every request gets a separate report object carrying this component's Site, which is
        ' Nothing if the component is unsited.
        rptDoc.Site = Me.Site
        Return rptDoc
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String
        ' The key is deliberately left as Nothing for every request.
        key = Nothing
        Return key
    End Function
End Class
