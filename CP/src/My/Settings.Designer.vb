Option Strict On
Option Explicit On


Namespace My

    ''' <summary>
    ''' The application settings the program reads: the addresses of the vendor's web services
    ''' (wsVERSION, wsLLAVES). The defaults below apply unless CP.exe.config overrides them in
    ''' applicationSettings; the callers then point them at the local configuration's values.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.vendor.example/wsVERSION/VERSIONES.asmx")>
        Public ReadOnly Property CP_wsVERSION_VERSIONES() As String
            Get
                Return CType(Me("CP_wsVERSION_VERSIONES"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.vendor.example/wsLLAVES/TABLA_LLAVES.asmx")>
        Public ReadOnly Property CP_wsLLAVES_TABLA_LLAVES() As String
            Get
                Return CType(Me("CP_wsLLAVES_TABLA_LLAVES"), String)
            End Get
        End Property
    End Class
End Namespace
