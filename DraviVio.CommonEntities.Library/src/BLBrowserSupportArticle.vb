' Groups what a support-article browse view needs: a list of parent folders, a list of subfolders
' and a list of article indexes. The constructor keeps all three lists as given and the properties
' return them unchanged, so they may be Nothing, and a change made through one holder is seen by
' every other holder.
Imports System.Collections.Generic

<Serializable()> _
Public Class BLBrowserSupportArticle
    Implements IBrowserSupportArticle
    Private m_parentfolders As List(Of IArticleFolder)
    Private m_subfolders As List(Of IArticleFolder)
    Private m_indexes As List(Of IArticleIndex)
    Public Sub New(ByVal parentFolders As List(Of IArticleFolder), ByVal subFolders As List(Of IArticleFolder), ByVal indexes As List(Of IArticleIndex))
        Me.m_parentfolders = parentFolders
        Me.m_subfolders = subFolders
        Me.m_indexes = indexes
    End Sub
    Public ReadOnly Property ParentFolders As List(Of IArticleFolder) Implements IBrowserSupportArticle.ParentFolders
        Get
            Return Me.m_parentfolders
        End Get
    End Property
    Public ReadOnly Property SubFolders As List(Of IArticleFolder) Implements IBrowserSupportArticle.SubFolders
        Get
            Return Me.m_subfolders
        End Get
    End Property
    Public ReadOnly Property Indexes As List(Of IArticleIndex) Implements IBrowserSupportArticle.Indexes
        Get
            Return Me.m_indexes
        End Get
    End Property
End Class
