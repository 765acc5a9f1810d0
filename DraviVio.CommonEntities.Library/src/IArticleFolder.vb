' Describes a tree of article folders: a top folder with a category holds subfolders, which nest
' through the same subfolder type.
Imports DraviVio.CommonEntities.Library.Enumerations

Public Interface IArticleFolder
    ReadOnly Property ID() As String
    ReadOnly Property Title() As String
    ReadOnly Property Category() As ArticleCategory
    ReadOnly Property SubFolders() As List(Of IArticleSubFolder)

    ''' <summary>
    ''' Subfolders hold only ID and title; SubFolders recurses into this same type.
    ''' </summary>
    Interface IArticleSubFolder
        ReadOnly Property ID() As String
        ReadOnly Property Title() As String
        ReadOnly Property SubFolders() As List(Of IArticleSubFolder)
    End Interface

End Interface
