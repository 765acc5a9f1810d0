' Carries one configuration entry through IWebConfigSetting: an identifier, a key and an XML
' string. Each property reads and writes its field directly. The XML is kept as raw text and is
' never parsed or checked here.
Imports System
Imports DraviVio.CommonEntities.Library.Enumerations

<Serializable()> _
Public Class BLWebConfigSetting
    Implements IWebConfigSetting

    Private m_id As String
    Private m_key As String
    ''' <summary>
    ''' Nothing until assigned, as are the other two fields.
    ''' </summary>
    Private m_XMLData As String

    Public Property ID() As String Implements IWebConfigSetting.ID
        Get
            Return Me.m_id
        End Get
        Set(ByVal value As String)
            Me.m_id = value
        End Set
    End Property

    Public Property key() As String Implements IWebConfigSetting.key
        Get
            Return Me.m_key
        End Get
        Set(ByVal value As String)
            Me.m_key = value
        End Set
    End Property
    Public Property XMLData() As String Implements IWebConfigSetting.XMLData
        Get
            Return Me.m_XMLData
        End Get
        Set(ByVal value As String)
            Me.m_XMLData = value
        End Set
    End Property

End Class
