''' <summary>
''' Holds a postal address as six plain strings, with no validation or formatting; each property
''' reads and writes its own field directly. The parameterless constructor leaves every field
''' Nothing, and the five-argument one leaves Zip4 Nothing. Common.ConvertBLAddressToGwyAddress
''' builds instances through the six-argument constructor, and ConvertGwyAddressToBLAddress copies
''' them back field by field. The Serializable attribute lets the standard .NET formatters persist
''' or transfer an instance.
''' </summary>
<Serializable()> _
Public Class Address


#Region "Private Fields"

    Private _address1 As String
    Private _address2 As String
    Private _city As String
    Private _state As String
    Private _zip As String
    Private _zip4 As String

#End Region
#Region "Constructors"

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Callers with a plus-four code need the six-argument overload; this one never sets _zip4.
    ''' </summary>
    Public Sub New(ByVal addr1 As String, ByVal addr2 As String, ByVal city As String, ByVal state As String, ByVal zip As String)

        _address1 = addr1
        _address2 = addr2
        _city = city
        _state = state
        _zip = zip
    End Sub

    Public Sub New(ByVal addr1 As String, ByVal addr2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal zip4 As String)

        _address1 = addr1
        _address2 = addr2
        _city = city
        _state = state
        _zip = zip
        _zip4 = zip4
    End Sub

#End Region


#Region "Pubic Property"

    ''' <summary>
    ''' Street1 and Street2 are backed by _address1 and _address2, so the field and property names
    ''' differ.
    ''' </summary>
    Public Property Street1() As String

        Get
            Return _address1
        End Get
        Set(ByVal Value As String)
            _address1 = Value
        End Set
    End Property
    Public Property Street2() As String

        Get
            Return _address2
        End Get
        Set(ByVal Value As String)
            _address2 = Value
        End Set
    End Property
    Public Property City() As String

        Get
            Return _city
        End Get
        Set(ByVal Value As String)
            _city = Value
        End Set
    End Property
    Public Property State() As String

        Get
            Return _state
        End Get
        Set(ByVal Value As String)
            _state = Value
        End Set
    End Property
    Public Property Zip() As String

        Get
            Return _zip
        End Get
        Set(ByVal Value As String)
            _zip = Value
        End Set
    End Property
    Public Property Zip4() As String

        Get
            Return _zip4
        End Get
        Set(ByVal Value As String)
            _zip4 = Value
        End Set
    End Property

#End Region
End Class
