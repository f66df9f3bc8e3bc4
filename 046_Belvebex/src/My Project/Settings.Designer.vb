Option Strict On
Option Explicit On

Namespace My

    ' The settings of Settings.settings. PastaProgramas: the folder of the programs this one
    ' starts (RoboBelvebex and the type 4 programs), relative to the program's own folder; this
    ' edition is built into a folder of its own, one below the others.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("..")> _
        Public ReadOnly Property PastaProgramas() As String
            Get
                Return CType(Me("PastaProgramas"), String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.Belvebex.My.MySettings
            Get
                Return Global.Belvebex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
