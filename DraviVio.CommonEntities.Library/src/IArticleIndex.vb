' Read-only index entry naming an article by ID, title, category and kind.
Imports DraviVio.CommonEntities.Library.Enumerations

Public Interface IArticleIndex
    ReadOnly Property ID() As String
    ReadOnly Property Title() As String
    ReadOnly Property Category() As ArticleCategory
    ReadOnly Property Type() As ArticleType
End Interface
