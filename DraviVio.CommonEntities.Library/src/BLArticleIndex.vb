' Holds one article index entry: identifier, title, category and type, all set once by the
' constructor and exposed read-only through IArticleIndex. Instances can fill the IArticleIndex
' collections held by BLArticleAbstract and BLBrowserSupportArticle.
Imports DraviVio.CommonEntities.Library.Enumerations

<Serializable()> _
Public Class BLArticleIndex
    Implements IArticleIndex
    Private m_id As String
    Private m_category As ArticleCategory
    Private m_title As String
    Private m_type As ArticleType
    Public Sub New(ByVal id As String, ByVal title As String, ByVal category As ArticleCategory, ByVal type As ArticleType)
        Me.m_id = id
        Me.m_title = title
        Me.m_category = category
        Me.m_type = type
    End Sub
    Public ReadOnly Property ID() As String Implements IArticleIndex.ID
        Get
            Return m_id
        End Get
    End Property
    Public ReadOnly Property Category() As ArticleCategory Implements IArticleIndex.Category
        Get
            Return m_category
        End Get
    End Property
    Public ReadOnly Property Title() As String Implements IArticleIndex.Title
        Get
            Return m_title
        End Get
    End Property
    Public ReadOnly Property Type() As ArticleType Implements IArticleIndex.Type
        Get
            Return m_type
        End Get
    End Property
End Class
