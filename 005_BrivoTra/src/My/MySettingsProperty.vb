Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' My.Settings: the settings of My/MySettings.Designer.vb.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        ''' <summary>
        ''' HideModuleNameAttribute on the module lets callers write My.Settings instead of naming
        ''' MySettingsProperty.
        ''' </summary>
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.BrivoTra.My.MySettings
            Get
                ' Each call returns MySettings.Default, so every use of My.Settings reads and
                ' writes whatever object Default supplies.
                Return Global.BrivoTra.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
