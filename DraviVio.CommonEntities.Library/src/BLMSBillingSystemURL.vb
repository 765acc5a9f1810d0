''' <summary>
''' Holds a billing system name, a URL and three more string values named D, K and S. Each is a
''' plain read-write property with no checks, exposed through IMSBillingSystemURL. OWNERDATA,
''' defined in the same file, is a serializable structure holding an ID, a description and a name;
''' as a structure it is copied on assignment.
''' </summary>
<Serializable()> _
Public Class BLMSBillingSystemURL
    Implements IMSBillingSystemURL

    Private m_BillingSys As String
    Private m_URL As String
    Private m_D As String
    Private m_K As String
    Private m_S As String

    Public Property BillingSys() As String Implements IMSBillingSystemURL.BillingSys
        Get
            Return m_BillingSys
        End Get
        Set(ByVal Value As String)
            m_BillingSys = Value
        End Set
    End Property

    ''' <summary>
    ''' D, K and S are stored and returned as given; nothing here combines them with URL.
    ''' </summary>
    Public Property D() As String Implements IMSBillingSystemURL.D
        Get
            Return m_D
        End Get
        Set(ByVal Value As String)
            m_D = Value
        End Set
    End Property

    Public Property K() As String Implements IMSBillingSystemURL.K
        Get
            Return m_K
        End Get
        Set(ByVal Value As String)
            m_K = Value
        End Set
    End Property

    Public Property S() As String Implements IMSBillingSystemURL.S
        Get
            Return m_S
        End Get
        Set(ByVal Value As String)
            m_S = Value
        End Set
    End Property

    Public Property URL() As String Implements IMSBillingSystemURL.URL
        Get
            Return m_URL
        End Get
        Set(ByVal Value As String)
            m_URL = Value
        End Set
    End Property

End Class

''' <summary>
''' Value type: assignment copies all three strings, so edits made through one variable are not seen
''' through another.
''' </summary>
<Serializable()> _
Public Structure OWNERDATA
    Private m_ID As String
    Private m_description As String
    Private m_Name As String

    Public Property ID() As String
        Get
            Return m_ID
        End Get
        Set(ByVal value As String)
            m_ID = value
        End Set
    End Property

    Public Property DESCRIPTION() As String
        Get
            Return m_description
        End Get
        Set(ByVal value As String)
            m_description = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property
End Structure
