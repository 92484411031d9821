''' <summary>
''' Wraps an embedded Crystal Reports layout as a strongly typed report class and pairs it with a
''' cacheable factory component. The report class names its embedded .rpt resource and reaches seven
''' sections and four parameter fields by their position in the loaded definition. The Cached
''' companion implements ICachedReport: CreateReport builds a fresh report instance and passes it
''' this component's Site, while constant getters turn caching on and logon sharing off. Every
''' setter in the file discards its value, so each setting is fixed by its getter.
''' </summary>
Public Class crLI_Listados_movimientos_compras_facturas_por_condicion_venta_resumido
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass
    
    ''' <summary>
    ''' Only the base constructor runs; the section and parameter members below read
    ''' ReportDefinition and DataDefinition when they are called, not here.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Short name of the embedded .rpt; assigning to it has no effect because the Set body discards
    ''' the value.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crLI_Listados_movimientos_compras_facturas_por_condicion_venta_resumido.rpt"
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
    ''' The root namespace CP prefixed to the short resource name; both strings must change together
    ''' if the .rpt is renamed or moved, or the embedded layout will not match.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.crLI_Listados_movimientos_compras_facturas_por_condicion_venta_resumido.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' The two attributes keep these accessors out of the designer property grid and out of
    ''' designer-generated code.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are read by position, not by name: slot 0 here, and the digit in each
            ' member name only loosely follows the slot.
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
            ' GroupHeaderSection1 takes slot 2, which pushes Section3 to slot 3 and Section5 to
            ' slot 6; adding or removing a section in the .rpt shifts every later slot, and these
            ' indexes must then be edited by hand.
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
            ' Parameters are also positional: FECHA_DESDE is 0, FECHA_HASTA 1, NOMBRE_SOFTWARE 2,
            ' TITULO 3. If the .rpt reorders them, these members quietly return a different field
            ' rather than failing.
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
''' Factory component for the report above, used through the ICachedReport interface instead of
''' creating the report class directly.
''' </summary>
<Global.System.Drawing.ToolboxBitmap(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class CachedcrLI_Listados_movimientos_compras_facturas_por_condicion_venta_resumido
    Inherits Global.System.ComponentModel.Component
    Implements Global.CrystalDecisions.ReportSource.ICachedReport
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Overridable Property IsCacheable() As Boolean Implements Global.CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Constant false; the setter discards input, so this cannot be switched on per instance.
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
    ''' Uses the library's default timeout constant rather than a value chosen here.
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
    ''' Builds a new report instance on every call and copies this component's Site so the report
    ''' sits in the same container.
    ''' </summary>
    Public Overridable Function CreateReport() As Global.CrystalDecisions.CrystalReports.Engine.ReportDocument Implements Global.CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As crLI_Listados_movimientos_compras_facturas_por_condicion_venta_resumido = New crLI_Listados_movimientos_compras_facturas_por_condicion_venta_resumido()
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    ''' <summary>
    ''' No custom cache key is produced for any request; the request argument is never read.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As Global.CrystalDecisions.Shared.RequestContext) As String Implements Global.CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
