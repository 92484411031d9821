' Exposes the crMovimientosLegajosDiasTrabajados report through ICachedReport. A caching report
' source asks this component for a fresh ReportDocument via CreateReport and reads its caching
' settings from the properties here.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrMovimientosLegajosDiasTrabajados
    Inherits Component
    Implements ICachedReport


    ''' <summary>
    ''' The getter is fixed at True and the setter discards its value, so assignments never change
    ''' cacheability.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable

        Get
            Return True
        End Get


        Set(value As Boolean)

        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo

        Get
            Return False
        End Get


        Set(value As Boolean)

        End Set
    End Property


    ''' <summary>
    ''' Always returns the shared DEFAULT_TIMEOUT, and any assigned value is ignored.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut

        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT

        End Get


        Set(value As TimeSpan)

        End Set
    End Property


    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport


        Dim rpt As New crMovimientosLegajosDiasTrabajados
        ' Passes this component's Site to the new report so it sits in the same container.
        rpt.Site = Me.Site

        Return rpt


    End Function


    ''' <summary>
    ''' Returning Nothing means no request-specific cache key is supplied.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey

        Return Nothing

    End Function

End Class
