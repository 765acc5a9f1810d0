''' <summary>
''' Serializable catalog entry holding an ID, a description, an enum type, a number and text, plus
''' SubItems, a String-keyed dictionary of child Items, so entries nest into trees such as
''' ShoppingCart offers. Only Number and Text have setters; the other values are fixed by the
''' constructor.
''' </summary>
<Serializable()> Public Class Items
    Private m_id As String
    Private m_description As String
    Private m_number As Integer
    Private m_text As String
    Private m_type As Enumerations.GwyItemType
    Private m_subItems As Dictionary(Of String, Items)

    ''' <summary>
    ''' Leaves every field unset, so SubItems returns Nothing, unlike with the other constructor.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal id As String, ByVal description As String, ByVal type As Enumerations.GwyItemType, Optional ByVal number As Integer = 0, Optional ByVal text As String = Nothing, Optional ByVal subitems As Dictionary(Of String, Items) = Nothing, Optional consumer As String = "GWY")
        If consumer.Equals("BL") Then
            Dim numericType As Integer = type
            ' For the "BL" consumer, the ID is stored without a leading prefix as long as the
            ' decimal form of type. For example, if type's numeric value is 12, id "12ABC" becomes
            ' "ABC". An id shorter than that length throws ArgumentOutOfRangeException.
            m_id = id.Substring(numericType.ToString.Length)
        Else
            m_id = id
        End If

        m_description = description
        m_type = type
        m_number = number
        m_text = text

        If subitems Is Nothing Then
            m_subItems = New Dictionary(Of String, Items)()
        Else
            ' The caller's dictionary is stored by reference, so later changes made through either
            ' reference are seen by both.
            m_subItems = subitems
        End If
    End Sub

    Public ReadOnly Property ID() As String
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return m_description
        End Get
    End Property

    Public Property Number() As Integer
        Get
            Return m_number
        End Get
        Set(ByVal value As Integer)
            m_number = value
        End Set
    End Property

    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            m_text = value
        End Set
    End Property

    Public ReadOnly Property Type() As Enumerations.GwyItemType
        Get
            Return m_type
        End Get
    End Property

    Public ReadOnly Property SubItems() As Dictionary(Of String, Items)
        Get
            Return m_subItems
        End Get
    End Property
End Class
