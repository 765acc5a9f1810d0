''' <summary>
''' lite non detail properties of article
''' </summary>
''' <remarks></remarks>
Public Interface IArticleAbstract
    ReadOnly Property ID() As String
    ReadOnly Property Title() As String
    ReadOnly Property Summary() As String
    ''' <summary>
    ''' Related articles are keyed by string and held as index entries, not as full articles.
    ''' </summary>
    ReadOnly Property RelatedArticles() As Dictionary(Of String, IArticleIndex)
End Interface
