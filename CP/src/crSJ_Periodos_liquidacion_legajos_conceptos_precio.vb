' Wraps an embedded Crystal Reports layout in a strongly typed ReportClass, plus a component that
' creates it for a report cache. The report class names the embedded .rpt resource that the engine
' loads. It exposes the layout's five sections and six parameter fields through properties that
' index the engine's collections by fixed position. The cached class implements ICachedReport: a
' cache calls CreateReport to get a fresh report and reads its fixed settings from the other
' members. Each index has to follow the order inside the .rpt, so reordering sections or
' parameters in the layout silently changes which item a property returns.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class crSJ_Periodos_liquidacion_legajos_conceptos_precio
	Inherits ReportClass

	Public Overrides Property ResourceName() As String
		Get
			' The setter throws away any value, so the resource name stays fixed; the other
			' overridden properties here behave the same way.
			Return "crSJ_Periodos_liquidacion_legajos_conceptos_precio.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	Public Overrides Property NewGenerator() As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
			' Do nothing
		End Set
	End Property

	Public Overrides Property FullResourceName() As String
		Get
			' This is the namespace-qualified name of the embedded resource. The CP prefix has to
			' agree with how the .rpt is embedded in the assembly, or the layout cannot be found
			' when the report loads.
			Return "CP.crSJ_Periodos_liquidacion_legajos_conceptos_precio.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			' Section1 through Section5 map to indexes 0 to 4. The attributes keep these accessors
			' out of the property grid and out of designer-generated code.
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
		Get
			' Parameter fields go by index, from NOMBRE_EMPRESA at 0 to REGISTRO_CUIT at 5;
			' callers set the report's parameter values through these properties.
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_CODIGO() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_ANIO() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_MES() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_LIQUIDACION() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(4)
		End Get
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_REGISTRO_CUIT() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(5)
		End Get
	End Property

End Class

<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrSJ_Periodos_liquidacion_legajos_conceptos_precio
	Inherits Component
	Implements ICachedReport

	Public Sub New()

	End Sub

	Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
		Get
			' This is always True and the setter is empty, so caching cannot be switched off for
			' an instance.
			Return True
		End Get
		Set(ByVal value As Boolean)

		End Set
	End Property

	Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			' False: cached instances do not share database logon information.
			Return False
		End Get
		Set(ByVal value As Boolean)

		End Set
	End Property

	Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set(ByVal value As TimeSpan)

		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		' Each call builds a new report and copies this component's Site into it, so the report
		' shares the component's container context.
		Dim rpt As crSJ_Periodos_liquidacion_legajos_conceptos_precio = New crSJ_Periodos_liquidacion_legajos_conceptos_precio
		rpt.Site = Site
		Return rpt
	End Function

	Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String  Implements ICachedReport.GetCustomizedCacheKey
		' Returning Nothing means no request-specific cache key is supplied.
		Return Nothing
	End Function

End Class
