Imports System

''' <summary>
''' Base class for every provider type here. Deriving from MarshalByRefObject lets a provider be
''' reached across application domains through a proxy instead of being copied.
''' </summary>
Public MustInherit Class GatewayProvider
Inherits MarshalByRefObject
Implements IGatewayProvider


#Region "Protected, Private Abstract Methods/Properties"
    Private m_Data As System.Xml.XmlNode

    Protected Property Data() As System.Xml.XmlNode
        Get
            Return m_Data
        End Get
        Set(ByVal value As System.Xml.XmlNode)
            m_Data = value
        End Set
    End Property
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Parses configData as XML and stores its root element in Data, replacing any earlier value.
    ''' Malformed text throws XmlException and leaves Data unchanged.
    ''' </summary>
    Public Sub Populate(ByVal configData As String) Implements IGatewayProvider.Populate
        Try
            Dim xml As System.Xml.XmlDocument
            Dim node As System.Xml.XmlNode

            xml = New System.Xml.XmlDocument
            ' With no resolver, the parser fetches no external DTDs or entities that the
            ' configuration text refers to.
            xml.XmlResolver = Nothing
            xml.LoadXml(configData)
            node = xml.DocumentElement

            Me.Data = node
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returning Nothing gives the remoting lease no expiry, so a remoted provider is not dropped
    ''' when the default lease time runs out.
    ''' </summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function
#End Region
End Class
