''' <summary>
''' Writable setting with an ID, a key and its data as an XML string.
''' </summary>
Public Interface IWebConfigSetting
    Property ID() As String
    Property key() As String
    Property XMLData() As String
End Interface
