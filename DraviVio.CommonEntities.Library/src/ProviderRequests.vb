Imports System

<Serializable()> _
Public Class ProviderRequests
#Region "Public Constructors"
    Sub New()
        ' Starting at String.Empty means SourceIPAddress reads as a string rather than Nothing
        ' until a caller assigns another value.
        m_sourceIPAddress = String.Empty
    End Sub
#End Region

#Region "Public Properties"
    Private m_sourceIPAddress As String
    Public Property SourceIPAddress() As String
        Get
            Return m_sourceIPAddress
        End Get
        Set(ByVal value As String)
            m_sourceIPAddress = value
        End Set
    End Property
#End Region
End Class
