''' <summary>
''' Every value is set once in the constructor and exposed only through read-only properties that
''' mirror the IELOA members.
''' </summary>
<System.Serializable()> Public Class BLELOA
    Implements IOrder.IELOA

    ''' <summary>
    ''' There are twenty String parameters and one String array, all passed by position. Swapping
    ''' two of them still compiles and silently puts values into the wrong properties, so callers
    ''' must keep the exact order.
    ''' </summary>
    Public Sub New(ByVal userIDField As String, ByVal passwordField As String, ByVal eLOANameField As String, ByVal versionField As String, ByVal dNISField As String, ByVal telephoneNbrField As String, ByVal firstNameField As String, ByVal lastNameField As String, ByVal affiliateIDField As String, ByVal affiliateNameField As String, ByVal affiliateTypeField As String, ByVal decisionMakerField As String, ByVal securityTypeField As String, ByVal securityValueField As String, ByVal localField As String, ByVal localTollField As String, ByVal longDistanceField As String, ByVal e911Field As String, ByVal statusField As String, ByVal reasonCodeField As String, ByVal wTNsField As String())
        ' Each argument is stored exactly as passed, with no check for Nothing, empty or length.
        ' Any property can therefore return Nothing if the caller passed Nothing.
        m_userIDField = userIDField
        m_passwordField = passwordField
        m_eLOANameField = eLOANameField
        m_versionField = versionField
        m_dNISField = dNISField
        m_telephoneNbrField = telephoneNbrField
        m_firstNameField = firstNameField
        m_lastNameField = lastNameField
        m_affiliateIDField = affiliateIDField
        m_affiliateNameField = affiliateNameField
        m_affiliateTypeField = affiliateTypeField
        m_decisionMakerField = decisionMakerField
        m_securityTypeField = securityTypeField
        m_securityValueField = securityValueField
        m_localField = localField
        m_localTollField = localTollField
        m_longDistanceField = longDistanceField
        m_e911Field = e911Field
        m_statusField = statusField
        m_reasonCodeField = reasonCodeField
        ' The assignment order is free, since every line writes a different field. The mapping
        ' from parameter to field is what must stay matched.
        m_wTNsField = wTNsField
    End Sub

    ''' <summary>
    ''' No field has an initializer and no member outside the constructor writes them, so each value
    ''' comes only from the constructor call.
    ''' </summary>
    Private m_userIDField As String

    ''' <summary>
    ''' The class is marked Serializable and no field is excluded with NonSerialized. This value is
    ''' therefore written out along with every other field when an instance is serialized.
    ''' </summary>
    Private m_passwordField As String

    Private m_eLOANameField As String

    Private m_versionField As String

    Private m_dNISField As String

    Private m_telephoneNbrField As String

    Private m_firstNameField As String

    Private m_lastNameField As String

    Private m_affiliateIDField As String

    Private m_affiliateNameField As String

    Private m_affiliateTypeField As String

    Private m_decisionMakerField As String

    Private m_securityTypeField As String

    Private m_securityValueField As String

    Private m_localField As String

    Private m_localTollField As String

    Private m_longDistanceField As String

    Private m_e911Field As String

    Private m_statusField As String

    Private m_reasonCodeField As String

    ''' <summary>
    ''' The array reference is stored without a copy, and Nothing stays Nothing.
    ''' </summary>
    Private m_wTNsField() As String

    ''' <summary>
    ''' The properties are listed alphabetically, not in constructor order. Adding a value takes
    ''' four matching edits: a field, a constructor parameter, its assignment, and a property that
    ''' Implements the matching IELOA member.
    ''' </summary>
    Public ReadOnly Property affiliateIDField() As String Implements IOrder.IELOA.affiliateIDField
        Get
            Return Me.m_affiliateIDField
        End Get

    End Property

    Public ReadOnly Property affiliateNameField() As String Implements IOrder.IELOA.affiliateNameField
        Get
            Return Me.m_affiliateNameField
        End Get

    End Property

    Public ReadOnly Property affiliateTypeField() As String Implements IOrder.IELOA.affiliateTypeField
        Get
            Return Me.m_affiliateTypeField
        End Get

    End Property

    Public ReadOnly Property decisionMakerField() As String Implements IOrder.IELOA.decisionMakerField
        Get
            Return Me.m_decisionMakerField
        End Get

    End Property

    Public ReadOnly Property dNISField() As String Implements IOrder.IELOA.dNISField
        Get
            Return Me.m_dNISField
        End Get

    End Property

    Public ReadOnly Property e911Field() As String Implements IOrder.IELOA.e911Field
        Get
            Return Me.m_e911Field
        End Get

    End Property

    Public ReadOnly Property eLOANameField() As String Implements IOrder.IELOA.eLOANameField
        Get
            Return Me.m_eLOANameField
        End Get

    End Property

    Public ReadOnly Property firstNameField() As String Implements IOrder.IELOA.firstNameField
        Get
            Return Me.m_firstNameField
        End Get

    End Property

    Public ReadOnly Property lastNameField() As String Implements IOrder.IELOA.lastNameField
        Get
            Return Me.m_lastNameField
        End Get

    End Property

    Public ReadOnly Property localField() As String Implements IOrder.IELOA.localField
        Get
            Return Me.m_localField
        End Get

    End Property

    Public ReadOnly Property localTollField() As String Implements IOrder.IELOA.localTollField
        Get
            Return Me.m_localTollField
        End Get

    End Property

    Public ReadOnly Property longDistanceField() As String Implements IOrder.IELOA.longDistanceField
        Get
            Return Me.m_longDistanceField
        End Get

    End Property

    ''' <summary>
    ''' The getter returns the stored string unchanged, the same as every other getter here.
    ''' </summary>
    Public ReadOnly Property passwordField() As String Implements IOrder.IELOA.passwordField
        Get
            Return Me.m_passwordField
        End Get

    End Property

    Public ReadOnly Property reasonCodeField() As String Implements IOrder.IELOA.reasonCodeField
        Get
            Return Me.m_reasonCodeField
        End Get

    End Property

    Public ReadOnly Property securityTypeField() As String Implements IOrder.IELOA.securityTypeField
        Get
            Return Me.m_securityTypeField
        End Get

    End Property

    Public ReadOnly Property securityValueField() As String Implements IOrder.IELOA.securityValueField
        Get
            Return Me.m_securityValueField
        End Get

    End Property

    Public ReadOnly Property statusField() As String Implements IOrder.IELOA.statusField
        Get
            Return Me.m_statusField
        End Get

    End Property

    Public ReadOnly Property telephoneNbrField() As String Implements IOrder.IELOA.telephoneNbrField
        Get
            Return Me.m_telephoneNbrField
        End Get

    End Property

    Public ReadOnly Property userIDField() As String Implements IOrder.IELOA.userIDField
        Get
            Return Me.m_userIDField
        End Get

    End Property

    ''' <summary>
    ''' The version is kept as plain text. Nothing in this class parses or compares it.
    ''' </summary>
    Public ReadOnly Property versionField() As String Implements IOrder.IELOA.versionField
        Get
            Return Me.m_versionField
        End Get

    End Property

    ''' <summary>
    ''' This returns the stored array itself, so changing its elements changes this object even
    ''' though the property is read-only.
    ''' </summary>
    Public ReadOnly Property wTNsField() As String() Implements IOrder.IELOA.wTNsField
        Get
            Return Me.m_wTNsField
        End Get

    End Property

End Class
