''' <summary>
''' Binds the embedded Crystal Reports layout CP.crReciboA4ArialNarrow8.rpt to a typed ReportClass
''' and supplies a cache-aware factory for it. crReciboA4ArialNarrow8 names the resource through
''' ResourceName and FullResourceName so the ReportClass base can load the layout. It then exposes
''' fourteen section positions and seven parameter fields as read-only properties that index the
''' loaded definition by position. CachedcrReciboA4ArialNarrow8 implements ICachedReport, builds a
''' new report on each CreateReport call and hands it its own Site. The positional properties stay
''' correct only while the .rpt keeps its current section and parameter order.
''' </summary>
Public Class crReciboA4ArialNarrow8
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Adds nothing to the ReportClass base constructor; the layout is not passed in but found
    ''' later through the resource-name properties below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Short name of the embedded layout file. The setter discards the value, so assigning another
    ''' name leaves the report bound to this file.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crReciboA4ArialNarrow8.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True for the base class to read; the empty setter means no caller can switch it
    ''' off.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Namespace-qualified name under which the .rpt is embedded in the assembly, which the
    ''' ReportClass base uses to locate the layout. If the project's embedded resource is renamed or
    ''' moved without updating this string, the layout cannot be found. Writes are ignored.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.crReciboA4ArialNarrow8.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Both attributes hide the property from the property grid and keep the designer from writing
    ''' it into generated code. Each section property returns the entry at a fixed position of
    ''' ReportDefinition.Sections, so the result depends on section order in the .rpt, not on the
    ''' section's name.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 0 is the first section. The properties in this class cover positions 0
            ' through 13, so the layout must hold at least fourteen sections for all of them to
            ' resolve.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group header suffixes do not follow position: GroupHeaderSection1 is 2,
            ' GroupHeaderSection4 is 3, GroupHeaderSection2 is 4 and GroupHeaderSection5 is 5.
            ' Choose a section by its property, never by counting suffixes.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection4() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection2() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section3 sits at position 6, after the last group header and before the first group
            ' footer.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group footers fill positions 7 to 11 in the suffix order 5, 6, 2, 4, 1. A footer
            ' suffix matches no header position, and GroupFooterSection6 has no header property
            ' with the same suffix in this class.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection6() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection2() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection4() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupFooterSection1 is the last footer, position 11, so it is the outermost footer
            ' before Section4 and Section5.
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section4 and Section5 take the final positions 12 and 13. Inserting or deleting a
            ' section in the .rpt shifts every later index, so these getters would then return a
            ' different section or fail to resolve.
            Return Me.ReportDefinition.Sections(12)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(13)
        End Get
    End Property

    ''' <summary>
    ''' Parameter properties index DataDefinition.ParameterFields by position 0 to 6, using the same
    ''' positional scheme as the sections. Callers reach a field through its property name and need
    ''' not know its index.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As Global.CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_CUIT_EMPRESA() As Global.CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As Global.CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_PATH_FIRMA() As Global.CrystalDecisions.Shared.IParameterField
        Get
            ' Position 3. The value set here is passed into the report like any other parameter;
            ' the class neither checks nor resolves it.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_LEYENDA2() As Global.CrystalDecisions.Shared.IParameterField
        Get
            ' In this class LEYENDA2 comes before LEYENDA1, at positions 4 and 5.
            ' crReciboOFICIOArialNarrow8 swaps them, so code that addresses these fields by index
            ' rather than by property works for only one of the two orders.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_LEYENDA1() As Global.CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_LOCALIDAD_EMPRESA() As Global.CrystalDecisions.Shared.IParameterField
        Get
            ' Position 6 is the highest parameter index used; the class exposes seven parameter
            ' fields in all.
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property
End Class

''' <summary>
''' Lets a report cache or viewer host create crReciboA4ArialNarrow8 instances through
''' ICachedReport. Each setter in this class discards its value, so the caching settings are fixed
''' by the getters. The toolbox bitmap is the report.bmp resource taken from the assembly that holds
''' ExportOptions.
''' </summary>
<Global.System.Drawing.ToolboxBitmap(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedcrReciboA4ArialNarrow8
    Inherits Global.System.ComponentModel.Component
    Implements Global.CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Sets no state. Site comes from Component and is assigned when a container hosts this
    ''' component, which CreateReport depends on.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Always True, so the cache is told it may keep and reuse created reports.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements Global.CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always False, so this source reports that database logon information is not to be shared.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements Global.CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Passes through the library's DEFAULT_TIMEOUT constant rather than a timeout of its own.
    ''' Changing how long reports stay cached means changing this getter, since writes are dropped.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As Global.System.TimeSpan Implements Global.CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return Global.CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(value As Global.System.TimeSpan)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Builds a new report on every call and keeps no reference to it, so the caller holds the only
    ''' reference to the returned document.
    ''' </summary>
    Public Overridable Function CreateReport() As Global.CrystalDecisions.CrystalReports.Engine.ReportDocument Implements Global.CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As crReciboA4ArialNarrow8 = New crReciboA4ArialNarrow8()
        ' Copying Site places the report in the same container context as this component. When the
        ' component is unsited, Site is Nothing and the report stays unsited too.
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Ignores the RequestContext and returns Nothing for every request, so this class contributes
    ''' no request-specific part to the cache key.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As  _
     Global.CrystalDecisions.Shared.RequestContext) As String Implements Global.CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function
End Class
