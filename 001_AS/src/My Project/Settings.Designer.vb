Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' Application settings of My Project/Settings.settings, read from AS.exe.config (app.config).
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Address of the licence web service (WSLicencias.AbonadosRC). It points at this machine,
        ''' where nothing answers, so every call to it fails.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost:1/WebServiceMelrilia/AbonadosRC.asmx")>  _
        Public ReadOnly Property RI_WSLicencias_AbonadosRC() As String
            Get
                Return CType(Me("RI_WSLicencias_AbonadosRC"),String)
            End Get
        End Property
    End Class
End Namespace
