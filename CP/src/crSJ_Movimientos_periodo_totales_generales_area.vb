' Wraps one embedded Crystal Reports definition as a typed ReportDocument and exposes its sections
' and parameter fields by fixed position. The first class tells the Crystal engine which embedded
' .rpt resource to load. It then maps eleven section indexes and eight parameter indexes to named
' properties. The parameters cover the company name, address and tax id, a from/to year and month
' range, and a registration tax id. The second class is a component implementing ICachedReport,
' and each time it is asked it builds a new instance of the first class.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared


''' <summary>
''' Strongly typed report class. Its properties only read from ReportDefinition and DataDefinition,
''' so it keeps no state of its own beyond what ReportClass holds.
''' </summary>
Public Class crSJ_Movimientos_periodo_totales_generales_area
    Inherits ReportClass


#Region "Method"

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' The getter returns a fixed file name and the setter discards any value, so assigning this
    ''' property never changes which report is loaded.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crSJ_Movimientos_periodo_totales_generales_area.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always reports True, and the setter ignores assignments, so callers cannot switch this flag
    ''' off.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' This name carries the "CP." prefix and must match the manifest name of the embedded .rpt
    ''' resource exactly. If the resource is renamed or moved to another namespace, loading the
    ''' report fails.
    ''' </summary>
    Public Overrides Property FullResourceName As String
        Get
            Return "CP.crSJ_Movimientos_periodo_totales_generales_area.rpt"
        End Get
        Set(value As String)
            ' Do nothing
        End Set
    End Property

#End Region

#Region "Section"

    ''' <summary>
    ''' Section indexes run 0 to 10 in the order the .rpt defines them. That order is report header,
    ''' page header, group headers 4, 3 and 2, detail, group footers 1, 3 and 4, report footer and
    ''' page footer. Adding or reordering sections in the designer shifts these indexes, and the
    ''' properties would then return the wrong section.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 6 is the first footer after the detail section. The footer numbering (1, 3, 4)
            ' does not mirror the header numbering (4, 3, 2), so go by index rather than by name
            ' when matching headers to footers.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(10)
        End Get
    End Property

#End Region

#Region "Parameter_NOMBRE_EMPRESA"

    ''' <summary>
    ''' Parameter properties read DataDefinition.ParameterFields by position, 0 through 7. Adding,
    ''' removing or reordering a parameter in the .rpt makes every later property point at a
    ''' different field. Nothing here checks the field's name.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

#End Region

#Region "Parameter_DIRECCION_EMPRESA"

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

#End Region

#Region "Parameter_CUIT_EMPRESA"

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CUIT_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

#End Region

#Region "Parameter_ANIO_DESDE"

    ''' <summary>
    ''' The period is passed as four separate values: year from, year to, month from and month to
    ''' (indexes 3 to 6). A range such as March of one year to February of the next therefore needs
    ''' all four parameters set.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ANIO_DESDE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

#End Region

#Region "Parameter_ANIO_HASTA"

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ANIO_HASTA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

#End Region

#Region "Parameter_MES_DESDE"

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MES_DESDE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

#End Region

#Region "Parameter_MES_HASTA"

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MES_HASTA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

#End Region

#Region "Parameter_REGISTRO_CUIT"

    ''' <summary>
    ''' Index 7 is the last parameter field. It is kept apart from the company tax id at index 2.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_REGISTRO_CUIT() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

#End Region

End Class


''' <summary>
''' Component that plugs this report into Crystal's report caching through ICachedReport. Every
''' property setter is a no-op, so its cache settings are fixed in code.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>
Public Class CachedcrSJ_Movimientos_periodo_totales_generales_area
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Creates a brand-new report object on every call instead of reusing one. It copies this
    ''' component's Site so that the report sees the same container as the component that created
    ''' it.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim oCreateReport As crSJ_Movimientos_periodo_totales_generales_area = Nothing
        oCreateReport = New crSJ_Movimientos_periodo_totales_generales_area
        oCreateReport.Site = Site
        Return oCreateReport

    End Function

    ''' <summary>
    ''' Always True and the setter is ignored, so the report is always offered to the cache as
    ''' cacheable.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always False, so this wrapper never asks for database logon information to be shared between
    ''' cached report instances.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Uses the library's default timeout, and the setter cannot override it.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing, so this class supplies no custom cache key and never varies the key by
    ''' request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function

End Class
