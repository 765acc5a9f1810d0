''' <summary>
''' Writable article category with a parent ID for nesting, a string priority, and string-keyed
''' articles beside a separate count property.
''' </summary>
Public Interface ICategory
    Property CategoryID() As Integer
    Property ParentCategoryID() As Integer
    Property CategoryKey() As String
    Property Priority() As String
    Property CategoryDescription() As String
    Property Name() As String
    Property ArticleCount() As Integer
    Property Articles() As Dictionary(Of String, IArticle)
End Interface
