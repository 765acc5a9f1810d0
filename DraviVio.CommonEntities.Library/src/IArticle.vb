''' <summary>
''' Editable article record. It holds category and type IDs, text and keywords, a Deleted flag,
''' created and updated audit fields, a hit count, and related articles keyed by String.
''' </summary>
Public Interface IArticle
    Property ArticleID() As Integer
    Property CategoryID() As Integer
    Property ArticleTypeID() As Integer
    Property Title() As String
    Property Summary() As String
    Property ContentText() As String
    Property Keywords() As String
    Property Deleted() As Boolean
    Property CreatedDate() As DateTime
    Property CreatedBy() As Integer
    Property UpdatedBy() As Integer
    Property UpdatedDate() As Date
    Property HitCount() As Integer
    Property RelatedArticles() As Dictionary(Of String, IArticle)
End Interface
