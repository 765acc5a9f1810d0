' Declares the CachedArticle record and the abstract site client: site and support search,
' configuration lookup, a document and folder store, channel lineups, and contact and subscription
' forms. Unlike the other clients, the document and folder members take no tracking ID; they work
' on Integer document and folder IDs and mostly return Dictionary(Of String, Object) or DataTable
' rather than typed results. The lineup, form, search-XML and key members do take a tracking ID
' first.
Imports System.Web

''' <summary>
''' Value type pairing an article's title with its HTML.
''' </summary>
Public Structure CachedArticle

    Public Title As String
    Public HTML As String
End Structure


Public MustInherit Class SiteClient
    Inherits GenericClient
    Public MustOverride Function SearchSite(ByVal SearchString As String) As ISearchResultCollection
    Public MustOverride Function SearchSupport(ByVal SearchString As String) As ISearchResultCollection

    Public MustOverride Function GetWebConfigSettings(ByVal RequestLocation As String) As IWebConfigSettingsCollection
    ''' <summary>
    ''' Takes the five fields of IAddDocumentCommentsRequest as separate arguments in a different
    ''' order: comments and author come first, then document ID.
    ''' </summary>
    Public MustOverride Sub AddDocumentComments(ByVal Comments As String, ByVal CreatedBy As String, ByVal DocumentID As Integer, ByVal Helpful As Boolean, ByVal Rating As Integer)
    Public MustOverride Function GetRelatedDocuments(ByVal ID As Integer) As Dictionary(Of String, Object)
    ''' <summary>
    ''' IDtoRemove is ByRef, so an implementation can overwrite the caller's variable;
    ''' RelateDocument's IDtoRelate is ByRef too.
    ''' </summary>
    Public MustOverride Sub RemoveDocumentRelation(ByVal ID As Integer, ByRef IDtoRemove As Integer)
    Public MustOverride Function GetAllDocuments() As Dictionary(Of String, Object)
    Public MustOverride Sub RelateDocument(ByVal ID As Integer, ByRef IDtoRelate As Integer)
    ''' <summary>
    ''' Takes both a folder ID and a document ID and returns an Integer; UpdateDocument takes the
    ''' same fields minus the folder, and MoveDocument changes the folder.
    ''' </summary>
    Public MustOverride Function AddDocument(ByVal folderID As Integer, ByVal HTML As String, ByVal ID As Integer, ByVal KeyWords As String, Summary As String, Title As String) As Integer
    ''' <summary>
    ''' AddFolder and UpdateFolder share one parameter list, including a caller-supplied
    ''' NumberOfChildren.
    ''' </summary>
    Public MustOverride Function AddFolder(ByVal ID As Integer, ByVal Name As String, ByVal NumberOfChildren As Integer, ByVal ParentFolderID As Integer) As Integer
    Public MustOverride Sub DeleteDocument(ByVal documentID As Integer)
    Public MustOverride Sub DeleteFolder(ByVal FolderID As Integer)
    Public MustOverride Function GetDistinctKeyWords() As Dictionary(Of String, Object)
    Public MustOverride Function GetDocument(ByVal documentID As Integer) As Dictionary(Of String, Object)
    ''' <summary>
    ''' Five positional Strings, two of them zip codes named for account and phone, so swapped
    ''' arguments compile; the result is a String.
    ''' </summary>
    Public MustOverride Function GetEligibility(ByVal account As String, ByVal mac As String, ByVal phone As String, ByVal zipAccount As String, ByVal zipPhone As String) As String
    Public MustOverride Function GetAllFolders() As DataTable
    ''' <summary>
    ''' The other overload takes a parentFolderID; both return Dictionary(Of String, Object).
    ''' </summary>
    Public MustOverride Function GetDocumentFolders() As Dictionary(Of String, Object)
    Public MustOverride Function GetDocumentFolders(ByVal parentFolderID As Integer) As Dictionary(Of String, Object)
    Public MustOverride Function GetFolder(ByVal folderID As Integer) As Dictionary(Of String, Object)
    Public MustOverride Sub MoveDocument(ByVal documentID As Integer, ByVal newFolderID As Integer)
    Public MustOverride Sub UpdateDocument(ByVal HTML As String, ByVal ID As Integer, ByVal KeyWords As String, Summary As String, Title As String)
    Public MustOverride Sub UpdateFolder(ByVal ID As Integer, ByVal Name As String, ByVal NumberOfChildren As Integer, ByVal ParentFolderID As Integer)
    ''' <summary>
    ''' Returns one pair of a String and the file's bytes rather than a dictionary.
    ''' </summary>
    Public MustOverride Function GetBinaryDocument(ByVal ID As Integer) As KeyValuePair(Of String, Byte())

    ' Lineup
    Public MustOverride Sub GetLineupBySystemFTA(ByVal trackingID As String, ByVal FTA As String, ByVal SystemCode As String)
    ''' <summary>
    ''' The two lineup Subs return nothing to the caller; GetChannelLineup returns an IChannelLineUp
    ''' and takes an HDTVOnly flag.
    ''' </summary>
    Public MustOverride Sub GetLineupByZipZip4(ByVal trackingID As String, ByVal Zip As String, ByVal Zip4 As String)
    Public MustOverride Function GetChannelLineup(ByVal trackingid As String, ByVal AddressLine1 As String, ByVal AddressLine2 As String, ByVal ZipCode As String, ByVal HDTVOnly As Boolean) As IChannelLineUp


    ''' <summary>
    ''' Eleven positional Strings including the tracking ID, so misordered address or email fields
    ''' still compile.
    ''' </summary>
    Public MustOverride Function ContactUsByEmail(ByVal trackingiD As String,
                                      ByVal fName As String,
                                      ByVal lName As String,
                                      ByVal streetAddress As String,
                                      ByVal city As String,
                                      ByVal state As String,
                                      ByVal zip As String,
                                      ByVal phoneNumber As String,
                                      ByVal fromEmail As String,
                                      ByVal subject As String,
                                      ByVal body As String) As Boolean

    Public MustOverride Function PreRegisterForUpdate(ByVal trackingID As String,
                                       ByVal fName As String,
                                       ByVal lname As String,
                                       ByVal street As String,
                                       ByVal apt As String,
                                       ByVal city As String,
                                        ByVal state As String,
                                       ByVal zip As String,
                                       ByVal phone As String,
                                       ByVal email As String) As Boolean
    ''' <summary>
    ''' Same ten Strings as PreRegisterForUpdate in the same order, followed by three Booleans named
    ''' cable, hsd and telephone.
    ''' </summary>
    Public MustOverride Function RequestForFollowUp(ByVal trackingID As String,
                                  ByVal fName As String,
                                  ByVal lname As String,
                                  ByVal street As String,
                                  ByVal apt As String,
                                  ByVal city As String,
                                  ByVal state As String,
                                  ByVal zip As String,
                                  ByVal phone As String,
                                  ByVal email As String,
                                  ByVal cable As Boolean,
                                  ByVal hsd As Boolean,
                                  ByVal telephone As Boolean) As Boolean
    ''' <summary>
    ''' The three Booleans here are named cable, data and voice, in that order.
    ''' </summary>
    Public MustOverride Sub SubscribeForUpdates(ByVal trackingID As String,
                                        ByVal eMail As String,
                                        ByVal cable As Boolean,
                                        ByVal data As Boolean,
                                        ByVal voice As Boolean)


    Public MustOverride Function GetSearchXml(ByVal trackingID As String) As String
    ''' <summary>
    ''' GetKey returns, and SetKey takes, a site key String for a tracking ID.
    ''' </summary>
    Public MustOverride Function GetKey(ByVal trackingID As String) As String
    Public MustOverride Sub SetKey(ByVal trackingID As String, ByVal SiteKey As String)

End Class
