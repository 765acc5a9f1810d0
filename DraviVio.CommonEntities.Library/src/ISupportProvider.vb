Option Strict On

Imports System.Collections.Generic

''' <summary>
''' Abstract contract for a support knowledge base of folders and documents, plus an eligibility
''' lookup and email sending. Most reads return Dictionary(Of String, Object), so callers must know
''' the keys an implementation uses and cast the values it stores.
''' </summary>
Public MustInherit Class ISupportProvider
    Inherits GatewayProvider

#Region "IsupportProvider Methods"


    ''' <summary>
    ''' Each document and folder writer takes the acting userid as its last parameter.
    ''' </summary>
    Public MustOverride Sub AddDocumentComments(ByVal obj As IProviderParameters, ByVal userid As Integer)

    Public MustOverride Function GetRelatedDocuments(ByVal ID As Integer) As Dictionary(Of String, Object)

    ''' <summary>
    ''' IDtoRemove is ByRef, so an implementation may overwrite the caller's variable;
    ''' RelateDocument does the same with IDtoRelate.
    ''' </summary>
    Public MustOverride Sub RemoveDocumentRelation(ByVal ID As Integer, ByRef IDtoRemove As Integer, ByVal userid As Integer)

    Public MustOverride Function GetAllDocuments() As Dictionary(Of String, Object)

    Public MustOverride Sub RelateDocument(ByVal ID As Integer, ByRef IDtoRelate As Integer, ByVal userid As Integer)

    ''' <summary>
    ''' Returns an Integer. UpdateDocument takes the same fields without folderID, and a document
    ''' changes folder only through MoveDocument.
    ''' </summary>
    Public MustOverride Function AddDocument(ByVal folderID As Integer, ByVal HTML As String, ByVal ID As Integer, ByVal KeyWords As String, ByVal Summary As String, ByVal Title As String, ByVal userid As Integer) As Integer

    ''' <summary>
    ''' NumberOfChildren is passed in by the caller to both AddFolder and UpdateFolder, so the
    ''' contract does not require the provider to count children itself.
    ''' </summary>
    Public MustOverride Function AddFolder(ByVal ID As Integer, ByVal Name As String, ByVal NumberOfChildren As Integer, ByVal ParentFolderID As Integer, ByVal userid As Integer) As Integer

    Public MustOverride Sub DeleteDocument(ByVal documentID As Integer, ByVal userid As Integer)

    Public MustOverride Sub DeleteFolder(ByVal FolderID As Integer, ByVal userid As Integer)

    Public MustOverride Function GetDistinctKeyWords() As Dictionary(Of String, Object)

    Public MustOverride Function GetDocument(ByVal documentID As Integer) As Dictionary(Of String, Object)

    Public MustOverride Function GetEligibility(ByVal account As String, ByVal mac As String, ByVal phone As String, ByVal zipAccount As String, ByVal zipPhone As String) As String

    Public MustOverride Function GetDocumentByKeyword(ByVal Keyword As String) As Dictionary(Of String, Object)

    Public MustOverride Function GetDocumentFolderIDByDocumentID(ByVal DocumentID As Integer) As Dictionary(Of String, Object)

    Public MustOverride Function GetAllFolders() As DataTable

    Public MustOverride Function GetDocumentFolders() As Dictionary(Of String, Object)

    Public MustOverride Function GetDocumentFolders(ByVal parentFolderID As Integer) As Dictionary(Of String, Object)

    Public MustOverride Function GetFolder(ByVal folderID As Integer) As Dictionary(Of String, Object)

    Public MustOverride Function GetFolderDocuments(ByVal folderID As Integer) As Dictionary(Of String, Object)

    Public MustOverride Sub MoveDocument(ByVal documentID As Integer, ByVal newFolderID As Integer, ByVal userid As Integer)

    Public MustOverride Sub UpdateDocument(ByVal HTML As String, ByVal ID As Integer, ByVal KeyWords As String, ByVal Summary As String, ByVal Title As String, ByVal userid As Integer)

    Public MustOverride Sub UpdateFolder(ByVal ID As Integer, ByVal Name As String, ByVal NumberOfChildren As Integer, ByVal ParentFolderID As Integer, ByVal userid As Integer)

    ''' <summary>
    ''' Returns a single String key paired with the raw document bytes, not a dictionary.
    ''' </summary>
    Public MustOverride Function GetBinaryDocument(ByVal ID As Integer) As KeyValuePair(Of String, Byte())

    ''' <summary>
    ''' isHTML is Optional with a default of False. The default compiled into a call comes from the
    ''' declaration the caller binds to, so an override's own default does not apply when the call
    ''' goes through this type.
    ''' </summary>
    Public MustOverride Sub SendEMail(ByVal FromMailID As String, ByVal ToMailID As String, ByVal Subject As String, ByVal Body As String, Optional ByVal isHTML As Boolean = False)

    Public MustOverride Sub UpdateUploadedFile(ByVal ID As Integer, ByVal binaryDocument As Byte(), ByVal userid As Integer)

#End Region

End Class
