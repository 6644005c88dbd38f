''' <summary>
''' Gives project code access to the shared default My.MySettings instance.
''' </summary>
<HideModuleName(), DebuggerNonUserCode()>
Friend Module SettingsAccess

    Friend Function GetSettings() As My.MySettings
        Return My.MySettings.Default
    End Function

End Module
