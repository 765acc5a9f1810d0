''' <summary>
''' Carries configuration settings back from a provider. The response holds one collection object,
''' which wraps a list of settings, and each setting pairs an ID and key with a value kept as raw
''' XML text. Both levels start as Nothing, so a reader checks the collection and then its list
''' before iterating.
''' </summary>
Public Class EntityWebConfig

    <Serializable()> _
    Public Class GetWebConfigSettingsResponse
        Inherits ProviderResults
        Implements IProviderResults

        Private m_WebConfigSettingsCollection As WebConfigSettingsCollection
        Public Property BLWebConfigSettingsCollection() As WebConfigSettingsCollection
            Get
                Return m_WebConfigSettingsCollection
            End Get
            Set(ByVal value As WebConfigSettingsCollection)
                m_WebConfigSettingsCollection = value
            End Set
        End Property

    End Class


    <Serializable()> _
    Public Class WebConfigSettingsCollection

        Private m_WebConfigSetting As List(Of WebConfigSetting)

        Public Property WebConfigSetting() As List(Of WebConfigSetting)
            Get
                Return m_WebConfigSetting
            End Get
            Set(ByVal value As List(Of WebConfigSetting))
                m_WebConfigSetting = value
            End Set
        End Property

    End Class

    <Serializable()> _
    Public Class WebConfigSetting

        ''' <summary>
        ''' The ID is a String here, not an Integer as on the other entities.
        ''' </summary>
        Private m_id As String
        Public Property ID() As String
            Get
                Return m_id
            End Get
            Set(ByVal value As String)
                m_id = value
            End Set
        End Property

        Private m_key As String
        Public Property key() As String
            Get
                Return m_key
            End Get
            Set(ByVal value As String)
                m_key = value
            End Set
        End Property

        ''' <summary>
        ''' The setting's payload is stored as unparsed XML text, and parsing is left to the
        ''' consumer.
        ''' </summary>
        Private m_XMLData As String
        Public Property XMLData() As String
            Get
                Return m_XMLData
            End Get
            Set(ByVal value As String)
                m_XMLData = value
            End Set
        End Property

    End Class

End Class
