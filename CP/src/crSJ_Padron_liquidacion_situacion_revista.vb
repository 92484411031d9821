' Provides a typed wrapper for an embedded Crystal Reports document, together with a component
' that creates instances of it for ICachedReport consumers. The wrapper resolves the .rpt by its
' manifest name and exposes seven sections and eight parameter fields through index lookups. Its
' parameter order differs from the neighbouring reports: NOMBRE_SOFTWARE comes before
' REGISTRO_CUIT. The Cached component returns fixed settings, with cacheable True, no shared logon
' information and the default timeout, and its CreateReport builds a fresh wrapper carrying the
' component's Site. Its setters take an explicit value argument but ignore it, just as the others
' do.
Imports System.ComponentModel

Public Class crSJ_Padron_liquidacion_situacion_revista
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The base ReportClass does all the work, using the resource names below to find the document.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' This is the embedded file name. Assigned values are thrown away.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crSJ_Padron_liquidacion_situacion_revista.rpt"
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The base class always gets True here. Writes have no effect.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' This must match the manifest resource name of the embedded .rpt exactly, as the CP prefix
    ''' plus the file name. A renamed file or a changed prefix needs a matching edit here, or the
    ''' report will not load.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.crSJ_Padron_liquidacion_situacion_revista.rpt"
        End Get
        Set
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Sections are looked up by position in ReportDefinition.Sections, from 0 to 6. The mapping
    ''' only holds while the .rpt keeps the same band order.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' With the group header at index 2, the numbered names stop matching their positions after
    ''' Section3. Section4 is Sections(5) and Section5 is Sections(6).
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    ''' <summary>
    ''' The group footer is at index 4. Removing the grouping from the .rpt would push the later
    ''' lookups out of range.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    ''' <summary>
    ''' Each parameter accessor reads DataDefinition.ParameterFields at a fixed zero-based index.
    ''' Browsable(False) and Hidden keep these accessors out of the property grid and out of
    ''' serialized designer code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ANIO() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MES() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_LIQUIDACION() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CUIT_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    ''' <summary>
    ''' In this report NOMBRE_SOFTWARE is index 6, whereas the other three reports put it at 7. Code
    ''' that fills parameters by index for several of these reports must handle this order
    ''' separately.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_SOFTWARE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    ''' <summary>
    ''' REGISTRO_CUIT is index 7 here, swapped with its position in the other reports. Setting
    ''' parameters by name or through these properties avoids mixing them up.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_REGISTRO_CUIT() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

End Class
'''<summary>
'''This is a cached report source object. It is responsible for holding a cached 
'''instance of your report object, so different clients who are looking for the same
'''report don't have to generate a new copy.
'''</summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
  Public Class CachedcrSJ_Padron_liquidacion_situacion_revista
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

#Region " Constructors "

    ''' <summary>
    ''' The parameterless constructor lets the component be created by a designer or in code. There
    ''' is nothing to set up.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " ICachedReport Methods "

    ''' <summary>
    ''' This property controls whether or not the shared copy of the report should 
    ''' be used, or whether a new report object should be created.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' True lets a report source hold a shared copy rather than build a new one each time.
            ' The Value argument is ignored, so only an override can change this.
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property


    ''' <summary>
    ''' Returns False to indicate that database credentials are not shared between 
    ''' the client and the server.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' False keeps database logon details out of the shared cached copy. Assigned values
            ' are discarded.
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property


    ''' <summary>
    ''' Return the amount of time before the report expires
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The library's default timeout constant is passed through as is. An override is the
            ' only way to change it.
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Return a new instance of the report
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Each call returns a newly constructed report. Caching it is left to the caller.
        Dim rpt As New crSJ_Padron_liquidacion_situacion_revista
        ' The component's Site is copied to the new report, so a report built from a
        ' designer-hosted component shares that container. Without a site the value is Nothing.
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' The request is not inspected and Nothing is returned, so no custom key is contributed for
    ''' caching.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
#End Region

End Class
