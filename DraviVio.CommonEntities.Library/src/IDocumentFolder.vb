''' <summary>
''' Document folder with a parent ID plus child folders and documents keyed by string;
''' NumberOfChildren is its own property beside those dictionaries.
''' </summary>
Public Interface IDocumentFolder
    Property ID() As Integer

    Property NumberOfChildren() As Integer

    Property Name() As String

    Property ParentFolderID() As Integer

    Property ChildFolders() As Dictionary(Of String, BLDocumentFolder)

    Property ChildDocuments() As Dictionary(Of String, BLHTMLDocument)
End Interface
