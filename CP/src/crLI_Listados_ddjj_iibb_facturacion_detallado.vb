''' <summary>
''' Typed wrapper around an embedded Crystal Reports layout. The resource-name properties tell the
''' ReportClass base which .rpt to load from the CP assembly. The read-only accessors expose the
''' loaded report's sections and parameter fields by fixed position. Every accessor reads
''' ReportDefinition.Sections or DataDefinition.ParameterFields by index, so the order stored in the
''' .rpt is the real contract and the property names are only labels. The designer attributes keep
''' all these accessors out of the property grid and out of designer-generated code, so they are
''' reached only at runtime.
''' </summary>
Public Class crLI_Listados_ddjj_iibb_facturacion_detallado
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Only calls the base constructor; the layout itself is located through the resource-name
    ''' properties below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Short resource name of the embedded layout; the setter discards any assigned value, so the
    ''' name stays fixed at this string.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crLI_Listados_ddjj_iibb_facturacion_detallado.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Constant True; as with the other overrides here, assignments are silently ignored.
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
    ''' Same file as ResourceName, prefixed with the CP namespace; if the project's root namespace
    ''' or the file's location changes, this string must change with it or the resource cannot be
    ''' found.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.crLI_Listados_ddjj_iibb_facturacion_detallado.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid and never written into designer code, so this section is only
    ''' read at runtime.
    ''' </summary>
    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 0 is the first section stored in the .rpt; adding or removing a section in the
            ' layout shifts every index below, and these accessors would then return a different
            ' band or fail.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group header indexes run 2, 3, 4 while the name suffixes go 1, 2, 4, so a suffix
            ' does not give the position; GroupHeaderSection4 is the third header.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 5 lies between the last group header and the first group footer, which is
            ' where the detail band sits in Crystal's section order.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Footers come in reverse group order, GroupFooterSection2 at 6 before
            ' GroupFooterSection1 at 7, so the inner group closes before the outer one; there are
            ' two footers for the three headers above.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Indexes 8 and 9 follow the footers, matching the report footer and then the page
            ' footer in Crystal's standard order.
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(9)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_SOFTWARE() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter accessors map by position 0 to 8 in DataDefinition.ParameterFields; that
            ' order must match the parameter list stored in the .rpt, or a value set through one
            ' accessor lands in a different field.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_CUIT_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ANIO() As CrystalDecisions.Shared.IParameterField
        Get
            ' Year and month are separate fields at 4 and 5, so a caller holding a combined period
            ' must split it before assigning them.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MES() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_PERCEPCIONES_SUFRIDAS() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_RETENCIONES_SUFRIDAS() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <System.ComponentModel.BrowsableAttribute(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_REGISTRO_CUIT() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 8 is the last parameter; a layout with fewer than nine parameters makes this
            ' accessor fail when read.
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

End Class
