' Wraps a business-layer site object for the web tier. Most public methods forward their arguments
' to the object held in SiteManagerProxy, then either return its result unchanged or reshape
' dictionary and DataTable results into BLDocumentFolder and BLHTMLDocument objects. Instances
' come only from Instance, which runs the private constructor and therefore needs a live HTTP
' request with session state. The session ID becomes the TrackingID passed first to the lineup,
' contact, search, pre-registration and follow-up calls. Folder lookups prefer a list of
' CachedFolder values held in the ASP.NET cache under SupportCache, and GetDocument stores each
' document it builds in that cache. Failures reach the caller except in GetDocument and
' GetEligibility, which turn them into return values.
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports System.Data.Sql

Imports DraviVio.CommonEntities.Library

Public Class SiteManager

#Region "Private Variables"
    ''' <summary>
    ''' Captured once at construction. A SiteManager kept beyond its request keeps sending that
    ''' request's session ID.
    ''' </summary>
    Private _trackingID As String
    ''' <summary>
    ''' Every forwarding call reads this field through SiteManagerProxy, so replacing it through the
    ''' setter redirects all later calls on this instance.
    ''' </summary>
    Private _sm As BLSiteManager

#End Region

#Region "Constructor(s)"

    ''' <summary>
    ''' Private, so callers must go through Instance. Reading Session.SessionID throws a
    ''' NullReferenceException when there is no current HttpContext or session state is off, so this
    ''' class cannot be built on background threads or in session-less handlers.
    ''' </summary>
    Private Sub New()
        Me._sm = New BLSiteManager()
        Me._trackingID = System.Web.HttpContext.Current.Session.SessionID()
    End Sub

#End Region

#Region "Methods"
    Public Sub Destory()
        Try
            ' The cast needs the proxy to be a GenericClient at run time; otherwise
            ' InvalidCastException is raised before Destroy runs.
            CType(SiteManagerProxy, GenericClient).Destroy(Me.TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Methods"

    Friend ReadOnly Property TrackingID() As String
        Get
            Return Me._trackingID
        End Get
    End Property

    Friend Property SiteManagerProxy() As BLSiteManager
        Get
            Return Me._sm
        End Get

        Set(ByVal value As BLSiteManager)
            Me._sm = value
        End Set

    End Property

    ''' <summary>
    ''' Returns a fresh SiteManager on every call rather than a shared one, so each caller gets its
    ''' own BLSiteManager and the current request's session ID.
    ''' </summary>
    Public Shared Function Instance() As SiteManager
        Try
            Dim sm As New DraviVio.WebSite.Library.SiteManager()

            Return sm
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function SearchSupport(ByVal SearchString As String) As ISearchResultCollection
        Try
            Return Me.SiteManagerProxy.SearchSupport(SearchString)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function SearchSite(ByVal SearchString As String) As ISearchResultCollection
        Try
            Return Me.SiteManagerProxy.SearchSite(SearchString)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetWebConfigSettings(ByVal RequestLocation As String) As IWebConfigSettingsCollection
        Try
            Return Me.SiteManagerProxy.GetWebConfigSettings(RequestLocation)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub AddDocumentComments(ByVal obj As IAddDocumentCommentsRequest)
        Try
            ' Unpacks the request into positional arguments, so a Nothing request throws
            ' NullReferenceException here.
            Me.SiteManagerProxy.AddDocumentComments(obj.Comments, obj.CreatedBy, obj.DocumentID, obj.Helpful, obj.Rating)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Site Management Method"

    ''' <summary>
    ''' Builds a folder that carries only documents. Each inner dictionary of the proxy's result
    ''' becomes a BLHTMLDocument with an ID and a Title, keyed by its position as a string. With
    ''' three related documents the keys are 0, 1 and 2, in the order the outer dictionary
    ''' enumerates. With none, ChildDocuments stays Nothing rather than empty, so callers must check
    ''' for Nothing.
    ''' </summary>
    Public Function GetRelatedDocuments(ByVal ID As Integer) As IDocumentFolder
        Try
            Dim DocumentList As Dictionary(Of String, Object) = Me.SiteManagerProxy.GetRelatedDocuments(ID)
            Dim folder As New BLDocumentFolder()
            Dim Count As Integer = 0
            For Each current As Dictionary(Of String, Object) In DocumentList.Values
                Dim tempDocument As New BLHTMLDocument()
                ' The key is read with exactly this spelling. A row without it makes the indexer
                ' throw KeyNotFoundException, which reaches the caller.
                tempDocument.ID = current("HTMLDOcumentID")
                tempDocument.Title = current("Title").ToString
                ' Created lazily, which is why an empty result leaves ChildDocuments as Nothing.
                If folder.ChildDocuments Is Nothing Then
                    folder.ChildDocuments = New Dictionary(Of String, BLHTMLDocument)()
                End If
                folder.ChildDocuments.Add(Count.ToString, tempDocument)
                Count += 1
            Next
            Return folder
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub RemoveDocumentRelation(ByVal ID As Integer, ByRef IDtoRemove As Integer)
        Try
            Me.SiteManagerProxy.RemoveDocumentRelation(ID, IDtoRemove)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as GetRelatedDocuments, applied to every document instead of those related to
    ''' one ID.
    ''' </summary>
    Public Function GetAllDocuments() As IDocumentFolder
        Try
            Dim DocumentList As Dictionary(Of String, Object) = Me.SiteManagerProxy.GetAllDocuments()
            Dim folder As New BLDocumentFolder()
            Dim Count As Integer = 0
            For Each current As Dictionary(Of String, Object) In DocumentList.Values
                Dim tempDocument As New BLHTMLDocument()
                tempDocument.ID = current("HTMLDOcumentID")
                tempDocument.Title = current("Title").ToString
                If folder.ChildDocuments Is Nothing Then
                    folder.ChildDocuments = New Dictionary(Of String, BLHTMLDocument)()
                End If
                folder.ChildDocuments.Add(Count.ToString, tempDocument)
                Count += 1
            Next
            Return folder
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub RelateDocument(ByVal ID As Integer, ByRef IDtoRelate As Integer)
        Try
            Me.SiteManagerProxy.RelateDocument(ID, IDtoRelate)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function AddDocument(ByVal folderID As Integer, ByRef obj As BLHTMLDocument) As Integer
        Try
            ' Sends the document's fields positionally and returns the proxy's integer unchanged.
            Return Me.SiteManagerProxy.AddDocument(folderID, obj.HTML, obj.ID, obj.KeyWords, obj.Summary, obj.Title)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function AddFolder(ByRef obj As BLDocumentFolder) As Integer
        Try
            Return Me.SiteManagerProxy.AddFolder(obj.ID, obj.Name, obj.NumberOfChildren, obj.ParentFolderID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub DeleteDocument(ByVal documentID As Integer)
        Try
            Me.SiteManagerProxy.DeleteDocument(documentID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DeleteFolder(ByVal FolderID As Integer)
        Try
            Me.SiteManagerProxy.DeleteFolder(FolderID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function GetDistinctKeyWords() As Dictionary(Of String, Object)
        Try
            Return Me.SiteManagerProxy.GetDistinctKeyWords()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads through the proxy on every call and writes the built document to the cache under
    ''' *CMSSupportArticle* followed by the ID. Insert replaces any earlier entry for that ID. Any
    ''' exception yields Nothing, including one from the cache or a missing HttpContext, so Nothing
    ''' means either not found or failed.
    ''' </summary>
    Public Function GetDocument(ByVal documentID As Integer) As IHTMLDocument
        Try
            If True Then
                Dim Results As Dictionary(Of String, Object) = Me.SiteManagerProxy.GetDocument(documentID)
                Dim tempDocument As New BLHTMLDocument()
                ' A result without HTMLDocumentID counts as not found, and nothing is cached in
                ' that case.
                If Not Results Is Nothing AndAlso Results.ContainsKey("HTMLDocumentID") Then
                    tempDocument.ID = Results("HTMLDocumentID").ToString()
                Else
                    Return Nothing
                End If
                ' Each text field falls back to an empty string when its key is absent or its
                ' value is Nothing. The returned document therefore never has Nothing in HTML,
                ' KeyWords, Summary or Title.
                If Results.ContainsKey("HTML") Then
                    tempDocument.HTML = If((Results("HTML") Is Nothing = False), Results("HTML").ToString, "")
                Else : tempDocument.HTML = ""
                End If
                If Results.ContainsKey("Keywords") Then
                    tempDocument.KeyWords = If((Results("Keywords") Is Nothing = False), Results("Keywords").ToString, "")
                Else : tempDocument.KeyWords = ""
                End If
                If Results.ContainsKey("Summary") Then
                    tempDocument.Summary = If(Results("Summary") Is Nothing = False, Results("Summary").ToString, "")
                Else : tempDocument.Summary = ""
                End If
                If Results.ContainsKey("Title") Then
                    tempDocument.Title = If(Results("Title") Is Nothing = False, Results("Title").ToString, "")
                Else : tempDocument.Title = ""
                End If

                Dim cachingDaysToAdd As Integer = 2
                Dim cachingHoursToAdd As Integer = 3
                ' Application-level values override the defaults of 2 days and 3 hours. A value
                ' CInt cannot convert, such as plain text, falls back to the default instead of
                ' failing the fetch.
                If System.Web.HttpContext.Current.Application("NUM_OF_DAYS_TO_CACHE") Is Nothing Then
                    cachingDaysToAdd = 2
                Else
                    'added these try catches in case these settings were not set in the web.config
                    Try
                        cachingDaysToAdd = CInt(System.Web.HttpContext.Current.Application("NUM_OF_DAYS_TO_CACHE"))
                    Catch ex As Exception
                        cachingDaysToAdd = 2
                    End Try
                End If
                ' create web config entry if changes are needed

                If System.Web.HttpContext.Current.Application("NUM_OF_HOURS_TO_CACHE") Is Nothing Then
                    cachingHoursToAdd = 3
                Else
                    'added these try catches in case these settings were not set in the web.config
                    Try
                        cachingHoursToAdd = CInt(System.Web.HttpContext.Current.Application("NUM_OF_HOURS_TO_CACHE"))
                    Catch ex As Exception
                        cachingHoursToAdd = 3
                    End Try
                End If
                ' create web config entry if changes are needed


                Dim final As DateTime
                ' Expiry is absolute. After the hour count the entry lives until today plus the day
                ' count, at the hour count. With the defaults, a fetch at 10:00 expires at 03:00 two
                ' days later. Before the hour count it expires today at the hour count, which is
                ' 03:00 by default.
                If Now() > (Date.Today.AddHours(cachingHoursToAdd)) Then
                    final = Date.Today.AddDays(cachingDaysToAdd).AddHours(cachingHoursToAdd)
                Else
                    final = Date.Today.AddHours(cachingHoursToAdd)
                End If

                ' Absolute expiry with NoSlidingExpiration means reads do not extend the entry's
                ' life. AboveNormal priority makes it among the later items dropped under memory
                ' pressure.
                System.Web.HttpContext.Current.Cache.Insert("*CMSSupportArticle*" & documentID, tempDocument, Nothing, final, System.Web.Caching.Cache.NoSlidingExpiration, System.Web.Caching.CacheItemPriority.AboveNormal, Nothing)

                Return tempDocument
            Else
                Return CType(System.Web.HttpContext.Current.Cache("*CMSSupportArticle*" & documentID), BLHTMLDocument)
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function GetEligibility(ByVal account As String, ByVal mac As String, ByVal phone As String, ByVal zipAccount As String, ByVal zipPhone As String) As String
        Try
            Return Me.SiteManagerProxy.GetEligibility(account, mac, phone, zipAccount, zipPhone)
        Catch ex As Exception
            ' Any failure becomes this fixed text instead of an exception, so callers must compare
            ' the returned string to tell a failure from a real answer.
            Return ("Error: Can't retrieve eligibility")
        End Try
    End Function

    ''' <summary>
    ''' Flat listing: each folder from the proxy becomes a child keyed 0, 1, 2 in enumeration order,
    ''' carrying only ID and Name. ChildFolders stays Nothing when the proxy returns none.
    ''' </summary>
    Public Function GetDocumentFolders() As IDocumentFolder
        Try
            Dim folderList As Dictionary(Of String, Object) = Me.SiteManagerProxy.GetDocumentFolders()
            Dim folder As New BLDocumentFolder()
            Dim Count As Integer = 0
            For Each current As Dictionary(Of String, Object) In folderList.Values
                Dim tempfolder As New BLDocumentFolder()
                tempfolder.ID = current("DocumentFolderID")
                tempfolder.Name = (current("DocumentFolderName").ToString)
                If folder.ChildFolders Is Nothing Then
                    folder.ChildFolders = New Dictionary(Of String, BLDocumentFolder)()
                End If
                folder.ChildFolders.Add(Count.ToString, tempfolder)
                Count += 1
            Next
            Return folder
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Converts the proxy's DataTable into CachedFolder entries, the shape the parentFolderID
    ''' overload and GetFolder read back from the SupportCache key. There is no Try block, so a
    ''' DBNull in any of the three columns makes CInt or CStr throw straight to the caller. A
    ''' Nothing table gives an empty list.
    ''' </summary>
    Public Function GetAllFolders() As List(Of CachedFolder)
        Dim contain As New List(Of CachedFolder)()

        Dim result As DataTable = Me.SiteManagerProxy.GetAllFolders()
        If result IsNot Nothing Then
            For Each row As DataRow In result.Rows
                Dim tempFolder As CachedFolder
                tempFolder.ID = CInt(row("DocumentFolderID"))
                ' Names are HTML-decoded here, so a stored Billing &amp; Payments becomes Billing
                ' & Payments in the cached entry.
                tempFolder.Name = System.Web.HttpUtility.HtmlDecode(CStr(row("DocumentFolderName")))
                tempFolder.ParentID = CInt(row("ParentFolderID"))
                contain.Add(tempFolder)
            Next
        End If
        Return contain
    End Function

    ''' <summary>
    ''' When a SupportCache list is present, the whole list is scanned once. The entry whose ID
    ''' matches names the result, and each entry whose ParentID matches becomes a child. For Root
    ''' (ID 1, parent 0), Billing (ID 5, parent 1) and TV (ID 6, parent 1), asking for 1 gives Name
    ''' Root with children 0 for Billing and 1 for TV.
    ''' </summary>
    Public Function GetDocumentFolders(ByVal parentFolderID As Integer) As IDocumentFolder
        Try
            Dim newTempFolder As New BLDocumentFolder()
            Dim tempResult As Object = System.Web.HttpContext.Current.Cache("SupportCache")
            If tempResult IsNot Nothing Then
                ' Implicit conversion: a cache entry of another type throws InvalidCastException,
                ' which is rethrown.
                Dim CacheList As List(Of CachedFolder) = tempResult
                newTempFolder.ID = parentFolderID
                Dim count As Integer = 0
                ' On the cache path ChildFolders is always created, so a folder with no children
                ' returns an empty dictionary, and its children carry no NumberOfChildren.
                If newTempFolder.ChildFolders Is Nothing Then
                    newTempFolder.ChildFolders = New Dictionary(Of String, BLDocumentFolder)()
                End If

                For Each current As CachedFolder In CacheList
                    If current.ID = parentFolderID Then
                        newTempFolder.Name = current.Name
                    End If
                    If current.ParentID = parentFolderID Then
                        Dim TempFolder As New BLDocumentFolder()
                        TempFolder.ID = current.ID
                        TempFolder.Name = current.Name

                        newTempFolder.ChildFolders.Add(count.ToString, TempFolder)
                        count += 1
                    End If
                Next
            Else
                ' Without the cache, the proxy returns only the children. The result's own ID and
                ' Name stay unset, ChildFolders stays Nothing when there are no children, and each
                ' child gets NumberOfChildren, unlike on the cache path.
                Dim folderList As Dictionary(Of String, Object) = Me.SiteManagerProxy.GetDocumentFolders(parentFolderID)

                Dim Count As Integer = 0
                For Each current As Dictionary(Of String, Object) In folderList.Values
                    Dim tempfolder As New BLDocumentFolder()
                    tempfolder.ID = current("DocumentFolderID")
                    tempfolder.Name = current("DocumentFolderName").ToString()
                    tempfolder.NumberOfChildren = current("NumberOfChildren")
                    If newTempFolder.ChildFolders Is Nothing Then
                        newTempFolder.ChildFolders = New Dictionary(Of String, BLDocumentFolder)()
                    End If
                    newTempFolder.ChildFolders.Add(Count.ToString, tempfolder)
                    Count += 1
                Next

            End If

            Return newTempFolder
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' The proxy is used only when SupportCache is absent. If the cache exists but has no entry
    ''' with this ID, the result is Nothing without asking the proxy, whereas the proxy path throws
    ''' when a key is missing.
    ''' </summary>
    Public Function GetFolder(ByVal folderID As Integer) As IDocumentFolder
        Try
            Dim TempFolder As New BLDocumentFolder()
            Dim tempResult As Object = System.Web.HttpContext.Current.Cache("SupportCache")
            If tempResult Is Nothing Then
                Dim results As Dictionary(Of String, Object) = Me.SiteManagerProxy.GetFolder(folderID)

                ' The dictionary indexer throws KeyNotFoundException if the proxy's result lacks
                ' any of these three keys, and a Nothing result throws NullReferenceException.
                TempFolder.ID = (results("DocumentFolderID"))
                TempFolder.Name = (results("DocumentFolderName").ToString())
                TempFolder.ParentFolderID = results("ParentFolderID")
                Return TempFolder
            Else
                Dim CacheList As List(Of CachedFolder) = tempResult

                For Each current As CachedFolder In CacheList
                    If current.ID = folderID Then
                        TempFolder.ID = current.ID
                        TempFolder.Name = current.Name
                        TempFolder.ParentFolderID = current.ParentID
                        Return TempFolder
                    End If
                Next

            End If

            Return Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub MoveDocument(ByVal documentID As Integer, ByVal newFolderID As Integer)
        Try
            Me.SiteManagerProxy.MoveDocument(documentID, newFolderID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub UpdateDocument(ByRef obj As BLHTMLDocument)
        Try
            Me.SiteManagerProxy.UpdateDocument(obj.HTML, obj.ID, obj.KeyWords, obj.Summary, obj.Title)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub UpdateFolder(ByRef obj As BLDocumentFolder)
        Try
            Me.SiteManagerProxy.UpdateFolder(obj.ID, obj.Name, obj.NumberOfChildren, obj.ParentFolderID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Channel Lineup Methods"

    Public Function GetChannelLineup(ByVal AddressLine1 As String, ByVal AddressLine2 As String, ByVal ZipCode As String, ByVal HDTVOnly As Boolean) As IChannelLineUp
        Try
            ' The session-derived TrackingID goes ahead of the caller's arguments, as it does for
            ' every call from here to the end of the class.
            Return Me.SiteManagerProxy.GetChannelLineup(Me.TrackingID, AddressLine1, AddressLine2, ZipCode, HDTVOnly)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' As a Sub it hands nothing back, so any effect of the lookup is visible only through the
    ''' proxy.
    ''' </summary>
    Public Sub GetLineupBySystemFTA(ByVal FTA As String, ByVal SystemCode As String)
        Try
            Me.SiteManagerProxy.GetLineupBySystemFTA(Me.TrackingID, FTA, SystemCode)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the FTA lookup, keyed by the ZIP and ZIP+4 parts instead.
    ''' </summary>
    Public Sub GetLineupByZipZip4(ByVal Zip As String, ByVal Zip4 As String)
        Try
            Me.SiteManagerProxy.GetLineupByZipZip4(Me.TrackingID, Zip, Zip4)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Contact Us"

    Public Function ContactUsByEmail(ByVal fName As String, ByVal lName As String, ByVal streetAddress As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phoneNumber As String, ByVal fromEmail As String, ByVal subject As String, ByVal body As String) As Boolean
        Try
            ' Returns the proxy's Boolean unchanged, and exceptions propagate rather than turning
            ' into False.
            Return Me.SiteManagerProxy.ContactUsByEmail(Me.TrackingID, fName, lName, streetAddress, city, state, zip, phoneNumber, fromEmail, subject, body)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub SubscribeForUpdates(ByVal eMail As String, ByVal cable As Boolean, ByVal data As Boolean, ByVal voice As Boolean)
        Try
            Me.SiteManagerProxy.SubscribeForUpdates(Me.TrackingID, eMail, cable, data, voice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Search"

    Public Function GetSearchXML() As String
        Try
            ' Both this call and GetKey and SetKey pass the same TrackingID that the constructor
            ' took from the session.
            Return SiteManagerProxy.GetSearchXml(Me.TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetKey() As String
        Try
            Return SiteManagerProxy.GetKey(Me.TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub SetKey(ByVal SiteKey As String)
        Try
            SiteManagerProxy.SetKey(Me.TrackingID, SiteKey)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "PreReg"

    Public Function PreRegisterForUpdate(ByVal fName As String, ByVal lname As String, ByVal street As String, ByVal apt As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phone As String, ByVal email As String) As Boolean
        Try
            Return Me.SiteManagerProxy.PreRegisterForUpdate(Me.TrackingID, fName, lname, street, apt, city, state, zip, phone, email)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Request Call"
    ''' <summary>
    ''' The three Booleans follow the contact fields and reach the proxy in the order cable, hsd,
    ''' telephone, so keep that order if the signature changes.
    ''' </summary>
    Public Function RequestForFollowUp(ByVal fName As String, ByVal lname As String, ByVal street As String, ByVal apt As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phone As String, ByVal email As String, ByVal cable As Boolean, ByVal hsd As Boolean, ByVal telephone As Boolean) As Boolean
        Try
            Return Me.SiteManagerProxy.RequestForFollowUp(Me.TrackingID, fName, lname, street, apt, city, state, zip, phone, email, cable, hsd, telephone)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#End Region

End Class
