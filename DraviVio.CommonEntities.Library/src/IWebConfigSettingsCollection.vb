''' <summary>
''' Wraps a writable list of settings under WebConfigSetting.
''' </summary>
Public Interface IWebConfigSettingsCollection
    Property WebConfigSetting() As List(Of IWebConfigSetting)
End Interface
