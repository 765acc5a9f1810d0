' Holds an article's identifier, title, summary and a dictionary of related article indexes keyed
' by string, all set once in the constructor and exposed read-only through IArticleAbstract.
Imports System.Collections.Generic

<Serializable()> _
Public Class BLArticleAbstract
    Implements IArticleAbstract
    Private m_id As String
    Private m_title As String
    Private m_description As String
    Private m_relatedArticles As Dictionary(Of String, IArticleIndex)

    Public Sub New(ByVal id As String, ByVal title As String, ByVal description As String, ByVal rArticles As Dictionary(Of String, IArticleIndex))
        Me.m_id = id
        Me.m_title = title
        Me.m_description = description
        Me.m_relatedArticles = rArticles
    End Sub

    Public ReadOnly Property ID() As String Implements IArticleAbstract.ID
        Get
            Return m_id
        End Get
    End Property

    Public ReadOnly Property Title() As String Implements IArticleAbstract.Title
        Get
            Return m_title
        End Get
    End Property

    ''' <summary>
    ''' Returns the description passed to the constructor under the name Summary.
    ''' </summary>
    Public ReadOnly Property Summary() As String Implements IArticleAbstract.Summary
        Get
            Return m_description
        End Get
    End Property

    ''' <summary>
    ''' Returns the same dictionary the constructor received, so it is Nothing if none was given,
    ''' and its contents can still be changed.
    ''' </summary>
    Public ReadOnly Property RelatedArticles() As Dictionary(Of String, IArticleIndex) Implements IArticleAbstract.RelatedArticles
        Get
            Return m_relatedArticles
        End Get
    End Property

End Class
