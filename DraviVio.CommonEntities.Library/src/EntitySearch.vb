''' <summary>
''' Groups the data shapes used by search: enumerations that tag a hit's content kind and source,
''' two response types that each carry one SearchResultCollection, the SearchResult record held in
''' that collection's list, and a read-only request for registering a person for updates. None of
''' these types runs a search. Callers fill the properties and pass the objects on. Collection and
''' list fields start as Nothing until a caller assigns them.
''' </summary>
Public Class EntitySearch

#Region " Nested Enumerations "

    ''' <summary>
    ''' Each member has an explicit value, so inserting or reordering members does not change the
    ''' integer stored or serialized for existing ones. The list mixes file formats with entries for
    ''' articles read from the database. A SearchResult that was never given a value reads as PDF
    ''' (0).
    ''' </summary>
    Public Enum MimeType
        PDF = 0
        TXT = 1
        DOC = 2
        SUPPORT_ARTICLE_FROM_DB = 3
        CONTENT_ARTICLE_FROM_DB = 4
        bing = 5
        powerpoint = 6
        word = 7
        xls = 8
    End Enum

    ''' <summary>
    ''' Classifies where a hit came from. A new SearchResult's resultType is Support, the member
    ''' with value 0, until it is set.
    ''' </summary>
    Public Enum SearchResultType
        Support = 0
        Site = 1
        Document = 2
        Web = 3
    End Enum


#End Region

#Region "Private Classes"

    Public Class SearchProvider
        ''' <summary>
        ''' Template for a full-text FREETEXT query over the Summary column of the Htmldocument
        ''' table. Composite formatting puts the search text at {0} inside the parentheses, so the
        ''' terms x y give FREETEXT(Summary,'(x y) ').
        ''' </summary>
        Private m_exactMatchQuery As String = "SELECT Summary FROM Htmldocument WHERE FREETEXT(Summary,'({0}) ')"
    End Class

#End Region

#Region "Search Requests and Responses"

    ''' <summary>
    ''' Carries site search hits in the shape the provider result contract expects. It has the same
    ''' members as SearchSupportResponse, so callers tell the two apart by type alone.
    ''' </summary>
    <Serializable()> _
    Public Class SearchSiteResponse
        Inherits ProviderResults
        Implements IProviderResults

        ''' <summary>
        ''' Starts as Nothing, so a consumer has to check it before reading results.
        ''' </summary>
        Private m_SearchResultCollection As SearchResultCollection
        Public Property SearchResultCollection() As SearchResultCollection
            Get
                Return m_SearchResultCollection
            End Get
            Set(ByVal Value As SearchResultCollection)
                m_SearchResultCollection = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Support-search counterpart of SearchSiteResponse, with the same single collection property,
    ''' which is also Nothing until assigned.
    ''' </summary>
    <Serializable()> _
    Public Class SearchSupportResponse
        Inherits ProviderResults
        Implements IProviderResults

        Private m_SearchResultCollection As SearchResultCollection
        Public Property SearchResultCollection() As SearchResultCollection
            Get
                Return m_SearchResultCollection
            End Get
            Set(ByVal Value As SearchResultCollection)
                m_SearchResultCollection = Value
            End Set
        End Property
    End Class
#End Region

#Region "Collection Classes"


    ''' <summary>
    ''' Wraps a generic list so the whole list can be swapped through the results property.
    ''' </summary>
    <Serializable()> _
    Public Class SearchResultCollection

        ''' <summary>
        ''' No constructor creates this list. On a new instance, results returns Nothing, and adding
        ''' to it fails until a caller assigns a List.
        ''' </summary>
        Private m_results As System.Collections.Generic.List(Of SearchResult)
        Public Property results() As System.Collections.Generic.List(Of SearchResult)
            Get
                Return m_results
            End Get
            Set(ByVal Value As System.Collections.Generic.List(Of SearchResult))
                m_results = Value
            End Set
        End Property

    End Class
#End Region

