' Wraps an embedded Crystal Reports layout in a typed report class, plus a component that can
' build that report on demand. The report class finds its layout through fixed resource names. It
' exposes the layout's sections and five parameter fields by position, so every accessor depends
' on the order those items have in the .rpt file. The second class implements ICachedReport, so a
' viewer or host can ask it for new report instances through CreateReport. The caching settings
' are fixed values, and writes to them are ignored.
Imports System.ComponentModel

Public Class crListados_movimientos_comparacion_periodos_modificacion_conceptos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The getter returns True and the setter discards whatever is assigned, so callers cannot
    ''' change this flag.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' This is the short name of the .rpt layout. Writes are ignored, so the name is fixed in code
    ''' and must match the layout file's name.
    ''' </summary>
    Public Overrides Property ResourceName As String
        Get
            Return "crListados_movimientos_comparacion_periodos_modificacion_conceptos.rpt"
        End Get
        Set(value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' This is the manifest name of the embedded layout: the "CP." prefix followed by the file
    ''' name. If the .rpt is renamed or the project's root namespace changes and this string is not
    ''' updated, the report cannot locate its layout.
    ''' </summary>
    Public Overrides Property FullResourceName As String
        Get
            Return "CP.crListados_movimientos_comparacion_periodos_modificacion_conceptos.rpt"
        End Get
        Set(value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The section properties read ReportDefinition.Sections at positions 0 through 7, and their
    ''' names assume that order. Adding, removing or reordering sections in the designer shifts the
    ''' positions, so these properties would then return the wrong sections.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property ReportHeaderSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property PageHeaderSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property GroupHeaderSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' This layout has two group headers but one group footer, so the detail section sits at index
    ''' 4 and the group footer at index 5.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property GroupHeaderSection2() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property DetailSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property GroupFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(5)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property ReportFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(6)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property PageFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(7)
        End Get
    End Property

    ''' <summary>
    ''' The parameter properties read DataDefinition.ParameterFields by slot, 0 through 4. Code that
    ''' sets report parameters through these properties relies on the .rpt keeping its parameters in
    ''' this order.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_PERIODO_REFERENCIA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_PERIODO_ACTUAL() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property Parameter_CUIT_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class

''' <summary>
''' The toolbox icon comes from the "report.bmp" resource in the assembly that defines
''' ExportOptions.
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>
Public Class CachedcrListados_movimientos_comparacion_periodos_modificacion_conceptos
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' This reports True, so the host may cache and reuse generated output. Values assigned to it
    ''' are dropped.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' This stays False because the setter ignores writes. Enabling shared logon info therefore
    ''' needs a subclass that overrides the property.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' The timeout is the library's default constant, and assignments have no effect.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(value As TimeSpan)

        End Set
    End Property

    ''' <summary>
    ''' Each call creates a separate report document. It copies this component's Site so the report
    ''' joins the same container as the component.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rptDoc As New crListados_movimientos_comparacion_periodos_modificacion_conceptos
        rptDoc.Site = Me.Site
        Return rptDoc
    End Function

    ''' <summary>
    ''' Returning Nothing means this component supplies no request-specific cache key of its own.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function

End Class
