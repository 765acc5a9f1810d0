Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.Interfaces

''' <summary>
''' Results stay Nothing until the list is assigned; the collection never creates one.
''' </summary>
<Serializable()> Public Class BLSearchResultCollection
    Implements ISearchResultCollection

    ''' <summary>
    ''' The getter returns the list itself, so callers add results by changing it. Elements are
    ''' typed only by the ISearchResult interface.
    ''' </summary>
    Private m_results As List(Of ISearchResult)

    ''' <summary>
    ''' When the collection is serialized, each element in the list is serialized too, so every
    ''' element's concrete type must itself be serializable, as BLSearchResult is.
    ''' </summary>
    Public Property results() As System.Collections.Generic.List(Of ISearchResult) Implements ISearchResultCollection.results
        Get
            Return m_results
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of ISearchResult))
            m_results = value
        End Set
    End Property
End Class


''' <summary>
''' One search hit. Values are stored as given, with no checks between fields.
''' </summary>
<Serializable()> Public Class BLSearchResult
    Implements ISearchResult

    ''' <summary>
    ''' No range or ordering is enforced on the score.
    ''' </summary>
    Private m_Score As Single
    ''' <summary>
    ''' Stored as given, with no format check; stays Nothing if never set.
    ''' </summary>
    Private m_URL As String
    ''' <summary>
    ''' Defaults to the enumeration's zero value until set, so an unset result reports that value
    ''' rather than Nothing.
    ''' </summary>
    Private m_MimeType As MimeType
    ''' <summary>
    ''' Kept as a free string alongside the MimeType enumeration, and the two are not synchronised.
    ''' </summary>
    Private m_BinaryDocumentMime As String
    ''' <summary>
    ''' DocumentID and ParentFolderID are plain integers defaulting to 0; nothing here links them to
    ''' a BLHTMLDocument or BLDocumentFolder object.
    ''' </summary>
    Private m_DocumentID As Integer
    Private m_ParentFolderID As Integer
    Private m_Title As String
    Private m_Summary As String
    ''' <summary>
    ''' Backs the HMTL property and holds content as one string, separate from Title and Summary,
    ''' with no encoding applied.
    ''' </summary>
    Private m_HMTL As String
    ''' <summary>
    ''' Holds the default Date value until set.
    ''' </summary>
    Private m_CreateDate As Date
    ''' <summary>
    ''' Defaults to the zero value of SearchResultType until set, so code that branches on it sees
    ''' that value for an unset result.
    ''' </summary>
    Private m_resultType As SearchResultType

#Region "ISearchResult Implementation"
    Public Property URL() As String Implements ISearchResult.URL
        Get
            Return m_URL
        End Get
        Set(ByVal value As String)
            m_URL = value
        End Set
    End Property

    Public Property MimeType() As Enumerations.MimeType Implements ISearchResult.MimeType
        Get
            Return m_MimeType
        End Get
        Set(ByVal value As Enumerations.MimeType)
            m_MimeType = value
        End Set
    End Property

    Public Property BinaryDocumentMimeType() As String Implements ISearchResult.BinaryDocumentMimeType
        Get
            Return m_BinaryDocumentMime
        End Get
        Set(ByVal value As String)
            m_BinaryDocumentMime = value
        End Set
    End Property

    ''' <summary>
    ''' Single precision; the value is returned exactly as set, and this class does no sorting of
    ''' results by score.
    ''' </summary>
    Public Property Score() As Single Implements ISearchResult.Score
        Get
            Return m_Score
        End Get
        Set(ByVal value As Single)
            m_Score = value
        End Set
    End Property

    Public Property DocumentID() As Integer Implements ISearchResult.DocumentID
        Get
            Return m_DocumentID
        End Get
        Set(ByVal value As Integer)
            m_DocumentID = value
        End Set
    End Property

    Public Property ParentFolderID() As Integer Implements ISearchResult.ParentFolderID
        Get
            Return m_ParentFolderID
        End Get
        Set(ByVal value As Integer)
            m_ParentFolderID = value
        End Set
    End Property

    Public Property Title() As String Implements ISearchResult.Title
        Get
            Return m_Title
        End Get
        Set(ByVal value As String)
            m_Title = value
        End Set
    End Property

    Public Property Summary() As String Implements ISearchResult.Summary
        Get
            Return m_Summary
        End Get
        Set(ByVal value As String)
            m_Summary = value
        End Set
    End Property

    Public Property HMTL() As String Implements ISearchResult.HMTL
        Get
            Return m_HMTL
        End Get
        Set(ByVal value As String)
            m_HMTL = value
        End Set
    End Property

    ''' <summary>
    ''' Date is a value type, so this property never returns Nothing; an unset date can be told
    ''' apart only by comparing it with the default Date.
    ''' </summary>
    Public Property CreateDate() As Date Implements ISearchResult.CreateDate
        Get
            Return m_CreateDate
        End Get
        Set(ByVal value As Date)
            m_CreateDate = value
        End Set
    End Property

    ''' <summary>
    ''' Plain read and write of m_resultType; changing it does not alter MimeType or URL.
    ''' </summary>
    Public Property resultType() As SearchResultType Implements ISearchResult.resultType
        Get
            Return m_resultType
        End Get
        Set(ByVal value As SearchResultType)
            m_resultType = value
        End Set
    End Property
    

#End Region

End Class
