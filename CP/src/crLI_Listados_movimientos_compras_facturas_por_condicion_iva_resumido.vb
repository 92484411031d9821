''' <summary>
''' Wraps the embedded report definition named by the resource properties in a strongly typed
''' ReportClass, giving property access to its seven sections and four parameter fields. All of
''' these are fixed indexes into ReportDefinition.Sections and DataDefinition.ParameterFields, so
''' the class stays correct only while the .rpt keeps the same order of sections and parameters. The
''' cached companion class below implements ICachedReport and returns new instances of this report
''' whenever a report source's cache asks for one.
''' </summary>
Public class crLI_Listados_movimientos_compras_facturas_por_condicion_iva_resumido
Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

''' <summary>
''' Only the base constructor runs, and the report file is found through the resource name
''' properties, not through arguments.
''' </summary>
Public Sub New()
End Sub

Public Overrides Property ResourceName As String
    Get
        ' Must match the file name of the embedded .rpt, so renaming the report file means editing
        ' this string too; assignments to the setter are dropped.
        Return "crLI_Listados_movimientos_compras_facturas_por_condicion_iva_resumido.rpt"
    End Get
    Set
        ' Do nothing
    End Set
End Property

Public Overrides Property NewGenerator As Boolean
    Get
        ' Always True, and the setter ignores writes like the other overridden properties.
        Return true
    End Get
    Set
        ' Do nothing
    End Set
End Property

Public Overrides Property FullResourceName As String
    Get
        ' The CP namespace prefix plus the same file name as ResourceName, so the two strings must
        ' be kept in step.
        Return "CP.crLI_Listados_movimientos_compras_facturas_por_condicion_iva_resumido.rpt"
    End Get
    Set
        ' Do nothing
    End Set
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        ' Indexes follow the order of sections in the report definition, and adding or moving a
        ' section in the designer shifts every index after it.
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
        ' The group header at index 2 and group footer at index 4 enclose index 3, which repeats
        ' for each group, so property names do not equal positions: Section4 is index 5.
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
        ' Index 6 is the seventh and last section, and it is valid only while the report has all
        ' seven.
        Return Me.ReportDefinition.Sections(6)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Parameter_FECHA_DESDE() As CrystalDecisions.Shared.IParameterField
    Get
        ' Parameter fields are positional too: FECHA_DESDE is expected first, FECHA_HASTA second,
        ' NOMBRE_SOFTWARE third and TITULO fourth.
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
        ' Nothing checks the field name, so reordering parameters in the .rpt silently binds this
        ' property to a different one.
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
Public class CachedcrLI_Listados_movimientos_compras_facturas_por_condicion_iva_resumido
Inherits Global.System.ComponentModel.Component
Implements CrystalDecisions.ReportSource.ICachedReport

''' <summary>
''' Keeps no state, since each property returns a constant and CreateReport builds a report on each
''' call.
''' </summary>
Public sub New()
End sub

''' <summary>
''' From ICachedReport interface, indicates whether the report wants to do caching.
''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
   Get
      ' True tells the report source it may cache the instances that CreateReport produces, and
      ' the setter discards writes.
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
      ' False stops cached reports from sharing database logon information, even when their
      ' connections match.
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
      ' Changing the timeout means editing this getter or overriding it, because assignments are
      ' ignored.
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
   Dim report As crLI_Listados_movimientos_compras_facturas_por_condicion_iva_resumido = New crLI_Listados_movimientos_compras_facturas_por_condicion_iva_resumido
   ' Hands over this component's Site, which is Nothing when the component has not been placed in
   ' a container.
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
