Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.Interfaces

''' <summary>
''' Plain record of a help document. No field is validated, and string fields stay Nothing until
''' set.
''' </summary>
<Serializable()> Public Class BLHTMLDocument
    Implements IHTMLDocument
    ''' <summary>
    ''' Holds whatever markup the caller sets, as one string, with no parsing, encoding or length
    ''' check on set or get.
    ''' </summary>
    Private m_HTML As String
    ''' <summary>
    ''' Defaults to 0 until assigned, so a document whose ID was never set and one with ID 0 look
    ''' the same here.
    ''' </summary>
    Private m_ID As Integer
    ''' <summary>
    ''' One free string; this class applies no separator or splitting to the keywords.
    ''' </summary>
    Private m_KeyWords As String
    Private m_Summary As String
    Private m_Title As String
#Region "IHTMLDocument Implementation"
    Public Property HTML() As String Implements IHTMLDocument.HTML
        Get
            Return m_HTML
        End Get
        Set(ByVal value As String)
            m_HTML = value
        End Set
    End Property

    Public Property ID() As Integer Implements IHTMLDocument.ID
        Get
            Return m_ID
        End Get
        Set(ByVal value As Integer)
            m_ID = value
        End Set
    End Property

    Public Property KeyWords() As String Implements IHTMLDocument.KeyWords
        Get
            Return m_KeyWords
        End Get
        Set(ByVal value As String)
            m_KeyWords = value
        End Set
    End Property

    Public Property Summary() As String Implements IHTMLDocument.Summary
        Get
            Return m_Summary
        End Get
        Set(ByVal value As String)
            m_Summary = value
        End Set
    End Property

    Public Property Title() As String Implements IHTMLDocument.Title
        Get
            Return m_Title
        End Get
        Set(ByVal value As String)
            m_Title = value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Folder record holding child folders and documents.
''' </summary>
<Serializable()> Public Class BLDocumentFolder
    Implements IDocumentFolder

    ''' <summary>
    ''' Defaults to 0 until set; nothing here ties it to the ParentFolderID values of other folders.
    ''' </summary>
    Private m_ID As Integer
    ''' <summary>
    ''' Stored as given, not counted from ChildFolders or ChildDocuments, so it can differ from
    ''' their sizes.
    ''' </summary>
    Private m_NumberOfChildren As Integer
    Private m_Name As String
    ''' <summary>
    ''' Stored as a plain integer rather than a reference, so the parent folder object is not
    ''' reachable from here; the value defaults to 0 until set.
    ''' </summary>
    Private m_ParentFolderID As Integer
    ''' <summary>
    ''' The class never creates these dictionaries; both stay Nothing until assigned, so callers
    ''' must check before enumerating.
    ''' </summary>
    Private m_ChildFolders As Dictionary(Of String, BLDocumentFolder)
    ''' <summary>
    ''' Keys are strings chosen by whoever fills the dictionary; nothing here ties a key to the
    ''' document's Title or ID.
    ''' </summary>
    Private m_ChildDocuments As Dictionary(Of String, BLHTMLDocument)

#Region "IDocumentFolder Implementation"
    Public Property ID() As Integer Implements IDocumentFolder.ID
        Get
            Return m_ID
        End Get
        Set(ByVal value As Integer)
            m_ID = value
        End Set
    End Property

    Public Property NumberOfChildren() As Integer Implements IDocumentFolder.NumberOfChildren
        Get
            Return m_NumberOfChildren
        End Get
        Set(ByVal value As Integer)
            m_NumberOfChildren = value
        End Set
    End Property

    Public Property Name() As String Implements IDocumentFolder.Name
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property ParentFolderID() As Integer Implements IDocumentFolder.ParentFolderID
        Get
            Return m_ParentFolderID
        End Get
        Set(ByVal value As Integer)
            m_ParentFolderID = value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out the stored dictionary itself, so adding or removing entries through it
    ''' changes this folder's contents directly. The setter keeps the caller's instance, so two
    ''' folders given the same dictionary share it. Values are BLDocumentFolder, so folders can nest
    ''' to any depth.
    ''' </summary>
    Public Property ChildFolders() As Dictionary(Of String, BLDocumentFolder) Implements IDocumentFolder.ChildFolders
        Get
            Return m_ChildFolders
        End Get
        Set(ByVal value As Dictionary(Of String, BLDocumentFolder))
            m_ChildFolders = value
        End Set

    End Property

    ''' <summary>
    ''' Same reference behaviour as ChildFolders. Both value types are marked Serializable, so a
    ''' whole folder tree with its documents can be serialized together.
    ''' </summary>
    Public Property ChildDocuments() As Dictionary(Of String, BLHTMLDocument) Implements IDocumentFolder.ChildDocuments
        Get
            Return m_ChildDocuments
        End Get
        Set(ByVal value As Dictionary(Of String, BLHTMLDocument))
            m_ChildDocuments = value
        End Set

    End Property

#End Region
End Class

''' <summary>
''' Request to add a comment to a document identified by DocumentID.
''' </summary>
<Serializable()> Public Class BLAddDocumentCommentsRequest
    Implements IAddDocumentCommentsRequest

    ''' <summary>
    ''' Only the integer is kept; nothing here checks that a document with this ID exists.
    ''' </summary>
    Private m_DocumentID As Integer
    ''' <summary>
    ''' Defaults to False, so a request whose Helpful was never set reads as not helpful.
    ''' </summary>
    Private m_Helpful As Boolean
    ''' <summary>
    ''' No range is enforced on the rating, and it is stored independently of Helpful.
    ''' </summary>
    Private m_Rating As Integer
    Private m_Comments As String
    ''' <summary>
    ''' Free string with no format check; stays Nothing if never set.
    ''' </summary>
    Private m_CreatedBy As String

#Region "IAddDocumentCommentsRequest Implementation"
    Public Property DocumentID() As Integer Implements IAddDocumentCommentsRequest.DocumentID
        Get
            Return m_DocumentID
        End Get
        Set(ByVal value As Integer)
            m_DocumentID = value
        End Set
    End Property

    Public Property Helpful() As Boolean Implements IAddDocumentCommentsRequest.Helpful
        Get
            Return m_Helpful
        End Get
        Set(ByVal value As Boolean)
            m_Helpful = value
        End Set
    End Property

    Public Property Rating() As Integer Implements IAddDocumentCommentsRequest.Rating
        Get
            Return m_Rating
        End Get
        Set(ByVal value As Integer)
            m_Rating = value
        End Set
    End Property

    Public Property Comments() As String Implements IAddDocumentCommentsRequest.Comments
        Get
            Return m_Comments
        End Get
        Set(ByVal value As String)
            m_Comments = value
        End Set
    End Property

    Public Property CreatedBy() As String Implements IAddDocumentCommentsRequest.CreatedBy
        Get
            Return m_CreatedBy
        End Get
        Set(ByVal value As String)
            m_CreatedBy = value
        End Set
    End Property

#End Region
End Class