#Region "Individual Classes"

    ''' <summary>
    ''' One search hit. Every field is a plain value set by whoever builds the result, with no
    ''' validation and no derived values.
    ''' </summary>
    <Serializable()> _
    Public Class SearchResult

        ''' <summary>
        ''' Score is a Single. Nothing here fixes its range or which direction sorts best.
        ''' </summary>
        Private m_Score As Single
        Private m_URL As String
        ''' <summary>
        ''' This enum field defaults to PDF. It sits beside m_BinaryDocumentMime, a free-form string
        ''' that this class never checks against the enum.
        ''' </summary>
        Private m_MimeType As MimeType
        Private m_BinaryDocumentMime As String
        Private m_DocumentID As Integer
        Private m_ParentFolderID As Integer
        Private m_Title As String
        Private m_Summary As String
        Private m_HMTL As String

        ''' <summary>
        ''' Holds Date's default value until it is set, not the time the object was created.
        ''' </summary>
        Private m_CreateDate As Date

        Public Property URL() As String
            Get
                Return m_URL
            End Get
            Set(ByVal Value As String)
                m_URL = Value
            End Set
        End Property

        Public Property MimeType() As MimeType
            Get
                Return m_MimeType
            End Get
            Set(ByVal Value As MimeType)
                m_MimeType = Value
            End Set
        End Property

        Public Property BinaryDocumentMimeType() As String
            Get
                Return m_BinaryDocumentMime
            End Get
            Set(ByVal Value As String)
                m_BinaryDocumentMime = Value
            End Set
        End Property

        Public Property Score() As Single
            Get
                Return m_Score
            End Get
            Set(ByVal Value As Single)
                m_Score = Value
            End Set
        End Property

        Public Property DocumentID() As Integer
            Get
                Return m_DocumentID
            End Get
            Set(ByVal Value As Integer)
                m_DocumentID = Value
            End Set
        End Property

        Public Property ParentFolderID() As Integer
            Get
                Return m_ParentFolderID
            End Get
            Set(ByVal Value As Integer)
                m_ParentFolderID = Value
            End Set
        End Property

        Public Property Title() As String
            Get
                Return m_Title
            End Get
            Set(ByVal Value As String)
                m_Title = Value
            End Set
        End Property

        Public Property Summary() As String
            Get
                Return m_Summary
            End Get
            Set(ByVal Value As String)
                m_Summary = Value
            End Set
        End Property

        Public Property HMTL() As String
            Get
                Return m_HMTL
            End Get
            Set(ByVal Value As String)
                m_HMTL = Value
            End Set
        End Property

        Public Property CreateDate() As Date
            Get
                Return m_CreateDate
            End Get
            Set(ByVal Value As Date)
                m_CreateDate = Value
            End Set
        End Property


        Private m_resultType As SearchResultType
        Public Property resultType() As SearchResultType
            Get
                Return m_resultType
            End Get
            Set(ByVal Value As SearchResultType)
                m_resultType = Value
            End Set
        End Property


    End Class
#End Region

#Region "Smart Research"


    ''' <summary>
    ''' Read-only registration request. The constructor is the only place the ten values are set, so
    ''' an instance cannot change after creation. Each argument, including Nothing or an empty
    ''' string, is stored exactly as passed.
    ''' </summary>
    <Serializable()> _
    Public Class RegisterForUpdatesRequest
        Inherits ProviderRequests
        Implements IProviderParameters


        Private m_lastName As String
        Private m_firstName As String
        Private m_street As String
        Private m_apt As String
        Private m_city As String
        Private m_state As String
        Private m_zip As String
        Private m_phone As String
        Private m_email As String
        Private m_trackingID As String

        ''' <summary>
        ''' The argument order puts last name before first name. Swapping them at a call site still
        ''' compiles, because every parameter is a String.
        ''' </summary>
        Public Sub New(ByVal lastName As String, ByVal firstName As String, _
                       ByVal street As String, ByVal apt As String, ByVal city As String, _
                       ByVal state As String, ByVal zip As String, _
                       ByVal phone As String, ByVal email As String, ByVal trackingID As String)

            m_lastName = lastName
            m_firstName = firstName
            m_street = street
            m_apt = apt
            m_city = city
            m_state = state
            m_zip = zip
            m_phone = phone
            m_email = email
            m_trackingID = trackingID

        End Sub

        Public ReadOnly Property LastName() As String
            Get
                Return m_lastName
            End Get
        End Property

        Public ReadOnly Property FirstName() As String
            Get
                Return m_firstName
            End Get
        End Property

        Public ReadOnly Property Street() As String
            Get
                Return m_street
            End Get
        End Property

        Public ReadOnly Property Apt() As String
            Get
                Return m_apt
            End Get
        End Property

        Public ReadOnly Property City() As String
            Get
                Return m_city
            End Get
        End Property

        Public ReadOnly Property State() As String
            Get
                Return m_state
            End Get
        End Property

        Public ReadOnly Property Zip() As String
            Get
                Return m_zip
            End Get
        End Property

        Public ReadOnly Property Phone() As String
            Get
                Return m_phone
            End Get
        End Property

        Public ReadOnly Property Email() As String
            Get
                Return m_email
            End Get
        End Property

        Public ReadOnly Property TrackingID() As String
            Get
                Return m_trackingID
            End Get
        End Property

    End Class

#End Region

End Class
