''' <summary>
''' Wraps the embedded report definition named by the resource properties in a strongly typed
''' ReportClass and exposes its sections and parameter fields as properties. Every accessor reads
''' ReportDefinition.Sections or DataDefinition.ParameterFields by a fixed index, so this class
''' depends on the order of sections and parameters inside the .rpt file. The companion cached class
''' implements ICachedReport, so a report source can ask it for new instances of this report when
''' its cache needs one.
''' </summary>
Public class crLI_Listados_movimientos_compras_facturas_por_condicion_iva_detallado
Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

''' <summary>
''' Nothing runs beyond the base constructor, and the report file is located only through the
''' resource name properties below.
''' </summary>
Public Sub New()
End Sub

Public Overrides Property ResourceName As String
    Get
        ' Must match the name of the .rpt embedded in the assembly, so renaming the report file
        ' means changing this string as well; the setter discards assignments.
        Return "crLI_Listados_movimientos_compras_facturas_por_condicion_iva_detallado.rpt"
    End Get
    Set
        ' Do nothing
    End Set
End Property

Public Overrides Property NewGenerator As Boolean
    Get
        ' Fixed at True, and as with the resource names, writes through the setter are ignored.
        Return true
    End Get
    Set
        ' Do nothing
    End Set
End Property

Public Overrides Property FullResourceName As String
    Get
        ' Same file name prefixed with the CP namespace it is embedded under, so this string and
        ' ResourceName must change together.
        Return "CP.crLI_Listados_movimientos_compras_facturas_por_condicion_iva_detallado.rpt"
    End Get
    Set
        ' Do nothing
    End Set
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Sections are looked up by position, not by name, so adding or reordering sections in the
        ' designer shifts these indexes and makes the properties return a different section.
        Return Me.ReportDefinition.Sections(0)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(1)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' The group header is at index 2 and its footer at index 4, with index 3 between them
        ' repeating inside each group, so names and indexes diverge: Section3 is index 3, while
        ' Section2 is index 1.
        Return Me.ReportDefinition.Sections(2)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(3)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(4)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(5)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Last of seven sections, and this index is valid only while the report keeps all seven.
        Return Me.ReportDefinition.Sections(6)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Parameter_FECHA_DESDE() As CrystalDecisions.Shared.IParameterField
    Get
        ' Parameters are positional as well: FECHA_DESDE must be the first parameter in the .rpt,
        ' and so on up to TITULO at index 3.
        Return Me.DataDefinition.ParameterFields(0)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Parameter_FECHA_HASTA() As CrystalDecisions.Shared.IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(1)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Parameter_NOMBRE_SOFTWARE() As CrystalDecisions.Shared.IParameterField
    Get
        ' No name check is made, so reordering the report's parameters silently maps this property
        ' to another field.
        Return Me.DataDefinition.ParameterFields(2)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Parameter_TITULO() As CrystalDecisions.Shared.IParameterField
    Get
        Return Me.DataDefinition.ParameterFields(3)
    End Get
End Property

End Class

''' <summary>
''' Represents the caching behavior of the report.
''' </summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public class CachedcrLI_Listados_movimientos_compras_facturas_por_condicion_iva_detallado
Inherits Global.System.ComponentModel.Component
Implements CrystalDecisions.ReportSource.ICachedReport

''' <summary>
''' Holds no fields, because every property returns a constant and CreateReport builds a new report
''' on each call.
''' </summary>
Public sub New()
End sub

''' <summary>
''' From ICachedReport interface, indicates whether the report wants to do caching.
''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
   Get
      ' True, so a report source caches the instances returned by CreateReport, and writes are
      ' discarded.
      Return True
   End Get
   Set
      'Do Nothing
   End Set
End Property

''' <summary>
''' From the ICachedReport interface, indicates whether the logon info should be shared for reports with identical DB connections.
''' </summary>
Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
   Get
      ' False keeps database logon information separate for each cached report, even when
      ' connections are identical.
      Return False
   End Get
   Set
      'Do Nothing
   End Set
End Property

''' <summary>
''' From the ICachedReport interface, indicates the default cache timeout to use.
''' </summary>
Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
   Get
      ' A different timeout needs a change to this getter or an override, since the setter ignores
      ' values.
      Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
   End Get
   Set
      'Do Nothing
   End Set
End Property


''' <summary>
''' From ICachedReport interface, creates the report object on demand in the cache.
''' </summary>
Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
   Dim report As crLI_Listados_movimientos_compras_facturas_por_condicion_iva_detallado = New crLI_Listados_movimientos_compras_facturas_por_condicion_iva_detallado
   ' Gives the new report the Site of this component, which is Nothing when this component was
   ' never sited.
   report.Site = Site
   Return report

End Function

''' <summary>
''' From ICachedReport interface, allows customization of the cache key (in addition to the report name and connection info).
''' </summary>
Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
   'The default is to return Nothing.  This uses the default cache key (name, connection and parameters).
   'Modify this if you want a customized cache key.
   Return Nothing
End Function

End Class
