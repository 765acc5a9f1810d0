' One search hit: score, URL, content kind, a separate string type for binary documents, document
' and folder IDs, title, summary, body text, creation date, and the result source it came from.
Imports System.Web
Imports DraviVio.CommonEntities.Library.Enumerations

Public Interface ISearchResult
    Property Score() As Single
    Property URL() As String
    Property MimeType() As MimeType
    ''' <summary>
    ''' A free string, unlike the MimeType enum above it, so it can hold types that enum lacks.
    ''' </summary>
    Property BinaryDocumentMimeType() As String
    Property DocumentID() As Integer
    Property ParentFolderID() As Integer
    Property Title() As String
    Property Summary() As String
    Property HMTL() As String
    Property CreateDate() As DateTime
    Property resultType() As SearchResultType
End Interface
