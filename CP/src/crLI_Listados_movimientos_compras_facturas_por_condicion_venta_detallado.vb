''' <summary>
''' Binds the embedded report definition named by the resource properties to a strongly typed
''' ReportClass and exposes its sections and parameter fields through properties. Each property
''' reads a fixed position in ReportDefinition.Sections or DataDefinition.ParameterFields, so it
''' depends on the section and parameter order stored in the .rpt. The cached class after it
''' implements ICachedReport, handing a report source a new instance of this report whenever its
''' cache requests one.
''' </summary>
Public class crLI_Listados_movimientos_compras_facturas_por_condicion_venta_detallado
Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

''' <summary>
''' Adds nothing to the base constructor, and the report file is resolved through the resource name
''' properties below.
''' </summary>
Public Sub New()
End Sub

Public Overrides Property ResourceName As String
    Get
        ' Must equal the file name of the embedded .rpt, so renaming the report file requires
        ' editing this string; the setter drops any value.
        Return "crLI_Listados_movimientos_compras_facturas_por_condicion_venta_detallado.rpt"
    End Get
    Set
        ' Do nothing
    End Set
End Property

Public Overrides Property NewGenerator As Boolean
    Get
        ' Returns True whatever is assigned, because the setter does nothing.
        Return true
    End Get
    Set
        ' Do nothing
    End Set
End Property

Public Overrides Property FullResourceName As String
    Get
        ' The same file name qualified with the CP namespace it is embedded under, so it changes
        ' together with ResourceName.
        Return "CP.crLI_Listados_movimientos_compras_facturas_por_condicion_venta_detallado.rpt"
    End Get
    Set
        ' Do nothing
    End Set
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Sections are retrieved by position, so inserting or moving a section in the designer
        ' shifts the indexes and these properties then return other sections.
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
        ' Index 2 is the group header and index 4 its footer, with index 3 between them repeated
        ' per group, so Section3 maps to index 3 and Section2 to index 1.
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
        ' Index 6 is the last of seven sections, and it only works while the report keeps all
        ' seven.
        Return Me.ReportDefinition.Sections(6)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Parameter_FECHA_DESDE() As CrystalDecisions.Shared.IParameterField
    Get
        ' Parameters are also read by position, so FECHA_DESDE must stay the first parameter in
        ' the .rpt and TITULO the fourth.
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
        ' The parameter name is never checked, so a reordered parameter list quietly binds this
        ' property to another field.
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
Public class CachedcrLI_Listados_movimientos_compras_facturas_por_condicion_venta_detallado
Inherits Global.System.ComponentModel.Component
Implements CrystalDecisions.ReportSource.ICachedReport

''' <summary>
''' Stores nothing, because each property returns a constant and CreateReport makes a fresh report
''' on every call.
''' </summary>
Public sub New()
End sub

''' <summary>
''' From ICachedReport interface, indicates whether the report wants to do caching.
''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
   Get
      ' True lets a report source cache the reports that CreateReport returns, and writes to the
      ' setter are ignored.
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
      ' False keeps database logon information separate for each cached report, even with
      ' identical connections.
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
      ' Assignments are dropped, so a different timeout requires changing this getter or
      ' overriding the property.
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
   Dim report As crLI_Listados_movimientos_compras_facturas_por_condicion_venta_detallado = New crLI_Listados_movimientos_compras_facturas_por_condicion_venta_detallado
   ' Copies this component's Site to the new report, and that Site is Nothing when the component
   ' was never sited.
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
