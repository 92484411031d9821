''' <summary>
''' Binds the embedded layout CP.crReciboOFICIOArialNarrow8.rpt to a typed ReportClass and supplies
''' an ICachedReport factory for it. crReciboOFICIOArialNarrow8 passes the resource names to the
''' ReportClass base and exposes twelve section positions and seven parameter fields through
''' read-only properties indexed by position. CachedcrReciboOFICIOArialNarrow8 creates a new report
''' on each CreateReport call, sets the report's Site from its own, and returns constant caching
''' settings. Its parameter order differs from the other two receipt classes in the positions of
''' LEYENDA1 and LEYENDA2.
''' </summary>
Public Class crReciboOFICIOArialNarrow8
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Defers wholly to the ReportClass constructor; the layout is chosen by the resource-name
    ''' overrides, not by arguments.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Short name of the embedded layout; the setter drops any value, so this name cannot be
    ''' changed at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crReciboOFICIOArialNarrow8.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True for the base class, with an empty setter that ignores assignments.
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
    ''' Full manifest name the base class uses to load the .rpt from the assembly. A renamed
    ''' resource or changed namespace leaves this string stale and the layout unreachable.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.crReciboOFICIOArialNarrow8.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Kept off the property grid and out of designer-generated code. Every section getter below
    ''' returns ReportDefinition.Sections at a hard-coded position, so it follows the .rpt's section
    ''' order.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The section positions used here are 0 to 11, the same twelve as
            ' crReciboOFICIOArial7.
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
            ' Group headers with suffixes 1, 4 and 5 sit at positions 2, 3 and 4. The suffix says
            ' nothing about the position.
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
    Public ReadOnly Property GroupHeaderSection5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section3 is at position 5, between the group headers and the group footers.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Footers occupy positions 6 through 9 in the suffix order 5, 3, 4, 1. A maintainer
            ' reordering groups in the .rpt must re-check each of these indexes.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection3() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection4() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' GroupFooterSection1 is the last footer, at position 9.
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section4 and Section5 use the closing positions 10 and 11. A section inserted
            ' earlier in the layout shifts both and makes these getters return another section or
            ' fail.
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(11)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As Global.CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter getters read DataDefinition.ParameterFields at positions 0 to 6. The first
            ' four match the other receipt classes: 0, 1, 2 and 3.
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
            ' Position 3. The class hands this parameter to the report without inspecting its
            ' value.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_LEYENDA1() As Global.CrystalDecisions.Shared.IParameterField
        Get
            ' Here LEYENDA1 is at position 4 and LEYENDA2 at 5, the opposite of
            ' crReciboA4ArialNarrow8 and crReciboOFICIOArial7. Setting these fields by index
            ' instead of by property would swap the two texts on one of the layouts.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_LEYENDA2() As Global.CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility( _
        Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_LOCALIDAD_EMPRESA() As Global.CrystalDecisions.Shared.IParameterField
        Get
            ' Position 6 is the last parameter index, so this class exposes seven parameter
            ' fields.
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property
End Class

''' <summary>
''' Lets a report cache or viewer create crReciboOFICIOArialNarrow8 instances through ICachedReport.
''' All setters ignore their values, so the getters alone decide caching. The toolbox image is the
''' report.bmp resource in the assembly that holds ExportOptions.
''' </summary>
<Global.System.Drawing.ToolboxBitmap(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedcrReciboOFICIOArialNarrow8
    Inherits Global.System.ComponentModel.Component
    Implements Global.CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Sets up nothing; Site is inherited from Component and filled in only when a container hosts
    ''' the component.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Always True, so the cache may hold and reuse reports produced here.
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
    ''' Always False; this source does not request shared database logon information between
    ''' reports.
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
    ''' Defers to the library constant DEFAULT_TIMEOUT, and since writes are dropped, a custom
    ''' timeout requires editing this getter.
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
    ''' Each call creates a separate report, and no reference stays in this class, so the returned
    ''' instance is held only by the caller.
    ''' </summary>
    Public Overridable Function CreateReport() As Global.CrystalDecisions.CrystalReports.Engine.ReportDocument Implements Global.CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As crReciboOFICIOArialNarrow8 = New crReciboOFICIOArialNarrow8()
        ' Carries this component's Site over so the report lives in the same container context.
        ' With no site, Nothing is copied and the report has none.
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Ignores the RequestContext and returns Nothing on every call, so no request-specific part is
    ''' added to the cache key.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As  _
     Global.CrystalDecisions.Shared.RequestContext) As String Implements Global.CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function
End Class
