''' <summary>
''' The program's settings, read as My.Settings. Their values ship in App.config (built into
''' Panchromatic.exe.config), where a user can change them; the defaults below are the same.
''' </summary>
Public Class Settings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' True: Standard and Detailed use their fixed cut-offs; False: the thresholds below.
    ''' </summary>
    <Global.System.Configuration.ApplicationScopedSetting(),
     Global.System.Configuration.DefaultSettingValue("True")>
    Public ReadOnly Property UseDefaultModeBrightness() As Boolean
        Get
            Return CType(Me("UseDefaultModeBrightness"), Boolean)
        End Get
    End Property

    ''' <summary>
    ''' Standard mode's darkness thresholds (0 to 100), rising.
    ''' </summary>
    <Global.System.Configuration.ApplicationScopedSetting(),
     Global.System.Configuration.DefaultSettingValue("<?xml version=""1.0"" encoding=""utf-16""?><ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><string>20</string><string>50</string><string>80</string></ArrayOfString>")>
    Public ReadOnly Property Mode2BrightnessThresholds() As Global.System.Collections.Specialized.StringCollection
        Get
            Return CType(Me("Mode2BrightnessThresholds"), Global.System.Collections.Specialized.StringCollection)
        End Get
    End Property

    ''' <summary>
    ''' Detailed mode's darkness thresholds (0 to 100), rising.
    ''' </summary>
    <Global.System.Configuration.ApplicationScopedSetting(),
     Global.System.Configuration.DefaultSettingValue("<?xml version=""1.0"" encoding=""utf-16""?><ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><string>15</string><string>30</string><string>50</string><string>70</string><string>85</string></ArrayOfString>")>
    Public ReadOnly Property Mode3BrightnessThresholds() As Global.System.Collections.Specialized.StringCollection
        Get
            Return CType(Me("Mode3BrightnessThresholds"), Global.System.Collections.Specialized.StringCollection)
        End Get
    End Property

End Class

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty

        Private ReadOnly objSettings As New Global.Panchromatic.Settings

        Friend ReadOnly Property Settings() As Global.Panchromatic.Settings
            Get
                Return objSettings
            End Get
        End Property

    End Module

End Namespace
