' Serializable holder for a list of configuration settings, exposed read-write through the
' interface property with no copying or validation.
Imports DraviVio.CommonEntities.Library.Interfaces
Imports DraviVio.CommonEntities.Library.Enumerations

<Serializable()> Public Class BLWebConfigSettingsCollection
    Implements IWebConfigSettingsCollection

    ''' <summary>
    ''' Nothing until the setter assigns a list; the getter returns that same list instance.
    ''' </summary>
    Private m_WebConfigSetting As List(Of IWebConfigSetting)

    Public Property WebConfigSetting() As List(Of IWebConfigSetting) Implements IWebConfigSettingsCollection.WebConfigSetting
        Get
            Return m_WebConfigSetting
        End Get
        Set(ByVal value As List(Of IWebConfigSetting))
            m_WebConfigSetting = value
        End Set
    End Property
End Class
