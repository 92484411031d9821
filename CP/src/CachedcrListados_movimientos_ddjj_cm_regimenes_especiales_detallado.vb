''' <summary>
''' Supplies the Crystal Reports cached-report wrapper for
''' crListados_movimientos_ddjj_cm_regimenes_especiales_detallado, where a report source calls
''' CreateReport for a new document and reads the properties to decide caching. IsCacheable,
''' ShareDBLogonInfo and CacheTimeOut return fixed values, and their setters discard what is
''' assigned, so setting them has no effect. Because GetCustomizedCacheKey returns Nothing, the
''' cache is keyed by report name.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrListados_movimientos_ddjj_cm_regimenes_especiales_detallado
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property


    ''' <summary>
    ''' Returning False means a cached report does not share its database logon with other reports.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property


    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
        End Set
    End Property


    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim _report As crListados_movimientos_ddjj_cm_regimenes_especiales_detallado = New crListados_movimientos_ddjj_cm_regimenes_especiales_detallado
        ' Copying Site gives the new report this component's container context.
        _report.Site = Me.Site
        Return _report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The key will be used to locate the report in cache.
        ' If this function returns a null or empty string then
        ' The ReportName property will be used.
        ' By default we return a null string.
        Return Nothing
    End Function
End Class
