''' <summary>
''' Exposes an article's surrounding folders above and below, plus its index entries, as lists.
''' </summary>
Public Interface IBrowserSupportArticle

    ReadOnly Property ParentFolders() As List(Of IArticleFolder)
    ReadOnly Property SubFolders() As List(Of IArticleFolder)
    ReadOnly Property Indexes() As List(Of IArticleIndex)

End Interface
