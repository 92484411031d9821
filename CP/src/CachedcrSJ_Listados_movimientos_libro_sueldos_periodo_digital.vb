' Serves crSJ_Listados_movimientos_libro_sueldos_periodo_digital through the ICachedReport
' contract. A caching report source calls CreateReport for each new document and consults the
' properties here, which return constants whatever is assigned to them.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrSJ_Listados_movimientos_libro_sueldos_periodo_digital
    Inherits Component
    Implements ICachedReport


    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable

        Get
            Return True
        End Get


        Set(value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Fixed at False, and the empty setter means callers cannot turn logon sharing on.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo

        Get
            Return False
        End Get


        Set(value As Boolean)

        End Set
    End Property


    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut

        Get
            ' The timeout comes from CachedReportConstants, so it matches the other cached report
            ' wrapper that uses the same constant.
            Return CachedReportConstants.DEFAULT_TIMEOUT

        End Get


        Set(value As TimeSpan)

        End Set
    End Property


    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport


        Dim rpt As New crSJ_Listados_movimientos_libro_sueldos_periodo_digital
        ' Copying Site gives the new report the same container as this component.
        rpt.Site = Me.Site

        Return rpt


    End Function


    Public Overridable Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey

        ' No custom key is built from the request.
        Return Nothing

    End Function

End Class
