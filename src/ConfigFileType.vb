''' <summary>
''' Two-valued choice between a WebConfig and an AppConfig configuration file.
''' </summary>
Public Enum ConfigFileType
    WebConfig
    AppConfig
End Enum
