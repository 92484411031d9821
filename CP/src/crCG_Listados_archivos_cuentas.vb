''' <summary>
''' Gives typed access to the Crystal report embedded in the assembly under the name
''' CP.crCG_Listados_archivos_cuentas.rpt, exposing its five sections and five parameter fields
''' through fixed positions in the report definition. A second class,
''' CachedcrCG_Listados_archivos_cuentas, implements ICachedReport so a report host can cache the
''' report, and builds a new crCG_Listados_archivos_cuentas on each CreateReport call. Callers set
''' the parameter values (NOMBRE_SOFTWARE, NOMBRE_EMPRESA, DIRECCION_EMPRESA, REGISTRO_CUIT,
''' EJERCICIO) on that instance before the report is shown or exported.
''' </summary>
Public Class crCG_Listados_archivos_cuentas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Always returns the bare .rpt file name; the setter discards whatever is assigned, so the
    ''' name cannot be changed at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crCG_Listados_archivos_cuentas.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True; assignments are ignored in the same way as ResourceName.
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
    ''' Prefixed with the root namespace CP because embedded resource names follow that
    ''' namespace-plus-file pattern, so a change of root namespace or file name must be matched
    ''' here.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "CP.crCG_Listados_archivos_cuentas.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The hiding attributes keep these members out of the property grid and out of
    ''' designer-serialized code; they are read straight from the loaded definition.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are fetched by position, not by name, so Section1 to Section5 map to
            ' indexes 0 to 4; reordering sections in the .rpt silently changes which section each
            ' property returns.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_SOFTWARE() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters are also fetched by position; if the report's parameter list is
            ' reordered, for example with EJERCICIO moved to the front, each property returns the
            ' wrong field and values get assigned to the wrong parameter.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NOMBRE_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DIRECCION_EMPRESA() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_REGISTRO_CUIT() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_EJERCICIO() As CrystalDecisions.Shared.IParameterField
        Get
            ' EJERCICIO is index 4, the last of the five, so removing any earlier parameter shifts
            ' it and makes this index overrun the collection.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class

''' <summary>
''' This class wraps crCG_Listados_archivos_cuentas so that it can be cached
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrCG_Listados_archivos_cuentas
  Inherits System.ComponentModel.Component
  Implements CrystalDecisions.ReportSource.ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Always reports the report as cacheable; the setter ignores its value, so callers cannot
    ''' switch caching off here.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            IsCacheable = True
        End Get
        Set(ByVal Value As Boolean)
           ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Fixed at False, so cached copies do not share database logon information.
            ShareDBLogonInfo = False
        End Get
        Set(ByVal Value As Boolean)
           ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Uses the library's default timeout constant; as with the other properties, assigning
            ' a different TimeSpan has no effect.
            CacheTimeOut = CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
           ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' A fresh report object is built on every call; nothing is reused between calls inside
        ' this class.
        Dim report As New crCG_Listados_archivos_cuentas
        ' Passes this component's Site on so the new report sits in the same container as its
        ' wrapper.
        report.Site = Me.Site
        CreateReport = report
    End Function

    ''' <summary>
    ''' The request argument is never read; returning Nothing provides no custom key, which leaves
    ''' the key choice to the caching layer's default.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        'The default caching is to cache 1 copy of the report per user
        'To share the same report amongst all users, return a fixed string
        'that will be used as the cache key.
        GetCustomizedCacheKey = Nothing
    End Function
End Class
