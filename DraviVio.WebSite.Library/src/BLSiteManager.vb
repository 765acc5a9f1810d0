' Serves as the site-level business layer: it forwards search, web-config, support document and
' folder, eligibility, e-mail and channel-lineup requests to remote providers, then turns their
' responses into the local BL types or passes them through. Each provider proxy is made with
' Activator.GetObject from a URL held in application state, and most public methods first call
' PopulateLocalVariables to reload the lineup and site key from the "SiteManager" session entry.
' The lineup methods build a BLChannelLineUp into _ChannelLineUp, keyed by a composite channel ID
' that DoesNotExist uses to drop repeats. ValuesForSetSession and the dictionary constructor form
' the pair that writes this state to session and reads it back. Failures are logged through
' BLCommon.LogException and rethrown, in some methods wrapped in an ApplicationException.
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data
Imports System.Data.Common
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports System.Web
Imports System.Xml

Public Class BLSiteManager
    Inherits SiteClient
    ''' <summary>
    ''' Most recent lineup, built by GetLineupByID, GetLineupBySystemFTA or GetLineupByZipZip4 or
    ''' reloaded from session. It is one of the two values that travel through the "SiteManager"
    ''' session entry.
    ''' </summary>
    Private _ChannelLineUp As BLChannelLineUp
    Dim configdata_ebs As XmlNode
    Dim configdata_support As XmlNode
    ''' <summary>
    ''' The billing system code and FTA code are filled either from the account manager's cached
    ''' serviceability results or by GetServiceabilityByAddress, and GetChannelLineup then passes
    ''' them to GetLineupByID.
    ''' </summary>
    Dim billinsystemcode As String
    Dim FTACode As String
    ''' <summary>
    ''' Starts True. GetChannelLineup sets it to False when a cached serviceability result matches
    ''' the requested address, which skips the remote serviceability call. Nothing in this class
    ''' sets it back to True, so it stays False for later calls on the same instance.
    ''' </summary>
    Private findServiceability As Boolean = True
    ''' <summary>
    ''' Set by SetKey and reloaded from session by PopulateLocalVariables. It is returned by GetKey.
    ''' </summary>
    Private SiteKey As String
    ''' <summary>
    ''' Leaves the lineup and key unset. Callers get them later through PopulateLocalVariables,
    ''' which reads the session entry.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Rebuilds state from a dictionary shaped like ValuesForSetSession's output. A missing key or
    ''' a Nothing value leaves that field at its default. Values arrive as Object and are converted
    ''' implicitly on assignment, so a stored value of the wrong type fails here.
    ''' </summary>
    Public Sub New(ByVal DictionaryOfVariables As Dictionary(Of String, Object))
        MyBase.new()
        If DictionaryOfVariables.ContainsKey("_ChannelLineUp") Then
            If Not DictionaryOfVariables("_ChannelLineUp") Is Nothing Then
                _ChannelLineUp = DictionaryOfVariables("_ChannelLineUp")
            End If
        End If
        If DictionaryOfVariables.ContainsKey("SiteKey") Then
            If Not DictionaryOfVariables("SiteKey") Is Nothing Then
                SiteKey = DictionaryOfVariables("SiteKey")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Makes a new dictionary on each read with exactly the two keys the dictionary constructor
    ''' looks for, so the pair survives a trip through session storage.
    ''' </summary>
    Public ReadOnly Property ValuesForSetSession() As Dictionary(Of String, Object)
        Get
            Dim toReturn As New Dictionary(Of String, Object)
            toReturn.Add("_ChannelLineUp", _ChannelLineUp)
            toReturn.Add("SiteKey", SiteKey)
            Return toReturn
        End Get
    End Property
    ''' <summary>
    ''' Gives code in the same assembly the current lineup without a session round trip. It is
    ''' Nothing until a lineup has been built or reloaded.
    ''' </summary>
    Friend ReadOnly Property ChannelLineUp() As BLChannelLineUp
        Get
            Return _ChannelLineUp
        End Get
    End Property
    ''' <summary>
    ''' Reloads session state, calls the remote search provider, and copies each returned result
    ''' field by field into a BLSearchResult. If the response or its result collection is Nothing,
    ''' the new collection is returned without its results list being assigned.
    ''' </summary>
    Public Overrides Function SearchSite(ByVal SearchString As String) As ISearchResultCollection
        Try
            PopulateLocalVariables(TrackingID)
            ' Activator.GetObject only builds a remoting proxy for the URL held in application
            ' state. No call goes over the wire until a provider method is invoked.
            Dim sp As ISearchProvider = Activator.GetObject(GetType(ISearchProvider), HttpContext.Current.Application.Item("RemoteURL_SearchProvider"))
            Dim result As EntitySearch.SearchSiteResponse = sp.SearchSite(SearchString)

            Dim collection As New BLSearchResultCollection
            If Not result Is Nothing Then
                If Not result.SearchResultCollection Is Nothing Then
                    collection.results = New List(Of ISearchResult)
                    ' Once the result collection is present, its results member is enumerated
                    ' directly, so it must not be Nothing.
                    For Each rResult As EntitySearch.SearchResult In result.SearchResultCollection.results
                        Dim cResult As New BLSearchResult
                        cResult.BinaryDocumentMimeType = rResult.BinaryDocumentMimeType
                        cResult.CreateDate = rResult.CreateDate
                        cResult.DocumentID = rResult.DocumentID
                        cResult.HMTL = rResult.HMTL
                        cResult.MimeType = rResult.MimeType
                        cResult.ParentFolderID = rResult.ParentFolderID
                        cResult.resultType = rResult.resultType
                        cResult.Score = rResult.Score
                        cResult.Summary = rResult.Summary
                        cResult.Title = rResult.Title
                        cResult.URL = rResult.URL

                        ' Results are added in the order the provider returned them. Any ordering
                        ' by Score is left to the provider.
                        collection.results.Add(cResult)
                    Next
                End If
            End If
            Return collection
        Catch ex As Exception
            ' The exception is logged at Standard severity before being rethrown to the caller.
            ' The same pattern is used in most methods of this class.
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Same mapping as SearchSite, but the results come from the provider's support search, so both
    ''' methods return the same collection type.
    ''' </summary>
    Public Overrides Function SearchSupport(ByVal SearchString As String) As ISearchResultCollection
        Try
            PopulateLocalVariables(TrackingID)
            Dim sp As ISearchProvider = Activator.GetObject(GetType(ISearchProvider), HttpContext.Current.Application.Item("RemoteURL_SearchProvider"))
            Dim result As EntitySearch.SearchSupportResponse = sp.SearchSupport(SearchString)

            Dim collection As New BLSearchResultCollection
            If Not result Is Nothing Then
                If Not result.SearchResultCollection Is Nothing Then
                    collection.results = New List(Of ISearchResult)
                    For Each rResult As EntitySearch.SearchResult In result.SearchResultCollection.results
                        Dim cResult As New BLSearchResult
                        cResult.BinaryDocumentMimeType = rResult.BinaryDocumentMimeType
                        cResult.CreateDate = rResult.CreateDate
                        cResult.DocumentID = rResult.DocumentID
                        cResult.HMTL = rResult.HMTL
                        cResult.MimeType = rResult.MimeType
                        cResult.ParentFolderID = rResult.ParentFolderID
                        cResult.resultType = rResult.resultType
                        cResult.Score = rResult.Score
                        cResult.Summary = rResult.Summary
                        cResult.Title = rResult.Title
                        cResult.URL = rResult.URL

                        collection.results.Add(cResult)
                    Next
                End If
            End If
            Return collection
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Fetches configuration entries for RequestLocation and copies ID, key and XMLData into
    ''' BLWebConfigSetting objects. The response, the inner collection and its setting list are each
    ''' checked for Nothing, and the returned collection's list is assigned only when all three
    ''' exist.
    ''' </summary>
    Public Overrides Function GetWebConfigSettings(ByVal RequestLocation As String) As IWebConfigSettingsCollection
        Try
            PopulateLocalVariables(TrackingID)
            Dim wp As IWebConfigProvider = Activator.GetObject(GetType(IWebConfigProvider), HttpContext.Current.Application.Item("RemoteURL_WebConfigProvider"))
            Dim result As EntityWebConfig.GetWebConfigSettingsResponse = wp.GetWebConfigSettings(RequestLocation)

            Dim collection As New BLWebConfigSettingsCollection
            If Not result Is Nothing Then
                If Not result.BLWebConfigSettingsCollection Is Nothing Then
                    If Not result.BLWebConfigSettingsCollection.WebConfigSetting Is Nothing Then
                        collection.WebConfigSetting = New List(Of IWebConfigSetting)
                        For Each rResult As EntityWebConfig.WebConfigSetting In result.BLWebConfigSettingsCollection.WebConfigSetting
                            Dim cResult As New BLWebConfigSetting
                            cResult.ID = rResult.ID
                            cResult.key = rResult.key
                            cResult.XMLData = rResult.XMLData
                            collection.WebConfigSetting.Add(cResult)
                        Next
                    End If
                End If
            End If
            Return collection
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Packs the comment fields into a request and sends it to the support provider with the fixed
    ''' trailing argument 99, which the other write calls below also pass. PopulateLocalVariables
    ''' runs before the Try, so a failure there is not logged a second time by this method's
    ''' handler.
    ''' </summary>
    Public Overrides Sub AddDocumentComments(ByVal Comments As String, ByVal CreatedBy As String, ByVal DocumentID As Integer, ByVal Helpful As Boolean, ByVal Rating As Integer)
        PopulateLocalVariables(TrackingID)
        Try
            Dim sp As ISupportProvider = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Dim request As New EntitySupport.AddDocumentCommentsRequest
            request.Comments = Comments
            request.CreatedBy = CreatedBy
            request.DocumentID = DocumentID
            request.Helpful = Helpful
            request.Rating = Rating
            sp.AddDocumentComments(request, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns the provider's dictionary of related documents unchanged. No conversion is done
    ''' here, so the keys and value types are whatever the provider produces.
    ''' </summary>
    Public Overrides Function GetRelatedDocuments(ByVal ID As Integer) As Dictionary(Of String, Object)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Dim toreturn As Dictionary(Of String, Object)
            toreturn = ss.GetRelatedDocuments(ID)
            Return toreturn
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' IDtoRemove is declared ByRef and handed straight to the provider. Whatever the provider does
    ''' with it decides whether the caller's variable changes.
    ''' </summary>
    Public Overrides Sub RemoveDocumentRelation(ByVal ID As Integer, ByRef IDtoRemove As Integer)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            ss.RemoveDocumentRelation(ID, IDtoRemove, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Passes the provider's dictionary of all documents straight through to the caller.
    ''' </summary>
    Public Overrides Function GetAllDocuments() As System.Collections.Generic.Dictionary(Of String, Object)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Dim toreturn As Dictionary(Of String, Object)
            toreturn = ss.GetAllDocuments
            Return toreturn
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Links document ID to IDtoRelate through the provider, with the same fixed trailing argument
    ''' as the other writes. IDtoRelate is ByRef, like IDtoRemove.
    ''' </summary>
    Public Overrides Sub RelateDocument(ByVal ID As Integer, ByRef IDtoRelate As Integer)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            ss.RelateDocument(ID, IDtoRelate, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns the provider's integer result unchanged. The ID parameter is forwarded as given, so
    ''' the caller decides what to pass for a new document.
    ''' </summary>
    Public Overrides Function AddDocument(ByVal folderID As Integer, ByVal HTML As String, ByVal ID As Integer, ByVal KeyWords As String, ByVal Summary As String, ByVal Title As String) As Integer
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Return ss.AddDocument(folderID, HTML, ID, KeyWords, Summary, Title, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Creates a folder through the provider and returns the provider's integer result.
    ''' NumberOfChildren is supplied by the caller rather than counted here.
    ''' </summary>
    Public Overrides Function AddFolder(ByVal ID As Integer, ByVal Name As String, ByVal NumberOfChildren As Integer, ByVal ParentFolderID As Integer) As Integer
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Return ss.AddFolder(ID, Name, NumberOfChildren, ParentFolderID, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Deletes one document through the provider. Any rule about comments or relations attached to
    ''' the document belongs to the provider.
    ''' </summary>
    Public Overrides Sub DeleteDocument(ByVal documentID As Integer)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            ss.DeleteDocument(documentID, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Deletes a folder by ID through the provider. What happens to its documents or subfolders is
    ''' decided there.
    ''' </summary>
    Public Overrides Sub DeleteFolder(ByVal FolderID As Integer)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            ss.DeleteFolder(FolderID, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns the provider's keyword dictionary as is.
    ''' </summary>
    Public Overrides Function GetDistinctKeyWords() As System.Collections.Generic.Dictionary(Of String, Object)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Dim toreturn As Dictionary(Of String, Object)
            toreturn = ss.GetDistinctKeyWords
            Return toreturn
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the provider's dictionary for one document. Its keys are whatever the provider sets.
    ''' </summary>
    Public Overrides Function GetDocument(ByVal documentID As Integer) As Dictionary(Of String, Object)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Dim toreturn As Dictionary(Of String, Object)
            toreturn = ss.GetDocument(documentID)
            Return toreturn
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Forwards all five identifying values to the provider's eligibility check and returns its
    ''' string verbatim. This method does not check that any of them are filled in.
    ''' </summary>
    Public Overrides Function GetEligibility(ByVal account As String, ByVal mac As String, ByVal phone As String, ByVal zipAccount As String, ByVal zipPhone As String) As String

        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Return ss.GetEligibility(account, mac, phone, zipAccount, zipPhone)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Unlike the dictionary-returning reads, this one returns the provider's DataTable directly.
    ''' </summary>
    Public Overrides Function GetAllFolders() As System.Data.DataTable
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Return ss.GetAllFolders()
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' The parameterless overload asks the provider for folders without a parent filter. The
    ''' overload below restricts the result to one parent folder.
    ''' </summary>
    Public Overrides Function GetDocumentFolders() As Dictionary(Of String, Object)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Dim toreturn As Dictionary(Of String, Object)
            toreturn = ss.GetDocumentFolders()
            Return toreturn
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the folders whose parent is parentFolderID, as the provider defines that.
    ''' </summary>
    Public Overrides Function GetDocumentFolders(ByVal parentFolderID As Integer) As Dictionary(Of String, Object)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Dim toreturn As Dictionary(Of String, Object)
            toreturn = ss.GetDocumentFolders(parentFolderID)
            Return toreturn
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns one folder's data from the provider as a dictionary.
    ''' </summary>
    Public Overrides Function GetFolder(ByVal folderID As Integer) As Dictionary(Of String, Object)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Dim toreturn As Dictionary(Of String, Object)
            toreturn = ss.GetFolder(folderID)
            Return toreturn
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Moves a document to newFolderID through the provider. No check is made here that the folder
    ''' exists.
    ''' </summary>
    Public Overrides Sub MoveDocument(ByVal documentID As Integer, ByVal newFolderID As Integer)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            ss.MoveDocument(documentID, newFolderID, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sends every document field on each update, so a caller that wants to change only one field
    ''' must still supply the current values of the others.
    ''' </summary>
    Public Overrides Sub UpdateDocument(ByVal HTML As String, ByVal ID As Integer, ByVal KeyWords As String, ByVal Summary As String, ByVal Title As String)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            ss.UpdateDocument(HTML, ID, KeyWords, Summary, Title, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sends every folder field on update, including NumberOfChildren, which the caller keeps up to
    ''' date.
    ''' </summary>
    Public Overrides Sub UpdateFolder(ByVal ID As Integer, ByVal Name As String, ByVal NumberOfChildren As Integer, ByVal ParentFolderID As Integer)
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            ss.UpdateFolder(ID, Name, NumberOfChildren, ParentFolderID, 99)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns the provider's pair of a string key and the document's bytes.
    ''' </summary>
    Public Overrides Function GetBinaryDocument(ByVal ID As Integer) As System.Collections.Generic.KeyValuePair(Of String, Byte())
        Try
            PopulateLocalVariables(TrackingID)
            Dim ss As ISupportProvider
            ss = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))
            Return ss.GetBinaryDocument(ID)
        Catch ex As Exception
            ' The caller receives this fixed message, with the provider's exception inside.
            Dim exception As New ApplicationException("Error retriving Document", ex)
            ' Both the log entry and the rethrown exception are the wrapped one, so the provider's
            ' failure stays reachable through InnerException.
            BLCommon.LogException(exception, ExceptionSeverity.Standard)
            Throw exception
        End Try
    End Function
    ''' <summary>
    ''' Builds a composite ID for every channel already in lList (channel number, then name with
    ''' spaces removed, then service level with spaces removed) and returns False if any equals
    ''' lLookUpID. For example, channel 5 named "Food Net" at level "Basic Tier" gives
    ''' "5FoodNetBasicTier". The loop does not stop at a match, so each call scans the whole
    ''' dictionary. Because the parts are joined without a separator, channel 1 named "2X" and
    ''' channel 12 named "X" at the same level give the same ID.
    ''' </summary>
    Private Function DoesNotExist(ByVal lList As Dictionary(Of String, ISingleChannel), ByVal lLookUpID As String) As Boolean
        Try
            DoesNotExist = True
            Dim ltemp As ISingleChannel
            Dim lID As String
            For Each ltemp In lList.Values
                lID = ltemp.channelNumber.ToString()
                lID &= ltemp.channelName.ToString.Replace(" ", "")
                lID &= ltemp.serviceLevel.ToString.Replace(" ", "")
                If lID = lLookUpID Then
                    DoesNotExist = False
                End If
            Next
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Finds the billing system and FTA code for the address, using a matching cached
    ''' serviceability result from the session's account manager when one exists and the remote
    ''' service otherwise. It then loads the lineup through GetLineupByID, either HDTV-only or
    ''' complete. When a lineup is found and the account status is active or view, it stores the
    ''' address on the account and writes the account manager back to session. It returns Nothing
    ''' when the remote serviceability check fails.
    ''' </summary>
    Public Overrides Function GetChannelLineup(ByVal trackingid As String, ByVal AddressLine1 As String, ByVal AddressLine2 As String, ByVal ZipCode As String, ByVal HDTVOnly As Boolean) As IChannelLineUp
        Try
            PopulateLocalVariables(trackingid)
            ' The account manager is rebuilt from its session dictionary. Any changes to it reach
            ' the session only through the SetSession calls further down.
            Dim accountmanager As BLAccountManager = New BLAccountManager(CType(Session("AccountManager"), Dictionary(Of String, Object)))
            If Not accountmanager.serviceabilityResults Is Nothing Then
                ' Every cached result is checked and there is no early exit, so if several match
                ' the address, the last match sets the codes.
                For Each ServiceabilityResult As EntityEBSServices.GetServiceabilityResponseServiceabilityResult In accountmanager.serviceabilityResults.ServiceabilityResult
                    If Not ServiceabilityResult.LocationAvailableServices Is Nothing Then

                        ' All three address parts must equal the cached values exactly. The
                        ' non-short-circuit And means all three comparisons are always evaluated.
                        If AddressLine1 = ServiceabilityResult.LocationAvailableServices.AddressLine1 _
                      And AddressLine2 = ServiceabilityResult.LocationAvailableServices.AddressLine2 _
                      And ZipCode = ServiceabilityResult.LocationAvailableServices.ZipCode Then
                            billinsystemcode = ServiceabilityResult.LocationAvailableServices.BillingSystem
                            FTACode = ServiceabilityResult.LocationAvailableServices.FTA
                            findServiceability = False
                        End If
                    End If
                Next
            End If

            If findServiceability Then
                ' GetServiceabilityByAddress fills billinsystemcode and FTACode as a side effect.
                ' Those fields must be set before GetLineupByID is called just below.
                If GetServiceabilityByAddress(AddressLine1, AddressLine2, ZipCode) Then
                    If HDTVOnly Then
                        ' The "HDTV" service level name limits the lineup to HD channels. The
                        ' branch below passes an empty name instead.
                        Dim lchannel As BLChannelLineUp = GetLineupByID(FTACode, "HDTV", billinsystemcode)

                        If Not lchannel Is Nothing Then
                            ' Only accounts in active or view status get the address saved. For
                            ' any other status, the lineup is still returned but the session is
                            ' not changed.
                            If accountmanager.account.UserStatus = UserStatus.active Or accountmanager.account.UserStatus = UserStatus.view Then
                                ' Only the two address lines and the ZIP are known here, so the
                                ' other BLAddress arguments are empty strings.
                                accountmanager.account.Address = New BLAddress(AddressLine1, AddressLine2, "", "", ZipCode, "")
                                SetSession("AccountManager", accountmanager.ValuesForSetSession)
                            End If
                        End If
                        Return lchannel
                    Else
                        Dim lchannel As BLChannelLineUp = GetLineupByID(FTACode, "", billinsystemcode)
                        If Not lchannel Is Nothing Then
                            If accountmanager.account.UserStatus = UserStatus.active Or accountmanager.account.UserStatus = UserStatus.view Then
                                accountmanager.account.Address = New BLAddress(AddressLine1, AddressLine2, "", "", ZipCode, "")
                                SetSession("AccountManager", accountmanager.ValuesForSetSession)
                            End If
                        End If
                        Return lchannel
                    End If
                Else
                    ' When the address is not serviceable, no lineup lookup is made and the
                    ' session is left unchanged.
                    Return Nothing
                End If
            Else
                ' This branch uses the codes taken from the cached result. Apart from that, it
                ' repeats the HDTV and full-lineup logic of the branch above.
                If HDTVOnly Then
                    Dim lchannel As BLChannelLineUp = GetLineupByID(FTACode, "HDTV", billinsystemcode)
                    If Not lchannel Is Nothing Then
                        If accountmanager.account.UserStatus = UserStatus.active Or accountmanager.account.UserStatus = UserStatus.view Then
                            accountmanager.account.Address = New BLAddress(AddressLine1, AddressLine2, "", "", ZipCode, "")
                            SetSession("AccountManager", accountmanager.ValuesForSetSession)
                        End If
                    End If
                    Return lchannel
                Else
                    Dim lchannel As BLChannelLineUp = GetLineupByID(FTACode, "", billinsystemcode)
                    If Not lchannel Is Nothing Then
                        If accountmanager.account.UserStatus = UserStatus.active Or accountmanager.account.UserStatus = UserStatus.view Then
                            accountmanager.account.Address = New BLAddress(AddressLine1, AddressLine2, "", "", ZipCode, "")
                            SetSession("AccountManager", accountmanager.ValuesForSetSession)
                        End If
                    End If
                    Return lchannel
                End If
            End If

        Catch ex As Exception
            ' Lineup failures are logged at HighError, higher than the Standard level used by most
            ' other methods here.
            BLCommon.LogException(ex, ExceptionSeverity.HighError)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Asks the remote service about the address, marked as not cleansed and with an empty ZIP+4,
    ''' and reads only the first result. It stores that result's billing system in billinsystemcode
    ''' and its FTA in FTACode, left-padded with zeros to four characters unless the billing
    ''' provider equals the one literal tested below. With a result, it returns True. When the
    ''' result array is missing or empty, it logs the service's exception details and returns False.
    ''' </summary>
    Private Function GetServiceabilityByAddress(ByVal addr1 As String, ByVal addr2 As String, ByVal zipcode As String) As Boolean
        Try
            Dim ebsProvider As IEBSServicesProvider = Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application.Item("RemoteURL_EBSServicesProvider"))
            Dim crit As New EntityEBSServices.ServiceabilityCriteria
            Dim lCriteriaAddress As New EntityEBSServices.ServiceabilityCriteriaAddress

            Dim req As New EntityEBSServices.GetServiceabilityRequest
            With lCriteriaAddress
                .AddressLine1 = addr1
                .AddressLine2 = addr2
                .ZipCode = zipcode
                .CleansedAddress = False
                .ZipCode4 = ""
            End With

            With crit
                .Item = lCriteriaAddress
                ' The criteria object holds one of several choice types, and ItemElementName must
                ' name the same choice as the object placed in Item for the request to carry an
                ' address.
                .ItemElementName = EntityEBSServices.ItemChoiceType.Address
            End With

            req.Criteria = crit

            Dim res As EntityEBSServices.GetServiceabilityResponse = ebsProvider.GetServiceability(req)
            ' AndAlso short-circuits, so Length is read only when the array exists. An empty array
            ' goes to the logging branch, like a missing one.
            If Not res.ServiceabilityResult Is Nothing _
            AndAlso res.ServiceabilityResult.Length > 0 Then
                If Not res.ServiceabilityResult(0) Is Nothing Then
                    If Not res.ServiceabilityResult(0).LocationAvailableServices Is Nothing Then
                        billinsystemcode = res.ServiceabilityResult(0).LocationAvailableServices.BillingSystem
                        Dim straff As String = res.ServiceabilityResult(0).LocationAvailableServices.FTA
                        Dim strbill As String = res.ServiceabilityResult(0).LocationAvailableServices.BillingProvider
                        ' Only for this billing provider is the FTA kept exactly as returned.
                        ' Every other provider's code is normalised to four characters.
                        If strbill = "ICOMS" Then
                            FTACode = straff
                        Else
                            ' PadLeft never truncates. "37" becomes "0037", while a code of four
                            ' or more characters, such as "12345", is left unchanged.
                            FTACode = straff.PadLeft(4, "0"c)
                        End If
                        Return True
                    End If
                End If
            Else
                ' The service reports its own failure through ExceptionMessage and
                ' ExceptionStackTrace, and both are joined into the logged text.
                BLCommon.LogException(New Exception("Account Manager - Serviceaability failed with  reason as:" & res.ExceptionMessage & "-" & res.ExceptionStackTrace), ExceptionSeverity.HighError)
                Return False
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Requests one lineup by FTA, service level name and system code, and turns it into a new
    ''' BLChannelLineUp. The new lineup replaces _ChannelLineUp and is also returned. When the
    ''' response has no lineup, it returns Nothing and leaves _ChannelLineUp holding whatever it
    ''' held before.
    ''' </summary>
    Function GetLineupByID(ByVal FTA As String, ByVal ServiceLevelName As String, ByVal SystemCode As String) As BLChannelLineUp
        Try

            Dim ebsProvider As IEBSServicesProvider = Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application.Item("RemoteURL_EBSServicesProvider"))
            Dim lReq As New EntityEBSServices.GetLineupByIDRequest
            lReq.SystemInfo = New EntityEBSServices.SystemInfo
            lReq.SystemInfo.FTA = FTA
            lReq.SystemInfo.ServiceLevelName = ServiceLevelName
            lReq.SystemInfo.SystemCode = SystemCode
            Dim lResults As EntityEBSServices.GetLineupByIDResponse = ebsProvider.GetLineupByID(lReq)
            If Not lResults.SingleLineup Is Nothing Then
                _ChannelLineUp = New BLChannelLineUp
                _ChannelLineUp.LineupID = lResults.SingleLineup.LineupID
                _ChannelLineUp.LineupName = lResults.SingleLineup.LineupName

                If Not lResults.SingleLineup.LineupChannels Is Nothing Then
                    ' The channel dictionary is created only when channel data is present. A
                    ' lineup with no channels keeps its ChannelLineUp member unassigned.
                    _ChannelLineUp.ChannelLineUp = New Dictionary(Of String, ISingleChannel)
                    Dim i As Integer
                    ' GetUpperBound(0) is -1 for an empty array, so the loop then runs zero times.
                    For i = 0 To lResults.SingleLineup.LineupChannels.GetUpperBound(0)
                        Dim namecom As New BLSingleChannel
                        namecom.channelName = lResults.SingleLineup.LineupChannels(i).ChannelName
                        namecom.channelNumber = lResults.SingleLineup.LineupChannels(i).ChannelNumber


                        namecom.serviceLevel = lResults.SingleLineup.LineupChannels(i).ServiceLevel

                        Dim lID As String
                        ' This ID must be built exactly as DoesNotExist builds it, or the
                        ' duplicate check below would never match.
                        lID = lResults.SingleLineup.LineupChannels(i).ChannelNumber.ToString
                        lID &= lResults.SingleLineup.LineupChannels(i).ChannelName.ToString.Replace(" ", "")
                        lID &= lResults.SingleLineup.LineupChannels(i).ServiceLevel.ToString.Replace(" ", "")
                        ' Dictionary.Add throws on a repeated key, so channels whose number, name
                        ' and level repeat a channel already added are skipped. The first one is
                        ' kept.
                        If DoesNotExist(_ChannelLineUp.ChannelLineUp, lID) Then
                            _ChannelLineUp.ChannelLineUp.Add(lID.ToString, namecom)
                        End If

                    Next
                End If
                ' The same object is stored in the field and returned, so a caller that changes
                ' the returned lineup also changes this instance's state.
                Return _ChannelLineUp
            Else
                Return Nothing
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Same conversion as GetLineupByID, but the request has no service level name and the result
    ''' is kept only in _ChannelLineUp. It does not call PopulateLocalVariables and does not write
    ''' session, so the lineup lasts only as long as this instance unless it is saved later.
    ''' </summary>
    Public Overrides Sub GetLineupBySystemFTA(ByVal trackingID As String, ByVal FTA As String, ByVal SystemCode As String)
        Try
            Dim ebsProvider As IEBSServicesProvider = Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application.Item("RemoteURL_EBSServicesProvider"))
            Dim ccat As BLCatalogManager = New BLCatalogManager(CType(Session("CatalogManager"), Dictionary(Of String, Object)))
            Dim lReq As New EntityEBSServices.GetLineupBySystemFTARequest
            lReq.SystemInfo = New EntityEBSServices.SystemInfo
            lReq.SystemInfo.FTA = FTA
            lReq.SystemInfo.SystemCode = SystemCode
            ' If the response has no lineup, _ChannelLineUp keeps its previous value and the
            ' caller gets no signal.
            Dim lResults As EntityEBSServices.GetLineupBySystemFTAResponse = ebsProvider.GetLineupBySystemFTA(lReq)
            If Not lResults.SingleLineup Is Nothing Then
                _ChannelLineUp = New BLChannelLineUp
                _ChannelLineUp.LineupID = lResults.SingleLineup.LineupID
                _ChannelLineUp.LineupName = lResults.SingleLineup.LineupName

                If Not lResults.SingleLineup.LineupChannels Is Nothing Then
                    _ChannelLineUp.ChannelLineUp = New Dictionary(Of String, ISingleChannel)
                    Dim i As Integer
                    For i = 0 To lResults.SingleLineup.LineupChannels.GetUpperBound(0)
                        Dim namecom As New BLSingleChannel
                        namecom.channelName = lResults.SingleLineup.LineupChannels(i).ChannelName
                        namecom.channelNumber = lResults.SingleLineup.LineupChannels(i).ChannelNumber


                        namecom.serviceLevel = lResults.SingleLineup.LineupChannels(i).ServiceLevel

                        Dim lID As String
                        lID = lResults.SingleLineup.LineupChannels(i).ChannelNumber.ToString
                        lID &= lResults.SingleLineup.LineupChannels(i).ChannelName.ToString.Replace(" ", "")
                        lID &= lResults.SingleLineup.LineupChannels(i).ServiceLevel.ToString.Replace(" ", "")
                        If DoesNotExist(_ChannelLineUp.ChannelLineUp, lID) Then
                            _ChannelLineUp.ChannelLineUp.Add(lID.ToString, namecom)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Loads a lineup by ZIP and ZIP+4 instead of system and FTA. Conversion and duplicate removal
    ''' match GetLineupBySystemFTA, and the result is again kept only in _ChannelLineUp.
    ''' </summary>
    Public Overrides Sub GetLineupByZipZip4(ByVal trackingID As String, ByVal Zip As String, ByVal Zip4 As String)
        Try
            Dim ebsProvider As IEBSServicesProvider = Activator.GetObject(GetType(IEBSServicesProvider), HttpContext.Current.Application.Item("RemoteURL_EBSServicesProvider"))


            Dim ccat As BLCatalogManager = New BLCatalogManager(CType(Session("CatalogManager"), Dictionary(Of String, Object)))
            Dim lReq As New EntityEBSServices.GetLineupByZipZip4Request
            lReq.ZipInfo = New EntityEBSServices.ZipInfo
            lReq.ZipInfo.Zip = Zip
            lReq.ZipInfo.Zip4 = Zip4
            Dim lResults As EntityEBSServices.GetLineupByZipZip4Response = ebsProvider.GetLineupByZipZip4(lReq)
            If Not lResults.SingleLineup Is Nothing Then
                _ChannelLineUp = New BLChannelLineUp
                _ChannelLineUp.LineupID = lResults.SingleLineup.LineupID
                _ChannelLineUp.LineupName = lResults.SingleLineup.LineupName

                If Not lResults.SingleLineup.LineupChannels Is Nothing Then
                    _ChannelLineUp.ChannelLineUp = New Dictionary(Of String, ISingleChannel)
                    Dim i As Integer
                    For i = 0 To lResults.SingleLineup.LineupChannels.GetUpperBound(0)
                        Dim namecom As New BLSingleChannel
                        namecom.channelName = lResults.SingleLineup.LineupChannels(i).ChannelName
                        namecom.channelNumber = lResults.SingleLineup.LineupChannels(i).ChannelNumber


                        namecom.serviceLevel = lResults.SingleLineup.LineupChannels(i).ServiceLevel

                        Dim lID As String
                        lID = lResults.SingleLineup.LineupChannels(i).ChannelNumber.ToString
                        lID &= lResults.SingleLineup.LineupChannels(i).ChannelName.ToString.Replace(" ", "")
                        lID &= lResults.SingleLineup.LineupChannels(i).ServiceLevel.ToString.Replace(" ", "")
                        If DoesNotExist(_ChannelLineUp.ChannelLineUp, lID) Then
                            _ChannelLineUp.ChannelLineUp.Add(lID.ToString, namecom)
                        End If

                    Next

                End If
            End If

        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds an HTML e-mail from the contact form and sends it through the support provider to a
    ''' recipient read from application state, returning True once the send call returns. If every
    ''' address part is empty, the address line is left out. Every value the visitor supplied is
    ''' HTML-encoded before it goes into the body.
    ''' </summary>
    Public Overrides Function ContactUsByEmail(ByVal trackingID As String, ByVal fName As String, ByVal lName As String, ByVal streetAddress As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phoneNumber As String, ByVal fromEmail As String, ByVal subject As String, ByVal body As String) As Boolean
        Dim lsupport As ISupportProvider
        Dim toEmail As String
        Dim lfailure As ApplicationException

        Try
            PopulateLocalVariables(trackingID)
            toEmail = HttpContext.Current.Application.Item("RENNOTOR_EMAIL_RECEIVER")
            ' In VB a Nothing string compares equal to String.Empty, so missing and blank parts
            ' count alike here. All four must be empty for the shorter layout, and if any one has
            ' a value, the full address block is shown with the empty parts blank.
            If streetAddress = String.Empty And city = String.Empty And state = String.Empty And zip = String.Empty Then
                ' The body parameter is replaced by the formatted message, and the visitor's
                ' original text is encoded and placed at the end, after the "Message:" divider.
                body = "Web Form ID: 002<br/>Subject:  " & HttpUtility.HtmlEncode(subject) & "<br>" & "-----------------------------------------------------------<br/>" & "Customer Information<br/>" & "-----------------------------------------------------------<br/>" & "Name:  " + HttpUtility.HtmlEncode(fName) + " " + HttpUtility.HtmlEncode(lName) + "<br/>" & "Phone:  " + HttpUtility.HtmlEncode(phoneNumber) + "<br/>" & "E-mail:  " + HttpUtility.HtmlEncode(fromEmail) + "<br/>" & "-----------------------------------------------------------<br/>" & "Message:<br/>" & "-----------------------------------------------------------<br/>" & HttpUtility.HtmlEncode(body)
            Else
                ' "&#09;" is a tab entity that indents the city, state and ZIP line under the
                ' street.
                body = "Web Form ID: 002<br/>Subject:  " & HttpUtility.HtmlEncode(subject) & "<br>" & "-----------------------------------------------------------<br/>" & "Customer Information<br/>" & "-----------------------------------------------------------<br/>" & "Name:  " + HttpUtility.HtmlEncode(fName) + " " + HttpUtility.HtmlEncode(lName) + "<br/>" & "Address: " + HttpUtility.HtmlEncode(streetAddress) + "<br/>&#09;" & HttpUtility.HtmlEncode(city) + ", " + HttpUtility.HtmlEncode(state) + " " + HttpUtility.HtmlEncode(zip) + "<br/>" & "Phone:  " + HttpUtility.HtmlEncode(phoneNumber) + "<br/>" & "E-mail:  " + HttpUtility.HtmlEncode(fromEmail) + "<br/>" & "-----------------------------------------------------------<br/>" & "Message:<br/>" & "-----------------------------------------------------------<br/>" & HttpUtility.HtmlEncode(body)
            End If

            lsupport = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))

            ' The subject goes into a mail header, so line breaks are flattened first. The
            ' visitor's address is used as the sender, also flattened.
            lsupport.SendEMail(ToSingleLine(fromEmail), toEmail, ToSingleLine(subject), body.ToString, True)
            Return True
        Catch ex As Exception
            ' The wrapped exception is used only for logging at LowError. The caller receives the
            ' original exception.
            lfailure = New ApplicationException("Cannot send email at this time", ex)
            BLCommon.LogException(lfailure, ExceptionSeverity.LowError)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing unchanged. Otherwise it replaces each carriage return and each line feed
    ''' with a space, so "a" + CRLF + "b" becomes "a  b" with two spaces.
    ''' </summary>
    Private Shared Function ToSingleLine(ByVal value As String) As String
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

    Public Overrides Sub SubscribeForUpdates(ByVal trackingID As String, ByVal eMail As String, ByVal cable As Boolean, ByVal data As Boolean, ByVal voice As Boolean)
    End Sub
    ''' <summary>
    ''' Fetches the search XML from the search provider and returns its Data, or Nothing when the
    ''' response sets its Exception flag. Those failures are logged at Low severity. Call failures
    ''' are wrapped, logged at HighError and rethrown. The proxy is made before the Try, so a
    ''' failure there is thrown without this method's logging.
    ''' </summary>
    Public Overrides Function GetSearchXml(ByVal trackingID As String) As String

        PopulateLocalVariables(trackingID)

        Dim lsearchProvider As ISearchProvider
        lsearchProvider = Activator.GetObject(GetType(ISearchProvider), HttpContext.Current.Application.Item("RemoteURL_SearchProvider"))

        Try
            Dim Responce As EntityWELRAVIOServices.EntityUIRules = lsearchProvider.GetSearchXML()

            ' Exception is a flag on the response rather than a thrown error. The provider's
            ' message and stack trace are only logged, never passed to the caller.
            If Not Responce.Exception Then
                Return Responce.Data
            Else
                BLCommon.LogException(New Exception("Site Manager - Get Search xml failed as:" & Responce.ExceptionMessage & " - " & Responce.ExceptionStackTrace), ExceptionSeverity.Low)
                Return Nothing
            End If
        Catch ex As Exception
            Dim lFailure As New ApplicationException("Site Manager - Get Search xml failed ", ex)
            BLCommon.LogException(lFailure, ExceptionSeverity.HighError)
            Throw lFailure
        Finally
            ' Finally runs on every path, including the Return statements above, and clears the
            ' local proxy reference.
            lsearchProvider = Nothing
        End Try

    End Function

    ''' <summary>
    ''' When trackingID is not Nothing, it stores the ID and reloads _ChannelLineUp and SiteKey from
    ''' the "SiteManager" session entry, going through a temporary instance built with the
    ''' dictionary constructor. With a Nothing ID, or with no session entry, the fields keep their
    ''' current values. In this class only SetKey writes that entry, so a lineup built on this
    ''' instance but not yet saved is replaced by the saved one on the next reload.
    ''' </summary>
    Protected Overrides Sub PopulateLocalVariables(ByVal trackingID As String)

        Try
            If Not trackingID Is Nothing Then
                Me.TrackingID = trackingID
                Dim lobject As Object = Session("SiteManager")
                If Not lobject Is Nothing Then
                    ' The session value is an Object and is converted implicitly to the
                    ' constructor's dictionary parameter.
                    Dim lLocalManager As New BLSiteManager(lobject)
                    _ChannelLineUp = lLocalManager._ChannelLineUp
                    SiteKey = lLocalManager.SiteKey
                End If
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Standard)
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Reloads state from session before reading the key, so the value comes from the last SetKey
    ''' that was saved, not from whatever this instance held before.
    ''' </summary>
    Public Overrides Function GetKey(ByVal trackingid As String) As String
        Try
            Me.PopulateLocalVariables(trackingid)
            Return SiteKey
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Sets the tracking ID directly, without reloading from session, then saves this instance's
    ''' current _ChannelLineUp together with the new key. Any lineup built on this instance since
    ''' the last reload is saved as well.
    ''' </summary>
    Public Overrides Sub SetKey(ByVal trackingID As String, ByVal SiteKey As String)
        Try
            Me.TrackingID = trackingID
            Me.SiteKey = SiteKey
            Me.SetSession("SiteManager", Me.ValuesForSetSession)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends the visitor's details to the search provider's register-for-updates call and returns
    ''' its Boolean result. Failures are wrapped with a fixed message, logged at Critical severity
    ''' and rethrown in wrapped form.
    ''' </summary>
    Public Overrides Function PreRegisterForUpdate(ByVal trackingID As String, ByVal fName As String, ByVal lname As String, ByVal street As String, ByVal apt As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phone As String, ByVal email As String) As Boolean
        Try
            Dim lSearchProvider As ISearchProvider
            Dim lToReturn As Boolean

            PopulateLocalVariables(trackingID)

            lSearchProvider = Activator.GetObject(GetType(ISearchProvider), HttpContext.Current.Application.Item("RemoteURL_SearchProvider"))

            ' The request constructor takes the last name before the first name, and the tracking
            ' ID last. Changes must keep this argument order.
            Dim Request As New EntitySearch.RegisterForUpdatesRequest(lname, fName, street, apt, city, state, zip, phone, email, trackingID)

            lToReturn = lSearchProvider.RegisterForUpdates(Request)

            Return lToReturn
        Catch ex As Exception
            Dim exception As New ApplicationException("Cannot register at this time", ex)
            BLCommon.LogException(exception, ExceptionSeverity.Critical)
            Throw exception
        End Try
    End Function
    ''' <summary>
    ''' Returns False without sending anything when the follow-up recipient setting is missing.
    ''' Otherwise it fills an HTML table template with the encoded visitor details and the chosen
    ''' services, sends it through the support provider, and returns True. There is no Try block and
    ''' no session reload, so any failure reaches the caller unlogged.
    ''' </summary>
    Public Overrides Function RequestForFollowUp(ByVal trackingID As String, ByVal fName As String, ByVal lname As String, ByVal street As String, ByVal apt As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phone As String, ByVal email As String, ByVal cable As Boolean, ByVal hsd As Boolean, ByVal telephone As Boolean) As Boolean
        If Not HttpContext.Current.Application.Item("FOLLOW-UP_MAIL_RECEIVER") Is Nothing Then
            Dim toEmail As String = HttpContext.Current.Application.Item("FOLLOW-UP_MAIL_RECEIVER")
            Dim services As String = String.Empty
            Dim subject As String = "Request for Follow-Up"
            ' StringBuilder.Replace changes the builder in place and replaces every occurrence, so
            ' each placeholder may appear more than once in the template.
            Dim template As New System.Text.StringBuilder("<table width=""80%""><tr><td style=""height: 21px"">Subject: [Subject]</td></tr><tr><td>-----------------------------------------------------------<br />Customer Information <br />-----------------------------------------------------------<br /></td></tr><tr><td>Name:    [FirstName] [LastName]</td></tr><tr><td>Address: [Street] &nbsp; [Apt]</td></tr><tr><td>[City], [State] [Zip]</td></tr><tr><td>Phone:   [Phone]</td></tr><tr><td>E-mail:  [Email]</td></tr><tr><td>-----------------------------------------------------------<br />Message:<br />-----------------------------------------------------------<br /></td></tr><tr><td>[Message]</td></tr></table>")
            ' The subject is a fixed literal, so it is not encoded, unlike the visitor's values
            ' below.
            template.Replace("[Subject]", subject)
            template.Replace("[FirstName]", HttpUtility.HtmlEncode(fName))
            template.Replace("[LastName]", HttpUtility.HtmlEncode(lname))
            template.Replace("[Street]", HttpUtility.HtmlEncode(street))
            template.Replace("[Apt]", HttpUtility.HtmlEncode(apt))
            template.Replace("[City]", HttpUtility.HtmlEncode(city))
            template.Replace("[State]", HttpUtility.HtmlEncode(state))
            template.Replace("[Zip]", HttpUtility.HtmlEncode(zip))
            template.Replace("[Phone]", HttpUtility.HtmlEncode(phone))
            template.Replace("[Email]", HttpUtility.HtmlEncode(email))
            ' Each chosen service adds one line ending in a break. For example, cable and
            ' telephone give two lines, and with none chosen the Message cell is empty.
            If cable Then
                services = "New Cable TV services and features<br/>"
            End If
            If hsd Then
                services = services & "New High-Speed Internet service and features<br/>"
            End If
            If telephone Then
                services = services & "New Contoso Telephone services and features<br/>"
            End If
            template.Replace("[Message]", services)

            Dim lsupport As ISupportProvider
            lsupport = Activator.GetObject(GetType(ISupportProvider), HttpContext.Current.Application.Item("RemoteURL_SupportProvider"))

            ' The visitor's e-mail is used as the sender, with its line breaks flattened. The fixed
            ' subject has no line breaks, so it is not flattened.
            lsupport.SendEMail(ToSingleLine(email), toEmail, subject, template.ToString, True)
            Return True
        Else
            Return False
        End If
    End Function

End Class
