Namespace My

    <Global.System.Configuration.SettingsProvider(GetType(cseAjustesProvider))> _
    Partial Friend NotInheritable Class MySettings
    End Class

End Namespace
