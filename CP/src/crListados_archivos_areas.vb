Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

''' <summary>
''' Typed Crystal Reports class for the embedded crListados_archivos_areas.rpt layout, exposing its
''' sections and parameter fields as named properties. The resource properties tell ReportClass
''' where to load the layout from. The binding properties then index into the loaded definition by
''' position. Section1 to Section5 and the five Parameter_ properties stay correct only while the
''' .rpt keeps that order.
''' </summary>
Public Class crListados_archivos_areas
Inherits ReportClass

''' <summary>
''' The setter ignores its value, so the layout name cannot be switched at run time.
''' </summary>
Public Overrides Property ResourceName() As String
    Get
        Return "crListados_archivos_areas.rpt"
    End Get
    Set
        'Do nothing
    End Set
End Property

''' <summary>
''' Fixed at True; assignments are discarded like those of the other overrides.
''' </summary>
Public Overrides Property NewGenerator() As Boolean
    Get
        Return True
    End Get
    Set
        'Do nothing
    End Set
End Property

''' <summary>
''' Names the layout as a resource inside the assembly, the CP prefix followed by the file name. It
''' must match the embedded resource name exactly for the layout to be found.
''' </summary>
Public Overrides Property FullResourceName() As String
    Get
        Return "CP.crListados_archivos_areas.rpt"
    End Get
    Set
        'Do nothing
    End Set
End Property

#Region " Property Binding Support "

''' <summary>
''' Browsable(False) and hidden serialization keep these lookups out of the property grid and out of
''' designer-generated code. Section1 is section index 0, and so on up to Section5 at index 4.
''' </summary>
<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(0)
    End Get
End Property

<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(1)
    End Get
End Property

<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(2)
    End Get
End Property

<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(3)
    End Get
End Property

<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(4)
    End Get
End Property

''' <summary>
''' Parameter indexes follow the report's parameter list, from REGISTRO_CUIT at 0 to CUIT_EMPRESA at
''' 4. Callers that set values through these properties depend on that order.
''' </summary>
<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Parameter_REGISTRO_CUIT() As CrystalDecisions.Shared.IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(0)
    End Get
End Property

<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Parameter_NOMBRE_SOFTWARE() As CrystalDecisions.Shared.IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(1)
    End Get
End Property

<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(2)
    End Get
End Property

<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(3)
    End Get
End Property

<Browsable(False)> _
<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
Public ReadOnly Property Parameter_CUIT_EMPRESA() As CrystalDecisions.Shared.IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(4)
    End Get
End Property


#End Region

End Class
