''' <summary>
''' Wraps an embedded Crystal Reports layout as a strongly typed report class alongside a cacheable
''' factory for it. The report class fixes the embedded .rpt resource name and exposes seven
''' sections and four parameter fields, each looked up by index in the loaded definition. The Cached
''' companion implements ICachedReport, creating a new report per CreateReport call and handing it
''' its own Site. Caching is reported as enabled and logon sharing as disabled through getters whose
''' setters ignore assignment.
''' </summary>
Public Class crLI_Listados_movimientos_compras_facturas_por_mes_resumido
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass
    
    ''' <summary>
    ''' Does nothing beyond the base constructor; section and parameter lookups happen later, when
    ''' their members are read.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Short embedded resource name; the Set body ignores assignment, so the name is fixed.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crLI_Listados_movimientos_compras_facturas_por_mes_resumido.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Fully qualified manifest name, formed as CP plus the short name above; keep both in step
    ''' with the embedded file.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.crLI_Listados_movimientos_compras_facturas_por_mes_resumido.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Browsable(false) and Hidden serialization keep these accessors out of the property grid and
    ''' out of designer-generated code.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index order matters, not names: GroupHeaderSection1 sits at slot 2, so Section3 is
            ' 3, GroupFooterSection1 is 4 and Section5 is 6.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Any section added to or removed from the .rpt moves later slots, and these
            ' hard-coded indexes must then be adjusted to match.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_FECHA_DESDE() As Global.CrystalDecisions.Shared.IParameterField
        Get
            ' Positional parameter mapping: FECHA_DESDE 0, FECHA_HASTA 1, NOMBRE_SOFTWARE 2,
            ' TITULO 3; reordering in the .rpt silently swaps which field each member returns.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_FECHA_HASTA() As Global.CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_NOMBRE_SOFTWARE() As Global.CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
    
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_TITULO() As Global.CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
End Class

''' <summary>
''' Exposes the report through ICachedReport, so the report source can ask this component for
''' instances instead of constructing the report class itself.
''' </summary>
<Global.System.Drawing.ToolboxBitmap(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedcrLI_Listados_movimientos_compras_facturas_por_mes_resumido
    Inherits Global.System.ComponentModel.Component
    Implements Global.CrystalDecisions.ReportSource.ICachedReport
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Fixed true; the setter discards any value.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements Global.CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Fixed false; assignments are ignored.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements Global.CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Returns the library's default timeout constant.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As Global.System.TimeSpan Implements Global.CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return Global.CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' A fresh report object is returned on every call; copying Site puts it in the same container
    ''' as this component.
    ''' </summary>
    Public Overridable Function CreateReport() As Global.CrystalDecisions.CrystalReports.Engine.ReportDocument Implements Global.CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As crLI_Listados_movimientos_compras_facturas_por_mes_resumido = New crLI_Listados_movimientos_compras_facturas_por_mes_resumido()
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    ''' <summary>
    ''' Nothing is returned as the cache key for every request, and the request is not inspected.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As Global.CrystalDecisions.Shared.RequestContext) As String Implements Global.CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
