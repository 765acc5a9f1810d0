''' <summary>
''' Value-type record of one document: ID, title, summary, FolderID.
''' </summary>
Public Structure CachedDocument
    Public ID As Integer
    Public title As String
    Public summary As String
    Public FolderID As Integer
End Structure
