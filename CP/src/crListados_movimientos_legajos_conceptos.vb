''' <summary>
''' Binds an embedded .rpt resource to a strongly typed ReportClass, so callers can reach its
''' sections and parameter fields by name instead of by index. ResourceName and FullResourceName
''' tell the base class which embedded report to load. Every section and parameter property is a
''' fixed positional lookup into ReportDefinition.Sections or DataDefinition.ParameterFields. Those
''' positions must match the order stored in the .rpt. If the layout is edited and a section or
''' parameter moves, these properties return the wrong object without raising any error.
''' </summary>
Public Class crListados_movimientos_legajos_conceptos
    Inherits Global.CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Short file name of the report resource. The setter is empty, so assigning to it has no
    ''' effect.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crListados_movimientos_legajos_conceptos.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always true, whatever is assigned.
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Root namespace CP joined to the .rpt file name. It has to match the name under which
            ' the build embeds the file, or the base class cannot find the resource.
            Return "CP.crListados_movimientos_legajos_conceptos.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' These attributes hide the property from the property grid and from designer serialization,
    ''' so the designer never writes code that sets it.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property ReportHeaderSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 0 is the first section in the report definition. Indexes 0 to 4 follow the
            ' stored order, in which the report footer (3) comes before the page footer (4).
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property PageHeaderSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property DetailSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property ReportFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 3 is the report footer, not the page footer. Swapping the two indexes would
            ' silently return the other section.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property PageFooterSection1() As Global.CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            ' Parameter indexes 0 to 8 follow the order of parameter fields in the .rpt.
            ' NOMBRE_EMPRESA, DIRECCION_EMPRESA and CUIT_EMPRESA come first, then CODIGO, LEGAJO,
            ' DESDE and HASTA, then REGISTRO_CUIT and NOMBRE_SOFTWARE.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_CUIT_EMPRESA() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_CODIGO() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            ' CODIGO at 3 and LEGAJO at 4 are distinct positions. Reordering them in the .rpt
            ' would make each property return the other field.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_LEGAJO() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_DESDE() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            ' DESDE at 5 and HASTA at 6 sit side by side. If their order in the .rpt changed, each
            ' property would return the other field.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_HASTA() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_REGISTRO_CUIT() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            ' Index 7 sits between HASTA and NOMBRE_SOFTWARE. Inserting a parameter before it in
            ' the .rpt shifts every later index by one.
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Parameter_NOMBRE_SOFTWARE() As Global.CrystalDecisions.[Shared].IParameterField
        Get
            ' Index 8 is the last parameter exposed. A parameter added to the .rpt needs its own
            ' property with the next index before callers can reach it by name.
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property
End Class
