' Models a folder of articles with an identifier, title, category and list of subfolders, plus a
' nested subfolder class holding an identifier, a title and its own subfolder list. Because each
' subfolder's list can hold further subfolders, the two classes together form a tree whose depth
' is set by whoever builds the lists. Nothing here limits that depth or looks for a subfolder that
' contains itself.
Imports System.Collections.Generic
Imports DraviVio.CommonEntities.Library.Enumerations

<Serializable()> _
Public Class BLArticleFolder
    Implements IArticleFolder
    Private m_category As ArticleCategory
    Private m_id As String
    Private m_subFolders As List(Of IArticleFolder.IArticleSubFolder)
    Private m_title As String
#Region "BLArticleSubFolder Class"
    ''' <summary>
    ''' Tree node below a folder; unlike the folder it has no category, and its SubFolders may hold
    ''' further BLArticleSubFolder nodes to any depth.
    ''' </summary>
    <Serializable()> _
    Public Class BLArticleSubFolder
        Implements IArticleFolder.IArticleSubFolder
        Private m_id As String
        Private m_subFolders As List(Of IArticleFolder.IArticleSubFolder)
        Private m_title As String
        Public Sub New(ByVal id As String, ByVal title As String, ByVal subFolders As List(Of IArticleFolder.IArticleSubFolder))
            Me.m_id = id
            Me.m_title = title
            Me.m_subFolders = subFolders
        End Sub
        Public ReadOnly Property ID As String Implements IArticleFolder.IArticleSubFolder.ID
            Get
                Return Me.m_id
            End Get
        End Property

        Public ReadOnly Property SubFolders As List(Of IArticleFolder.IArticleSubFolder) Implements IArticleFolder.IArticleSubFolder.SubFolders
            Get
                Return Me.m_subFolders
            End Get
        End Property

        Public ReadOnly Property Title As String Implements IArticleFolder.IArticleSubFolder.Title
            Get
                Return Me.m_title
            End Get
        End Property
    End Class
#End Region

    ''' <summary>
    ''' The subfolder list is stored as given, so a folder with no children may hold Nothing or an
    ''' empty list.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal title As String, ByVal category As ArticleCategory, ByVal subFolders As List(Of IArticleFolder.IArticleSubFolder))
        Me.m_id = id
        Me.m_title = title
        Me.m_category = category
        Me.m_subFolders = subFolders
    End Sub

    Public ReadOnly Property ID As String Implements IArticleFolder.ID
        Get
            Return Me.m_id
        End Get
    End Property

    Public ReadOnly Property Title As String Implements IArticleFolder.Title
        Get
            Return Me.m_title
        End Get
    End Property

    Public ReadOnly Property Category As ArticleCategory Implements IArticleFolder.Category
        Get
            Return Me.m_category
        End Get
    End Property
    ''' <summary>
    ''' Returns only the first level of subfolders; deeper levels are reached through each
    ''' subfolder's own SubFolders.
    ''' </summary>
    Public ReadOnly Property SubFolders As List(Of IArticleFolder.IArticleSubFolder) Implements IArticleFolder.SubFolders
        Get
            Return Me.m_subFolders
        End Get
    End Property
End Class
