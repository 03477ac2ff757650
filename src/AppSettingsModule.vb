<Global.Microsoft.VisualBasic.HideModuleName()>
<Global.System.Diagnostics.DebuggerNonUserCode()>
Friend Module AppSettingsModule
    <Global.System.ComponentModel.Design.HelpKeyword("My.Settings")>
    Friend ReadOnly Property Settings() As AppSettings
        Get
            ' Each read returns whatever AppSettings.Default gives, so Settings and
            ' AppSettings.Default can be used interchangeably anywhere.
            Return AppSettings.Default
        End Get
    End Property
End Module
