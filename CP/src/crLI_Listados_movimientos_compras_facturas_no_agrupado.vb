''' <summary>
''' Wrapper over the embedded ungrouped report. It has five sections and no group header or footer,
''' and exposes them and four parameters by fixed position.
''' </summary>
Public class crLI_Listados_movimientos_compras_facturas_no_agrupado
Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

Public Sub New()
End Sub

''' <summary>
''' Assignments are discarded by the empty setter, so the file name changes only in code.
''' </summary>
Public Overrides Property ResourceName As String
    Get
        Return "crLI_Listados_movimientos_compras_facturas_no_agrupado.rpt"
    End Get
    Set
        ' Do nothing
    End Set
End Property

Public Overrides Property NewGenerator As Boolean
    Get
        ' Always True, because the setter has no effect.
        Return true
    End Get
    Set
        ' Do nothing
    End Set
End Property

Public Overrides Property FullResourceName As String
    Get
        ' This is the namespace prefix plus the ResourceName file name. Both strings must be
        ' changed together if the .rpt or the namespace is renamed, or the embedded report cannot
        ' be found.
        Return "CP.crLI_Listados_movimientos_compras_facturas_no_agrupado.rpt"
    End Get
    Set
        ' Do nothing
    End Set
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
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

''' <summary>
''' With no group sections, names and indexes no longer line up: Section3 is index 2, Section4 is 3
''' and Section5 is 4. In the grouped reports, Section3 is index 3. Adding a group in the .rpt would
''' shift these indexes.
''' </summary>
<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(2)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(3)
    End Get
End Property

<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
        Return Me.ReportDefinition.Sections(4)
    End Get
End Property

''' <summary>
''' Parameters are read by position: 0 FECHA_DESDE, 1 FECHA_HASTA, 2 NOMBRE_SOFTWARE, 3 TITULO.
''' Reordering them in the .rpt makes these properties return a differently named field without
''' error.
''' </summary>
<Global.System.ComponentModel.Browsable(false)>
<Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>
Public ReadOnly Property Parameter_FECHA_DESDE() As CrystalDecisions.Shared.IParameterField
    Get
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
Public class CachedcrLI_Listados_movimientos_compras_facturas_no_agrupado
Inherits Global.System.ComponentModel.Component
Implements CrystalDecisions.ReportSource.ICachedReport

''' <summary>
''' The properties below ignore assignments, so caching settings stay fixed unless a subclass
''' overrides them.
''' </summary>
Public sub New()
End sub

''' <summary>
''' From ICachedReport interface, indicates whether the report wants to do caching.
''' </summary>
Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
   Get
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
      ' False keeps logon info unshared even between reports with identical connections.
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
   ' Each call creates a fresh report, and no instance is reused.
   Dim report As crLI_Listados_movimientos_compras_facturas_no_agrupado = New crLI_Listados_movimientos_compras_facturas_no_agrupado
   ' The report takes this component's Site. When this component is not sited, the report's Site
   ' is Nothing too.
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
