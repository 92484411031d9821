''' <summary>
''' Typed wrapper over an embedded Crystal Reports definition: the resource name properties tell the
''' engine which .rpt to load, and the read-only properties reach its sections and parameter fields
''' by fixed position. Those positions follow the order inside the .rpt design, so adding, removing
''' or reordering sections or parameters there makes these accessors return the wrong object or fail
''' with an index error. Callers fill Parameter_NOMBRE_EMPRESA, Parameter_NOMBRE_SOFTWARE,
''' Parameter_ANIO and Parameter_MES before the report is rendered or exported.
''' </summary>
Public Class crCG_Movimientos_registros_plantilla_asientos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Short file name of the report definition; the setter discards any value, so the name cannot
    ''' be redirected.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crCG_Movimientos_registros_plantilla_asientos.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    ''' <summary>
    ''' Always True; assignments are ignored like the other overridden properties here.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Namespace-qualified name the engine uses to find the embedded .rpt. It must match the
    ''' project's root namespace plus the file name, or loading the definition fails.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.crCG_Movimientos_registros_plantilla_asientos.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    
    ''' <summary>
    ''' Browsable False and Hidden keep this accessor out of the property grid and out of
    ''' designer-generated code, since it only reads the loaded definition.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 0 is the first section in the definition's order.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    ''' <summary>
    ''' The group header sits at index 2, between Section2 and Section3, so a SectionN name does not
    ''' equal its index: Section3 is index 3, Section4 is index 5.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    ''' <summary>
    ''' Group footer at index 4 closes the group opened at index 2.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property
    
    ''' <summary>
    ''' Index 6 is the last section exposed, giving seven in all, from 0 to 6.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property
    
    ''' <summary>
    ''' Parameter accessors also go by position: index 0 here, then 1, 2 and 3 below, in the
    ''' definition's parameter order.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Parameter_NOMBRE_SOFTWARE() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
    
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Parameter_ANIO() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 2 of the parameter fields; its value type comes from the .rpt design.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
    
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Parameter_MES() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 3, the last of the four parameter fields exposed.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
End Class
