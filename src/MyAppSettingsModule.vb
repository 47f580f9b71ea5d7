''' <summary>
''' Holds one program-wide settings object, loaded on first use of the module.
''' </summary>
Module MyAppSettingsModule
    Friend AppSettings As clsSettings = clsSettings.LoadSettings()
End Module
