Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports System.Data
Imports System.IO
Imports System.Security
Imports System.Web.HttpContext
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Business-layer content client that forwards each request to a remote content provider and
''' deserializes its XML replies into ContentSchema or OWNERLIST objects. Per-user state (the
''' site_versions map and the last user control and owner) goes into session under "ContentManager"
''' and is restored at the start of almost every public call. Organization fields (region, KMA,
''' billing code, FTA) are read from the "AccountManager" session entry.
''' </summary>
Public Class BLContentManager
    Inherits ContentClient

    ''' <summary>
    ''' Remote proxy for the content service. PopulateLocalVariables, GetImage and GetBinaryFile
    ''' create it, and GetImage and GetBinaryFile set it back to Nothing when they finish. Any
    ''' method that uses it must therefore run PopulateLocalVariables first, or be called by one
    ''' that did.
    ''' </summary>
    Private contentProvider As CommonEntities.Library.IContentProvider
    ''' <summary>
    ''' Maps "UserControl#OwnerType#OwnerID" to "contentID.versionID", for example "Header#t#100" to
    ''' "12.34". GetContent reads entries to reuse a known version. GetContent and
    ''' GetRennotorMessages write entries and then save the whole map to session.
    ''' </summary>
    Private site_versions As Dictionary(Of String, String)
    Private _contentID As Integer
    Private _versionid As Integer
    ''' <summary>
    ''' Together with _ownerid and _ownertypeid, this holds the last request seen by
    ''' GetContentID_Business. Those values travel through session so that a later AddVersion call
    ''' can create content for the same control and owner.
    ''' </summary>
    Private _usercontrol As String
    Private _ownerid As String
    Private _ownertypeid As Integer
    Private configdata_content As XmlNode

    ''' <summary>
    ''' Leaves every field at its default. A public method call still needs PopulateLocalVariables
    ''' to restore session state and build the provider proxy.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Rebuilds state from the dictionary that ValuesForSetSession produces, so the key names here
    ''' must match that property exactly. A missing key, or one holding Nothing, leaves the field at
    ''' its default (0 or Nothing). The proxy is not part of the dictionary and is never restored
    ''' here.
    ''' </summary>
    Public Sub New(ByVal DictionaryOfVariables As Dictionary(Of String, Object))
        If DictionaryOfVariables IsNot Nothing Then

            If DictionaryOfVariables.ContainsKey("site_versions") AndAlso DictionaryOfVariables("site_versions") IsNot Nothing Then
                ' DirectCast throws InvalidCastException if the stored object is not exactly a
                ' Dictionary(Of String, String).
                Me.site_versions = DirectCast(DictionaryOfVariables("site_versions"), Dictionary(Of String, String))
            End If

            ' CInt converts strings and boxed numbers. A value that is not numeric throws
            ' InvalidCastException, and that exception escapes the constructor.
            If DictionaryOfVariables.ContainsKey("_contentID") AndAlso DictionaryOfVariables("_contentID") IsNot Nothing Then
                Me._contentID = CInt(DictionaryOfVariables("_contentID"))
            End If

            If DictionaryOfVariables.ContainsKey("_versionid") AndAlso DictionaryOfVariables("_versionid") IsNot Nothing Then
                Me._versionid = CInt(DictionaryOfVariables("_versionid"))
            End If

            If DictionaryOfVariables.ContainsKey("_usercontrol") AndAlso DictionaryOfVariables("_usercontrol") IsNot Nothing Then
                Me._usercontrol = CStr(DictionaryOfVariables("_usercontrol"))
            End If

            If DictionaryOfVariables.ContainsKey("_ownerid") AndAlso DictionaryOfVariables("_ownerid") IsNot Nothing Then
                Me._ownerid = CStr(DictionaryOfVariables("_ownerid"))
            End If

            If DictionaryOfVariables.ContainsKey("_ownertypeid") AndAlso DictionaryOfVariables("_ownertypeid") IsNot Nothing Then
                Me._ownertypeid = CInt(DictionaryOfVariables("_ownertypeid"))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Packs the six persisted fields under the same keys the dictionary constructor reads, so the
    ''' two form a round trip through session. The proxy and configdata_content are not included.
    ''' site_versions goes in as the dictionary reference itself.
    ''' </summary>
    Public ReadOnly Property ValuesForSetSession() As System.Collections.Generic.Dictionary(Of String, Object)
        Get
            Try
                Dim dictionary As New Dictionary(Of String, Object)
                dictionary.Add("site_versions", Me.site_versions)
                dictionary.Add("_contentID", Me._contentID)
                dictionary.Add("_versionid", Me._versionid)
                dictionary.Add("_usercontrol", Me._usercontrol)
                dictionary.Add("_ownerid", Me._ownerid)
                dictionary.Add("_ownertypeid", Me._ownertypeid)
                Return dictionary
            Catch ex As Exception
                Throw ex
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Runs at the start of most public methods. When a tracking ID is given, it copies the saved
    ''' "ContentManager" session values into this instance. In every case it then rebuilds the
    ''' provider proxy. If the session entry is absent, the fields keep whatever this instance
    ''' already held.
    ''' </summary>
    Protected Overrides Sub PopulateLocalVariables(ByVal trackingID As String)
        Try
            If trackingID IsNot Nothing Then
                Dim k As Object = Me.Session("ContentManager")
                Me.TrackingID = trackingID
                If k IsNot Nothing Then
                    ' k is handed to the dictionary constructor, which parses the saved values.
                    ' The temporary instance exists only so its fields can be copied across.
                    Dim contentmanager As BLContentManager = New BLContentManager(k)
                    ' A freshly built instance has no provider, so this copies Nothing. The
                    ' assignment further down replaces it.
                    Me.contentProvider = contentmanager.contentProvider
                    Me.site_versions = contentmanager.site_versions
                    Me._contentID = contentmanager._contentID
                    Me._versionid = contentmanager._versionid
                    Me._usercontrol = contentmanager._usercontrol
                    Me._ownerid = contentmanager._ownerid
                    Me._ownertypeid = contentmanager._ownertypeid
                End If
            End If
            ' Activator.GetObject builds a .NET Remoting proxy for the URL held in application
            ' state. The remote service is contacted only when a method is called on the proxy.
            ' This step runs even when trackingID is Nothing.
            Me.contentProvider = DirectCast(Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IContentProvider), System.Web.HttpContext.Current.Application("RemoteURL_ContentProvider")), DraviVio.CommonEntities.Library.IContentProvider)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the template header XML once and publishes its root element in application state.
    ''' Every session then reads the same node rather than calling the provider again. The method
    ''' creates its own proxy, so it works without any session data.
    ''' </summary>
    Public Sub LoadTemplateHeaderInfo()
        Me.contentProvider = DirectCast(Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IContentProvider), System.Web.HttpContext.Current.Application("RemoteURL_ContentProvider")), DraviVio.CommonEntities.Library.IContentProvider)
        Dim templateHeaderInfo As String = contentProvider.GetTemplateHeaderInfo()
        Dim xd As XmlDocument = New XmlDocument()
        ' With no resolver, the parser does not fetch external DTDs or entities referenced by the
        ' provider's XML.
        xd.XmlResolver = Nothing
        xd.LoadXml(templateHeaderInfo)
        ' Application state is shared by all users. A later call overwrites the element for
        ' everyone.
        System.Web.HttpContext.Current.Application("templateHeaderInfo") = xd.DocumentElement
    End Sub

    ''' <summary>
    ''' Public entry point for content lookup. It restores session state, converts the owner type
    ''' text to the enum through BLCommon, and delegates to GetContentID_Business. Failures are
    ''' logged at Medium severity and rethrown.
    ''' </summary>
    Public Overrides Function GetContentID(ByVal trackingID As String, ByVal UserControl As String, ByVal OwnerID As String, ByVal Ownertype As String) As Integer
        Try
            PopulateLocalVariables(trackingID)
            Dim ContentID As Integer
            Dim ownertype_enum As OwnerType
            ownertype_enum = BLCommon.ConvertToOwnerType(Ownertype)
            ContentID = Me.GetContentID_Business(UserControl, OwnerID, ownertype_enum)
            ' For an Integer function, Nothing converts to 0, so a missing content ID still
            ' reaches the caller as 0.
            If ContentID = 0 Then Return Nothing
            Return ContentID
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Resolves a content ID from the caller's account and owner. Locale and organization come from
    ''' the "AccountManager" session entry. The owner ID is normalized according to the user type,
    ''' and the provider is then called with only the organization levels the account actually has.
    ''' </summary>
    Private Function GetContentID_Business(ByVal UserControl As String, ByVal OwnerID As String, ByVal Ownertype As OwnerType) As Integer
        Try
            Dim accountManager As New BLAccountManager(Session("AccountManager"))
            Dim localeid As Integer = accountManager.LocaleID
            Dim regionid As Integer = accountManager.account.RegionID
            Dim KMAID As Integer = accountManager.account.KMAID
            Dim billingcode As Integer = accountManager.account.BillingCode
            Dim FTA As String = accountManager.account.FTA
            ' These fields are stored, and written to session, before the locale check and before
            ' the owner ID is trimmed or mapped. The saved _ownerid is therefore the raw value
            ' AddVersion later reads, for example "E100" rather than "100".
            Me._usercontrol = UserControl
            Me._ownerid = OwnerID
            Me._ownertypeid = Ownertype
            Me.SetSession("ContentManager", Me.ValuesForSetSession)
            ' A locale of 0 means no usable locale. The problem is logged and 0 is returned,
            ' without calling the provider.
            If localeid = 0 Then
                BLCommon.LogException(New Exception("Content Manager : Invalid LocaleID of Zero or Locale ID not set"), ExceptionSeverity.Medium)
                Return 0
            End If
            ' For OCID, SCID and EPGID owners, the first character of the ID is dropped.
            ' Administrators also get the OCID/SCID mapping in the Else branch. Any other owner
            ' type passes through unchanged.
            If accountManager.account.UserType <> UserType.Administrator Then
                Select Case Ownertype
                    Case OwnerType.OCID, OwnerType.SCID, OwnerType.EPGID
                        ' Right(s, Len - 1) removes the leading character, so "E100" becomes
                        ' "100". An ID of length 0 or 1 is left as it is.
                        If Len(OwnerID) > 1 Then
                            OwnerID = Right(OwnerID, Len(OwnerID) - 1)
                        End If
                End Select
            Else
                Select Case Ownertype
                    Case OwnerType.OCID, OwnerType.SCID, OwnerType.EPGID
                        If Len(OwnerID) > 1 Then
                            OwnerID = Right(OwnerID, Len(OwnerID) - 1)
                        End If
                End Select
                Select Case Ownertype
                    Case OwnerType.OCID, OwnerType.SCID
                        'If the OWNERID is an OCID or SCID get the EPGID for that OCID
                        Dim ownerList = GetEPCIDList(OwnerID)
                        ' Only the first entry of the returned list replaces OwnerID. An empty
                        ' list keeps the trimmed ID.
                        If ownerList.m_OWNERDATA IsNot Nothing Then
                            For Each od In ownerList.m_OWNERDATA
                                OwnerID = od.ID
                                Exit For
                            Next
                        End If
                End Select
            End If

            ' Each branch passes only the organization levels that are set and sends 0 or Nothing
            ' for the rest. Example: region 5, KMA 0, billing 0 and FTA "" match the third branch.
            ' In VB, comparing with "=" treats a Nothing FTA as equal to String.Empty. A
            ' combination with no branch makes no call, and the function returns 0.
            If regionid = 0 And KMAID = 0 And billingcode <> 0 And FTA <> String.Empty Then
                Return contentProvider.GetContentID(UserControl, localeid, OwnerID, Ownertype, 0, 0, billingcode, FTA)
            ElseIf regionid = 0 And KMAID = 0 And billingcode = 0 And FTA = String.Empty Then
                Return contentProvider.GetContentID(UserControl, localeid, OwnerID, Ownertype, 0, 0, 0, Nothing)
            ElseIf regionid <> 0 And KMAID = 0 And billingcode = 0 And FTA = String.Empty Then
                Return contentProvider.GetContentID(UserControl, localeid, OwnerID, Ownertype, regionid, 0, 0, Nothing)
            ElseIf regionid <> 0 And KMAID <> 0 And billingcode = 0 And FTA = String.Empty Then
                Return contentProvider.GetContentID(UserControl, localeid, OwnerID, Ownertype, regionid, KMAID, 0, Nothing)
            ElseIf regionid <> 0 And KMAID <> 0 And billingcode <> 0 And FTA = String.Empty Then
                Return contentProvider.GetContentID(UserControl, localeid, OwnerID, Ownertype, regionid, KMAID, billingcode, Nothing)
            ElseIf regionid <> 0 And KMAID <> 0 And billingcode <> 0 And FTA <> String.Empty Then
                Return contentProvider.GetContentID(UserControl, localeid, OwnerID, Ownertype, regionid, KMAID, billingcode, FTA)
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns every version of a content item, deserialized from the provider's CONTENT XML. It
    ''' returns Nothing when the reply holds no version elements.
    ''' </summary>
    Public Overrides Function GetVersions(ByVal TrackingId As String, ByVal ContentID As Integer) As List(Of CommonEntities.Library.ContentSchema.VERSION)
        PopulateLocalVariables(TrackingId)
        Dim content As ContentSchema.CONTENT
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        Dim results As List(Of ContentSchema.VERSION) = New List(Of ContentSchema.VERSION)
        root = New XmlRootAttribute("CONTENT")
        content = New ContentSchema.CONTENT()
        Try
            Dim XMLData As String = Me.contentProvider.GetContentVersionsByContentID(ContentID)
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(ContentSchema.CONTENT), root)
            content = CType(serializer.Deserialize(sr), ContentSchema.CONTENT)
            ' m_version stays Nothing when the XML has no version elements. Returning Nothing in
            ' that case tells the caller there is no history.
            If content.m_version IsNot Nothing Then
                results.AddRange(content.m_version)
                Return results
            End If
            Return Nothing
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            ' Return has already captured the list reference before Finally runs, so clearing the
            ' local here does not empty what the caller receives.
            results = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Thin pass-through to the provider. Restoring session state first guarantees the proxy
    ''' exists.
    ''' </summary>
    Public Overrides Sub UpdateVersionText(ByVal TrackingId As String, ByVal VersionId As Integer, ByVal VersionText As String, ByVal VersionName As String, ByVal SearchResultDisplayable As Boolean)
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.UpdateVersion(VersionId, VersionText, VersionName, SearchResultDisplayable)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a single version by ID through the provider, after the proxy has been rebuilt.
    ''' </summary>
    Public Overrides Sub DeleteVersion(ByVal TrackingId As String, ByVal versionID As Integer)
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.DeleteVersion(versionID)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Adds a version. When ContentID is 0, it first creates the content row using the control,
    ''' owner and owner type that GetContentID_Business saved to session. Otherwise it appends a
    ''' version to the existing content. It returns False only when the locale is 0.
    ''' </summary>
    Public Overrides Function AddVersion(ByVal TrackingId As String, ByVal ContentID As Integer, ByVal VersionName As String, ByVal VersionText As String) As Boolean
        Dim newContentID As Integer
        PopulateLocalVariables(TrackingId)
        Dim accountManager As New BLAccountManager(Session("AccountManager"))
        Dim localeid As Integer = accountManager.LocaleID
        Dim regionid As Integer = accountManager.account.RegionID
        Dim KMAID As Integer = accountManager.account.KMAID
        Dim billingcode As Integer = accountManager.account.BillingCode
        Dim FTA As String = accountManager.account.FTA
        ' This check sits outside the Try, so errors raised while reading the account here are not
        ' logged by this method.
        If localeid = 0 Then
            BLCommon.LogException(New Exception("Content Manager : Invalid LocaleID of Zero or Locale ID not set"), ExceptionSeverity.Medium)
            Return False
        End If
        Try
            ' A ContentID of 0 means GetContentID found nothing, so new content has to be created
            ' for the saved owner.
            If ContentID = 0 Then
                Dim tempstr As String
                Select Case Me._ownertypeid
                    Case OwnerType.OCID, OwnerType.SCID
                        ' The saved owner ID is passed to GetEPCIDList as stored, without the
                        ' first-character trim that GetContentID_Business applies.
                        Dim ownerList = GetEPCIDList(Me._ownerid)
                        If ownerList.m_OWNERDATA IsNot Nothing Then
                            Dim i As Integer = 0
                            For Each od In ownerList.m_OWNERDATA
                                ' The first owner in the list creates the content and its first
                                ' version and returns newContentID. Each later owner is attached
                                ' to that same content through AddContent. Example: owners A, B
                                ' and C produce one content row that is linked to all three.
                                If i = 0 Then
                                    If regionid = 0 And KMAID = 0 And billingcode = 0 And FTA = String.Empty Then
                                        newContentID = contentProvider.AddContentAndContentVersion(Me._usercontrol, localeid, od.ID, Me._ownertypeid, 0, 0, 0, Nothing, ContentID, ContentStatus.Editing, VersionText, VersionName, Now)
                                    ElseIf regionid <> 0 And KMAID = 0 And billingcode = 0 And FTA = String.Empty Then
                                        newContentID = contentProvider.AddContentAndContentVersion(Me._usercontrol, localeid, od.ID, Me._ownertypeid, regionid, 0, 0, Nothing, ContentID, ContentStatus.Editing, VersionText, VersionName, Now)
                                    ElseIf regionid <> 0 And KMAID <> 0 And billingcode = 0 And FTA = String.Empty Then
                                        newContentID = contentProvider.AddContentAndContentVersion(Me._usercontrol, localeid, od.ID, Me._ownertypeid, regionid, KMAID, 0, Nothing, ContentID, ContentStatus.Editing, VersionText, VersionName, Now)
                                    ElseIf regionid <> 0 And KMAID <> 0 And billingcode <> 0 And FTA = String.Empty Then
                                        newContentID = contentProvider.AddContentAndContentVersion(Me._usercontrol, localeid, od.ID, Me._ownertypeid, regionid, KMAID, billingcode, Nothing, ContentID, ContentStatus.Editing, VersionText, VersionName, Now)
                                    ElseIf regionid <> 0 And KMAID <> 0 And billingcode <> 0 And FTA <> String.Empty Then
                                        newContentID = contentProvider.AddContentAndContentVersion(Me._usercontrol, localeid, od.ID, Me._ownertypeid, regionid, KMAID, billingcode, FTA, ContentID, ContentStatus.Editing, VersionText, VersionName, Now)
                                    End If
                                Else
                                    If regionid = 0 And KMAID = 0 And billingcode = 0 And FTA = String.Empty Then
                                        contentProvider.AddContent(Me._usercontrol, localeid, od.ID, Me._ownertypeid, 0, 0, 0, Nothing, newContentID)
                                    ElseIf regionid <> 0 And KMAID = 0 And billingcode = 0 And FTA = String.Empty Then
                                        contentProvider.AddContent(Me._usercontrol, localeid, od.ID, Me._ownertypeid, regionid, 0, 0, Nothing, newContentID)
                                    ElseIf regionid <> 0 And KMAID <> 0 And billingcode = 0 And FTA = String.Empty Then
                                        contentProvider.AddContent(Me._usercontrol, localeid, od.ID, Me._ownertypeid, regionid, KMAID, 0, Nothing, newContentID)
                                    ElseIf regionid <> 0 And KMAID <> 0 And billingcode <> 0 And FTA = String.Empty Then
                                        contentProvider.AddContent(Me._usercontrol, localeid, od.ID, Me._ownertypeid, regionid, KMAID, billingcode, Nothing, newContentID)
                                    ElseIf regionid <> 0 And KMAID <> 0 And billingcode <> 0 And FTA <> String.Empty Then
                                        contentProvider.AddContent(Me._usercontrol, localeid, od.ID, Me._ownertypeid, regionid, KMAID, billingcode, FTA, newContentID)
                                    End If
                                End If
                                ' Setting i to 1 after the first pass sends every later iteration
                                ' to the AddContent branch.
                                i = 1
                            Next
                        End If
                    ' Owner types other than OCID and SCID create one content item and version.
                    ' Region, KMA, billing code and FTA are passed as zero or Nothing, whatever
                    ' the account holds.
                    Case Else
                        Select Case CType(Me._ownertypeid, Enumerations.OwnerType)
                            Case OwnerType.EPGID
                                ' For an EPGID, the leading character is dropped ("E100" becomes
                                ' "100"). If the ID has one character or fewer, tempstr stays
                                ' Nothing.
                                If Len(Me._ownerid) > 1 Then
                                    tempstr = Right(Me._ownerid, Len(Me._ownerid) - 1)
                                End If
                            Case Else
                                tempstr = Me._ownerid
                        End Select
                        newContentID = contentProvider.AddContentAndContentVersion(Me._usercontrol, localeid, tempstr, Me._ownertypeid, 0, 0, 0, Nothing, ContentID, ContentStatus.Editing, VersionText, VersionName, Now)
                End Select
            Else
                ' The content already exists, so only a new version in Editing status, stamped
                ' with the current time, is added.
                contentProvider.AddVersion(ContentID, ContentStatus.Editing, Now, VersionText, VersionName)
            End If
            Return True
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Fetches messages for a user control at the account's organization level. It records the
    ''' first returned version in site_versions under the key "UserControl#5#1" and returns the text
    ''' of every version, or Nothing when there are none.
    ''' </summary>
    Public Overrides Function GetRennotorMessages(ByVal TrackingId As String, ByVal UserControl As String) As List(Of String)
        PopulateLocalVariables(TrackingId)
        Dim content As ContentSchema.CONTENT
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        Dim results As List(Of String)
        root = New XmlRootAttribute("CONTENT")
        content = New ContentSchema.CONTENT()
        Try
            Dim XMLData As String
            Dim accountManager As New BLAccountManager(Session("AccountManager"))
            Dim localeid As Integer = accountManager.LocaleID
            Dim regionid As Integer = accountManager.account.RegionID
            Dim KMAID As Integer = accountManager.account.KMAID
            Dim billingcode As Integer = accountManager.account.BillingCode
            Dim FTA As String = accountManager.account.FTA
            If localeid = 0 Then
                BLCommon.LogException(New Exception("Content Manager : Invalid LocaleID of Zero or Locale ID not set"), ExceptionSeverity.Medium)
                Return Nothing
            End If
            ' Same organization ladder as GetContentID_Business. If no branch matches, XMLData
            ' stays Nothing, the StringReader constructor throws ArgumentNullException, and that
            ' exception is logged and rethrown.
            If regionid = 0 And KMAID = 0 And billingcode <> 0 And FTA <> String.Empty Then
                XMLData = contentProvider.GetRennotorMessage(UserControl, localeid, 0, 0, billingcode, FTA)
            ElseIf regionid = 0 And KMAID = 0 And billingcode = 0 And FTA = String.Empty Then
                XMLData = contentProvider.GetRennotorMessage(UserControl, localeid, 0, 0, 0, Nothing)
            ElseIf regionid <> 0 And KMAID = 0 And billingcode = 0 And FTA = String.Empty Then
                XMLData = contentProvider.GetRennotorMessage(UserControl, localeid, regionid, 0, 0, Nothing)
            ElseIf regionid <> 0 And KMAID <> 0 And billingcode = 0 And FTA = String.Empty Then
                XMLData = contentProvider.GetRennotorMessage(UserControl, localeid, regionid, KMAID, 0, Nothing)
            ElseIf regionid <> 0 And KMAID <> 0 And billingcode <> 0 And FTA = String.Empty Then
                XMLData = contentProvider.GetRennotorMessage(UserControl, localeid, regionid, KMAID, billingcode, Nothing)
            ElseIf regionid <> 0 And KMAID <> 0 And billingcode <> 0 And FTA <> String.Empty Then
                XMLData = contentProvider.GetRennotorMessage(UserControl, localeid, regionid, KMAID, billingcode, FTA)
            End If

            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(ContentSchema.CONTENT), root)
            content = CType(serializer.Deserialize(sr), ContentSchema.CONTENT)
            If content.m_version IsNot Nothing Then
                'Load session with Content ID and Version ID
                If site_versions Is Nothing Then
                    site_versions = New Dictionary(Of String, String)
                End If
                ' The key uses the fixed segments 5 and 1 in place of an owner type and owner. The
                ' value is "contentID.versionID", for example "12.34", taken from the first
                ' version.
                If Not site_versions.ContainsKey(UserControl & "#" & 5 & "#" & 1) Then
                    site_versions.Add(UserControl & "#" & 5 & "#" & 1, CType(content.m_version(0).ContentID, String) & "." & CType(content.m_version(0).VersionID, String))
                Else
                    site_versions(UserControl & "#" & 5 & "#" & 1) = CType(content.m_version(0).ContentID, String) & "." & CType(content.m_version(0).VersionID, String)
                End If
                Me.SetSession("ContentManager", Me.ValuesForSetSession)
            End If
            ' The returned list holds the ContentText of each version in document order.
            If content.m_version IsNot Nothing Then
                results = New List(Of String)
                For Each v In content.m_version
                    results.Add(v.ContentText)
                Next
                Return results
            End If
            Return Nothing
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            results = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the text of one stored version. It does not restore session state or create the
    ''' proxy, so GetContent must call it only after PopulateLocalVariables has run. Errors are
    ''' rethrown without being logged.
    ''' </summary>
    Private Function GetVersionByVersionID(ByVal VersionID As Integer) As String
        Dim theContent As ContentSchema.CONTENT
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        root = New XmlRootAttribute("CONTENT")
        Dim currentWebContext As System.Web.HttpContext
        currentWebContext = System.Web.HttpContext.Current
        Try
            Dim XMLData As String = contentProvider.GetContentVersionRecord(VersionID)
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(ContentSchema.CONTENT), root)
            theContent = CType(serializer.Deserialize(sr), ContentSchema.CONTENT)
            ' The length check means an empty version array yields Nothing rather than an index
            ' error.
            If theContent.m_version IsNot Nothing AndAlso theContent.m_version.Length > 0 Then
                Return theContent.m_version(0).ContentText
            End If
            Return Nothing
        Catch ex As Exception
            Throw ex
        Finally
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the schedules attached to a version. The provider reply is read as CONTENT, and only
    ''' the first version element's schedules are used.
    ''' </summary>
    Public Overrides Function GetSchedules(ByVal TrackingId As String, ByVal VersionID As Integer) As List(Of ContentSchema.SCHEDULE)
        PopulateLocalVariables(TrackingId)

        Dim content As ContentSchema.CONTENT
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        Dim results As List(Of ContentSchema.SCHEDULE) = New List(Of ContentSchema.SCHEDULE)

        root = New XmlRootAttribute("CONTENT")
        Try
            Dim XMLData As String = contentProvider.GetScheduleRecordsByVersionID(VersionID)
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(ContentSchema.CONTENT), root)
            content = CType(serializer.Deserialize(sr), ContentSchema.CONTENT)
            If content.m_version IsNot Nothing Then
                ' When the version array is present, it is assumed to hold at least one element.
                If content.m_version(0).m_SCHEDULE IsNot Nothing Then
                    results.AddRange(content.m_version(0).m_SCHEDULE)
                    Return results
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            results = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Changes the start and end dates of an existing schedule, through the proxy rebuilt by
    ''' PopulateLocalVariables.
    ''' </summary>
    Public Overrides Sub UpdateSchedule(ByVal TrackingId As String, ByVal ScheduleID As Integer, ByVal Startdate As Date, ByVal EndDate As Date)
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.UpdateSchedule(ScheduleID, Startdate, EndDate)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Creates a schedule for a version with the given date range. It passes the literal 1 and the
    ''' current time as the last two provider arguments.
    ''' </summary>
    Public Overrides Sub AddSchedule(ByVal TrackingId As String, ByVal VersionID As Integer, ByVal Startdate As Date, ByVal EndDate As Date)
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.AddSchedule(VersionID, Startdate, EndDate, 1, Now)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Removes a schedule by ID after restoring session state.
    ''' </summary>
    Public Overrides Sub DeleteSchedule(ByVal TrackingId As String, ByVal ScheduleID As Integer)
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.DeleteSchedule(ScheduleID)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns the images of the first version in the provider's version record, or Nothing when
    ''' there is no version or no image. Errors here are rethrown without being logged.
    ''' </summary>
    Public Overrides Function GetImageForVersion(ByVal TrackingId As String, ByVal VersionID As Integer) As CommonEntities.Library.ContentSchema.IMAGE()
        PopulateLocalVariables(TrackingId)
        Dim content As ContentSchema.CONTENT
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        root = New XmlRootAttribute("CONTENT")
        Try
            Dim XMLData As String = contentProvider.GetContentVersionRecord(VersionID)
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(ContentSchema.CONTENT), root)
            content = CType(serializer.Deserialize(sr), ContentSchema.CONTENT)
            If content.m_version IsNot Nothing Then
                If content.m_version(0).m_Image IsNot Nothing Then
                    Return content.m_version(0).m_Image
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw ex
        Finally
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Only ImageID and Caption are taken from the object. Each status argument is Editing, each
    ''' timestamp is the current time, and the two other arguments are Nothing.
    ''' </summary>
    Public Overrides Sub UpdateVersionImage(ByVal TrackingId As String, ByVal objVersion As CommonEntities.Library.ContentSchema.IMAGE)
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.UpdateImage(objVersion.ImageID, ContentStatus.Editing, System.DateTime.Now, Nothing, Nothing, objVersion.Caption, ContentStatus.Editing, System.DateTime.Now, ContentStatus.Editing, System.DateTime.Now)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Detaches an image from one version. The image itself is deleted elsewhere, by DeleteImage.
    ''' </summary>
    Public Overrides Sub DeleteVersionImage(ByVal TrackingId As String, ByVal ImageID As Integer, ByVal versionID As Integer)
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.DeleteImageFromContent(ImageID, versionID)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Links an existing image to a version using the IDs carried on the object.
    ''' </summary>
    Public Overrides Sub AddVersionImage(ByVal TrackingId As String, ByVal objImage As CommonEntities.Library.ContentSchema.IMAGE)
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.AddImageToContent(objImage.ImageID, objImage.VersionID)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns the name of every image the provider lists, or Nothing when the reply holds no image
    ''' elements.
    ''' </summary>
    Public Overrides Function GetImages(ByVal TrackingId As String) As System.Collections.Generic.List(Of String)
        PopulateLocalVariables(TrackingId)
        Dim content As ContentSchema.CONTENT
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        Dim results As List(Of String)
        root = New XmlRootAttribute("CONTENT")
        results = New List(Of String)
        Try
            Dim XMLData As String = contentProvider.GetAllImageIDList()
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(ContentSchema.CONTENT), root)
            content = CType(serializer.Deserialize(sr), ContentSchema.CONTENT)
            If content.m_Image IsNot Nothing Then
                For Each i In content.m_Image
                    results.Add(i.ImageName)
                Next
                Return results
            Else
                Return Nothing
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            results = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uploads image bytes in Editing status. Name is passed twice, in the two positions after the
    ''' Nothing argument.
    ''' </summary>
    Public Overrides Function AddImage(ByVal TrackingId As String, ByVal Name As String, ByVal ImageData As Byte()) As Boolean
        Try
            PopulateLocalVariables(TrackingId)
            contentProvider.AddImage(ContentStatus.Editing, Now, ImageData, Nothing, Name, Name)
            Return True
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Loads one image by name. Unlike most methods, it builds its own proxy and never touches
    ''' session, so it works without a tracking ID. Only the first matching image is returned.
    ''' </summary>
    Public Overrides Function GetImage(ByVal TrackingId As String, ByVal ImageName As String) As CommonEntities.Library.ContentSchema.IMAGE
        Dim content As ContentSchema.CONTENT
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        root = New XmlRootAttribute("CONTENT")
        Try
            contentProvider = DirectCast(Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IContentProvider), System.Web.HttpContext.Current.Application("RemoteURL_ContentProvider")), DraviVio.CommonEntities.Library.IContentProvider)
            Dim XMLData As String = contentProvider.GetImageDataRecordByImageName(ImageName)
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(ContentSchema.CONTENT), root)
            content = CType(serializer.Deserialize(sr), ContentSchema.CONTENT)
            If content.m_Image IsNot Nothing Then
                Return content.m_Image(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            ' The proxy is cleared even on success. Any later method must rebuild it, which
            ' PopulateLocalVariables does.
            contentProvider = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Deletes an image by name, passing Nothing for the provider's second argument.
    ''' </summary>
    Public Overrides Sub DeleteImage(ByVal trackingID As String, ByVal Name As String)
        Try
            PopulateLocalVariables(trackingID)
            contentProvider.DeleteImageByImageName(Name, Nothing)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Loads one binary file by name and extension, following the same self-contained proxy pattern
    ''' as GetImage, including clearing the proxy afterwards.
    ''' </summary>
    Public Overrides Function GetBinaryFile(ByVal TrackingId As String, ByVal BinaryFileName As String, ByVal BinaryFileExtension As String) As CommonEntities.Library.ContentSchema.BINARYFILE
        Dim content As ContentSchema.CONTENT
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        root = New XmlRootAttribute("CONTENT")
        Try
            contentProvider = DirectCast(Activator.GetObject(GetType(DraviVio.CommonEntities.Library.IContentProvider), System.Web.HttpContext.Current.Application("RemoteURL_ContentProvider")), DraviVio.CommonEntities.Library.IContentProvider)
            Dim XMLData As String = contentProvider.GetBinaryFileByBinaryFileName(BinaryFileName, BinaryFileExtension)
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(ContentSchema.CONTENT), root)
            content = CType(serializer.Deserialize(sr), ContentSchema.CONTENT)
            If content.m_BinaryFile IsNot Nothing Then
                Return content.m_BinaryFile(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            contentProvider = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns content text for a user control and owner. When the session map already holds a
    ''' version for the key, that version's text is used. Otherwise the provider is queried at the
    ''' account's organization level and the result is recorded in the map. Several controls can be
    ''' requested at once by joining the control, owner and type values with "*@*".
    ''' </summary>
    Public Overrides Function GetContent(ByVal trackingID As String, ByVal UserControl As String, ByVal OwnerID As String, ByVal Ownertype As String) As String
        PopulateLocalVariables(trackingID)
        Dim ownertype_enum As OwnerType
        Dim root As XmlRootAttribute
        Dim contentID As Integer
        Dim versionID As Integer
        root = New XmlRootAttribute("CONTENT")

        Try
            ' Split treats each character as a separator, so '*' and '@' both split.
            ' "Header*@*Footer" becomes "Header" and "Footer" once empty entries are removed.
            Dim splitter() As Char = New System.Char() {"*"c, "@"c, "*"c}
            Dim userdm As Object = Session("AccountManager")
            Dim accountManager As BLAccountManager
            ' With no account in session, a default one is created with locale 1 and every other
            ' entry Nothing, and it is stored for later calls.
            If userdm Is Nothing Then
                Dim sessionDictionary As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
                sessionDictionary.Add("account", New BLAccount())
                sessionDictionary.Add("gwyShoppingCart", Nothing)
                sessionDictionary.Add("LocaleID", 1)
                sessionDictionary.Add("CookieID", Nothing)
                sessionDictionary.Add("addresses", Nothing)
                sessionDictionary.Add("serviceabilityResults", Nothing)
                sessionDictionary.Add("entityid", Nothing)
                sessionDictionary.Add("houseref", Nothing)
                sessionDictionary.Add("_sysPrin", Nothing)
                accountManager = New BLAccountManager(sessionDictionary)
                Me.SetSession("AccountManager", sessionDictionary)
            Else
                accountManager = New BLAccountManager(userdm)
            End If

            ' The locale is fixed at 1 here rather than read from the account.
            Dim localeid As Integer = 1
            Dim RegionID As Integer = accountManager.account.RegionID
            Dim KMA As Integer = accountManager.account.KMAID
            Dim billingcode As Integer = accountManager.account.BillingCode
            Dim FTA As String = accountManager.account.FTA
            Dim ContentToReturn As String
            If localeid = 0 Then
                BLCommon.LogException(New Exception("Content Manager : Invalid LocaleID of Zero or Locale ID not set"), ExceptionSeverity.Medium)
                Return Nothing
            End If
            ' Each Replace removes a character or pair, applied in order, left to right. "a--b"
            ' becomes "ab", while "a---b" becomes "a-b". '*', '@', '#' and single '-' or '_'
            ' survive, so the "*@*" separator still works afterwards.
            If UserControl IsNot Nothing Then
                UserControl = UserControl.Replace("~", "")
                UserControl = UserControl.Replace("`", "")
                UserControl = UserControl.Replace("!", "")
                UserControl = UserControl.Replace("$", "")
                UserControl = UserControl.Replace("%", "")
                UserControl = UserControl.Replace("^", "")
                UserControl = UserControl.Replace("&", "")
                UserControl = UserControl.Replace("(", "")
                UserControl = UserControl.Replace(")", "")
                UserControl = UserControl.Replace("--", "")
                UserControl = UserControl.Replace("__", "")
                UserControl = UserControl.Replace("+", "")
                UserControl = UserControl.Replace("=", "")
                UserControl = UserControl.Replace("<", "")
                UserControl = UserControl.Replace(">", "")
                UserControl = UserControl.Replace(";", "")
                UserControl = UserControl.Replace(Chr(34), "")
                UserControl = UserControl.Replace(Chr(39), "")
                UserControl = UserControl.Replace(",", "")
                UserControl = UserControl.Replace(".", "")
                UserControl = UserControl.Replace("?", "")
                UserControl = UserControl.Replace("/", "")
                UserControl = UserControl.Replace("{", "")
                UserControl = UserControl.Replace("[", "")
                UserControl = UserControl.Replace("}", "")
                UserControl = UserControl.Replace("]", "")
                UserControl = UserControl.Replace("|", "")
                UserControl = UserControl.Replace("\", "")
            End If

            ' Multi-control path. The three split arrays are read by the same index, so position i
            ' of each must describe the same control.
            If InStr(UserControl, "*@*") > 0 Then
                Dim userControls() As String = UserControl.Split(splitter, StringSplitOptions.RemoveEmptyEntries)
                Dim ownerIDs() As String
                Dim ownerTypes() As String

                For i As Integer = 0 To userControls.Length - 1

                    ' The owner ID and type arrays are split again on each pass, from the values
                    ' assigned at the end of the previous pass.
                    ownerIDs = OwnerID.Split(splitter, StringSplitOptions.RemoveEmptyEntries)
                    ownerTypes = Ownertype.Split(splitter, StringSplitOptions.RemoveEmptyEntries)

                    OwnerID = ownerIDs(i)
                    Ownertype = ownerTypes(i)
                    UserControl = userControls(i)

                    ownertype_enum = BLCommon.ConvertToOwnerType(Ownertype)

                    ' Same owner normalization as GetContentID_Business: non-administrators only
                    ' lose the leading character, while administrators also get OCID/SCID mapped
                    ' to the first ID that GetEPCIDList returns.
                    If accountManager.account.UserType <> UserType.Administrator Then
                        Select Case ownertype_enum
                            Case Enumerations.OwnerType.OCID, Enumerations.OwnerType.SCID, Enumerations.OwnerType.EPGID
                                If Len(OwnerID) > 1 Then
                                    OwnerID = Right(OwnerID, Len(OwnerID) - 1)
                                End If
                        End Select
                    Else
                        Select Case ownertype_enum
                            Case Enumerations.OwnerType.OCID, Enumerations.OwnerType.SCID, Enumerations.OwnerType.EPGID
                                If Len(OwnerID) > 1 Then
                                    OwnerID = Right(OwnerID, Len(OwnerID) - 1)
                                End If
                        End Select
                        Select Case ownertype_enum
                            Case Enumerations.OwnerType.OCID, Enumerations.OwnerType.SCID
                                'If the OWNERID is an OCID or SCID get the EPGID for that OCID
                                Dim ownerList = GetEPCIDList(OwnerID)
                                If ownerList.m_OWNERDATA IsNot Nothing Then
                                    For Each od In ownerList.m_OWNERDATA
                                        OwnerID = od.ID
                                        Exit For
                                    Next
                                End If
                        End Select
                    End If
                    ' TryGetValue writes the stored value back into ccmIndex. "12.34" then splits
                    ' on '.' and element 1, "34", is the version ID.
                    If site_versions IsNot Nothing Then
                        Dim ccmIndex As String = UserControl & "#" & Ownertype & "#" & OwnerID
                        If site_versions.TryGetValue(ccmIndex, ccmIndex) Then
                            Dim splitter2(1) As Char
                            splitter2(0) = "."c
                            Dim content_id_and_version_id() As String = ccmIndex.Split(splitter2, StringSplitOptions.RemoveEmptyEntries)
                            ContentToReturn = GetVersionByVersionID(CInt(content_id_and_version_id(1)))
                            If ContentToReturn Is Nothing Then
                                ContentToReturn = " *@*"
                            Else
                                ContentToReturn = ContentToReturn & "*@*"
                            End If
                        End If
                    End If
                    ' Organization ladder as elsewhere. The map entry below is built from
                    ' contentID and versionID as they stand after this call.
                    If RegionID = 0 And KMA = 0 And billingcode <> 0 And FTA <> String.Empty Then
                        ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, 0, 0, billingcode, FTA, contentID, versionID)
                    ElseIf RegionID = 0 And KMA = 0 And billingcode = 0 And FTA = String.Empty Then
                        ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, 0, 0, 0, Nothing, contentID, versionID)
                    ElseIf RegionID <> 0 And KMA = 0 And billingcode = 0 And FTA = String.Empty Then
                        ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, RegionID, 0, 0, Nothing, contentID, versionID)
                    ElseIf RegionID <> 0 And KMA <> 0 And billingcode = 0 And FTA = String.Empty Then
                        ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, RegionID, KMA, 0, Nothing, contentID, versionID)
                    ElseIf RegionID <> 0 And KMA <> 0 And billingcode <> 0 And FTA = String.Empty Then
                        ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, RegionID, KMA, billingcode, Nothing, contentID, versionID)
                    ElseIf RegionID <> 0 And KMA <> 0 And billingcode <> 0 And FTA <> String.Empty Then
                        ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, RegionID, KMA, billingcode, FTA, contentID, versionID)
                    End If
                    ' Each control's result ends with "*@*". A control with no content gets "
                    ' *@*", so positions in the joined output stay aligned with the request.
                    If ContentToReturn IsNot Nothing Then
                        If site_versions Is Nothing Then
                            site_versions = New Dictionary(Of String, String)
                        End If
                        If Not site_versions.ContainsKey(UserControl & "#" & Ownertype & "#" & OwnerID) Then
                            site_versions.Add(UserControl & "#" & Ownertype & "#" & OwnerID, CType(contentID, String) & "." & CType(versionID, String))
                        Else
                            site_versions(UserControl & "#" & Ownertype & "#" & OwnerID) = CType(contentID, String) & "." & CType(versionID, String)
                        End If
                        Me.SetSession("ContentManager", Me.ValuesForSetSession)
                        ContentToReturn = ContentToReturn & "*@*"
                    Else
                        ContentToReturn = " *@*"
                    End If
                Next
            Else
                ' Single-control path. The owner ID is normalized exactly as in the loop above.
                ownertype_enum = BLCommon.ConvertToOwnerType(Ownertype)
                If accountManager.account.UserType <> UserType.Administrator Then
                    Select Case ownertype_enum
                        Case Enumerations.OwnerType.OCID, Enumerations.OwnerType.SCID, Enumerations.OwnerType.EPGID
                            If Len(OwnerID) > 1 Then
                                OwnerID = Right(OwnerID, Len(OwnerID) - 1)
                            End If
                    End Select
                Else
                    Select Case ownertype_enum
                        Case Enumerations.OwnerType.OCID, Enumerations.OwnerType.SCID, Enumerations.OwnerType.EPGID
                            If Len(OwnerID) > 1 Then
                                OwnerID = Right(OwnerID, Len(OwnerID) - 1)
                            End If
                    End Select
                    Select Case ownertype_enum
                        Case Enumerations.OwnerType.OCID, Enumerations.OwnerType.SCID
                            'If the OWNERID is an OCID or SCID get the EPGID for that OCID
                            Dim ownerList = GetEPCIDList(OwnerID)
                            If ownerList.m_OWNERDATA IsNot Nothing Then
                                For Each od In ownerList.m_OWNERDATA
                                    OwnerID = od.ID
                                    Exit For
                                Next
                            End If
                    End Select
                End If
                ' A hit returns the stored version's text straight away and skips the provider
                ' lookup. The session is saved first because it returns early.
                If site_versions IsNot Nothing Then
                    Dim ccmIndex As String = UserControl & "#" & Ownertype & "#" & OwnerID
                    If site_versions.TryGetValue(ccmIndex, ccmIndex) Then
                        Dim splitter2(1) As Char
                        splitter2(0) = "."c
                        Dim content_id_and_version_id() As String = ccmIndex.Split(splitter2, StringSplitOptions.RemoveEmptyEntries)
                        Me.SetSession("ContentManager", Me.ValuesForSetSession)
                        Return GetVersionByVersionID(CInt(content_id_and_version_id(1)))
                    End If
                End If
                ' No stored version exists, so the provider resolves content for the normalized
                ' owner at the account's organization level.
                If RegionID = 0 And KMA = 0 And billingcode <> 0 And FTA <> String.Empty Then
                    ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, 0, 0, billingcode, FTA, contentID, versionID)
                ElseIf RegionID = 0 And KMA = 0 And billingcode = 0 And FTA = String.Empty Then
                    ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, 0, 0, 0, Nothing, contentID, versionID)
                ElseIf RegionID <> 0 And KMA = 0 And billingcode = 0 And FTA = String.Empty Then
                    ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, RegionID, 0, 0, Nothing, contentID, versionID)
                ElseIf RegionID <> 0 And KMA <> 0 And billingcode = 0 And FTA = String.Empty Then
                    ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, RegionID, KMA, 0, Nothing, contentID, versionID)
                ElseIf RegionID <> 0 And KMA <> 0 And billingcode <> 0 And FTA = String.Empty Then
                    ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, RegionID, KMA, billingcode, Nothing, contentID, versionID)
                ElseIf RegionID <> 0 And KMA <> 0 And billingcode <> 0 And FTA <> String.Empty Then
                    ContentToReturn = contentProvider.GetContentNormalized(UserControl, localeid, OwnerID, ownertype_enum, RegionID, KMA, billingcode, FTA, contentID, versionID)
                End If
                ' Found content is recorded under "UserControl#Ownertype#OwnerID". The key uses
                ' the owner type text as received and the owner ID after normalization, and the
                ' next call for the same key takes the early return above.
                If ContentToReturn IsNot Nothing Then
                    If site_versions Is Nothing Then
                        site_versions = New Dictionary(Of String, String)
                    End If
                    If Not site_versions.ContainsKey(UserControl & "#" & Ownertype & "#" & OwnerID) Then
                        site_versions.Add(UserControl & "#" & Ownertype & "#" & OwnerID, CType(contentID, String) & "." & CType(versionID, String))
                    Else
                        site_versions(UserControl & "#" & Ownertype & "#" & OwnerID) = CType(contentID, String) & "." & CType(versionID, String)
                    End If
                    Me.SetSession("ContentManager", Me.ValuesForSetSession)
                    Return ContentToReturn
                Else
                    Return Nothing
                End If
            End If
            Me.SetSession("ContentManager", Me.ValuesForSetSession)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the content rows for a template as a DataTable. Region and KMA are sent as 0, while
    ''' billing code and FTA come from the account, which is created with defaults if the session
    ''' has none.
    ''' </summary>
    Public Overrides Function GetContentByTemplateID(ByVal TrackingID As String, ByVal TemplateID As Integer) As System.Data.DataTable
        Try
            PopulateLocalVariables(TrackingID)
            Dim userdm As Object = Session("AccountManager")
            Dim accountManager As BLAccountManager
            If userdm Is Nothing Then
                Dim sessionDictionary As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
                sessionDictionary.Add("account", New BLAccount())
                sessionDictionary.Add("gwyShoppingCart", Nothing)
                sessionDictionary.Add("LocaleID", 1)
                sessionDictionary.Add("CookieID", Nothing)
                sessionDictionary.Add("addresses", Nothing)
                sessionDictionary.Add("serviceabilityResults", Nothing)
                sessionDictionary.Add("entityid", Nothing)
                sessionDictionary.Add("houseref", Nothing)
                sessionDictionary.Add("_sysPrin", Nothing)
                accountManager = New BLAccountManager(sessionDictionary)
                Me.SetSession("AccountManager", sessionDictionary)
            Else
                accountManager = New BLAccountManager(userdm)
            End If

            Dim dt As DataTable = contentProvider.GetContentByTemplateID(TemplateID, 0, 0, accountManager.account.BillingCode, accountManager.account.FTA)
            If dt IsNot Nothing Then
                ' Making the first column the primary key lets callers look up a row by that value
                ' with Rows.Find.
                Dim thekey(1) As DataColumn
                thekey(0) = dt.Columns(0)
                dt.PrimaryKey = thekey
                Return dt
            End If
            Return Nothing
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sets the account's organization from a dotted string in the order region.KMA.billing.FTA and
    ''' saves the account back to session. The content lookups read these values later.
    ''' </summary>
    Public Overrides Sub SetOrganization(ByVal TrackingId As String, ByVal OrganizationID As String)
        Try
            PopulateLocalVariables(TrackingId)
            Dim accountManager As New BLAccountManager(Session("AccountManager"))
            Dim splitter(1) As Char
            splitter(0) = "."c
            ' RemoveEmptyEntries drops empty parts, so "5..12" is read as two parts, "5" and "12".
            Dim arrOrganizationID() As String = OrganizationID.Split(splitter, StringSplitOptions.RemoveEmptyEntries)
            With accountManager.account
                ' UBound is the part count minus 1. "0" clears every level, "5" sets region 5
                ' only, "5.12" adds KMA 12, and "5.12.300.X" sets all four. A string with more
                ' than four parts leaves the account unchanged but still saves it. Assigning
                ' Nothing to an Integer stores 0.
                Select Case UBound(arrOrganizationID)
                    Case 0
                        If arrOrganizationID(0) = "0" Then
                            .RegionID = Nothing
                            .KMAID = Nothing
                            .BillingCode = Nothing
                            .FTA = String.Empty
                        Else
                            .RegionID = CInt(arrOrganizationID(0))
                            .KMAID = Nothing
                            .BillingCode = Nothing
                            .FTA = String.Empty
                        End If
                    Case 1
                        .RegionID = CInt(arrOrganizationID(0))
                        .KMAID = CInt(arrOrganizationID(1))
                        .BillingCode = Nothing
                        .FTA = String.Empty
                    Case 2
                        .RegionID = CInt(arrOrganizationID(0))
                        .KMAID = CInt(arrOrganizationID(1))
                        .BillingCode = CInt(arrOrganizationID(2))
                        .FTA = String.Empty
                    Case 3
                        .RegionID = CInt(arrOrganizationID(0))
                        .KMAID = CInt(arrOrganizationID(1))
                        .BillingCode = CInt(arrOrganizationID(2))
                        .FTA = arrOrganizationID(3)
                End Select
            End With
            ' The account is only written back to session here. Without this save, the next call
            ' would rebuild the account from the old session values.
            Me.SetSession("AccountManager", accountManager.ValuesForSetSession)
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns the organization structure text from the provider, or Nothing, with a log entry,
    ''' when it is empty.
    ''' </summary>
    Public Overrides Function GetOrganization(ByVal TrackingId As String) As String
        Try
            PopulateLocalVariables(TrackingId)
            Dim ContentToReturn As String = contentProvider.GetOrgStructure()
            ' In VB, "=" compares Nothing as equal to "", so a Nothing reply also takes this
            ' branch.
            If ContentToReturn = "" Then
                BLCommon.LogException(New Exception("Content Manager : Organization structure data not found"), ExceptionSeverity.Medium)
                Return Nothing
            End If

            Return ContentToReturn
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns owner type IDs with their descriptions. Each call also marks the session account as
    ''' Administrator and saves it, so later GetContent and GetContentID_Business calls in this
    ''' session take the administrator path, which maps OCID and SCID owners.
    ''' </summary>
    Public Overrides Function GetOwnerTypes(ByVal TrackingId As String) As System.Collections.Generic.Dictionary(Of Integer, String)
        PopulateLocalVariables(TrackingId)

        Dim thedata As CommonEntities.Library.OWNERLIST
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        Dim results As System.Collections.Generic.Dictionary(Of Integer, String)
        root = New XmlRootAttribute("OWNERLIST")

        Dim accountManagerdm As Object
        Try
            accountManagerdm = Session("AccountManager")

            Dim accountManager As BLAccountManager
            If accountManagerdm Is Nothing Then
                Dim dictionary As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
                dictionary.Add("account", New BLAccount())
                dictionary.Add("gwyShoppingCart", Nothing)
                dictionary.Add("LocaleID", 1)
                dictionary.Add("CookieID", Nothing)
                dictionary.Add("addresses", Nothing)
                dictionary.Add("serviceabilityResults", Nothing)
                dictionary.Add("entityid", Nothing)
                dictionary.Add("houseref", Nothing)
                dictionary.Add("_sysPrin", Nothing)
                accountManager = New BLAccountManager(dictionary)
            Else
                accountManager = New BLAccountManager(accountManagerdm)
            End If
            ' This is set on every call, whether the account came from session or was just built
            ' with defaults.
            accountManager.account.UserType = UserType.Administrator
            Me.SetSession("AccountManager", accountManager.ValuesForSetSession)

            Dim XMLData As String = contentProvider.GetOwnerTypeList()
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(CommonEntities.Library.OWNERLIST), root)
            thedata = CType(serializer.Deserialize(sr), CommonEntities.Library.OWNERLIST)
            ' Dictionary.Add throws on a repeated ID. The exception is logged and rethrown rather
            ' than the later entry being kept.
            If thedata.m_OWNERDATA IsNot Nothing Then
                results = New System.Collections.Generic.Dictionary(Of Integer, String)
                For Each od In thedata.m_OWNERDATA
                    results.Add(CType(od.ID, Integer), od.DESCRIPTION)
                Next
                Return results
            Else
                Return Nothing
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            results = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns owner IDs and descriptions for one owner type. A repeated ID makes Dictionary.Add
    ''' throw, which is logged and rethrown.
    ''' </summary>
    Public Overrides Function GetOwners(ByVal TrackingId As String, ByVal OwnerTypeID As Integer) As System.Collections.Generic.Dictionary(Of Integer, String)
        PopulateLocalVariables(TrackingId)

        Dim theOwnerList As CommonEntities.Library.OWNERLIST
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        Dim results As System.Collections.Generic.Dictionary(Of Integer, String)
        root = New XmlRootAttribute("OWNERLIST")
        Try
            Dim XMLData As String = contentProvider.GetOwnerIDList(OwnerTypeID)
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(CommonEntities.Library.OWNERLIST), root)
            theOwnerList = CType(serializer.Deserialize(sr), CommonEntities.Library.OWNERLIST)
            If theOwnerList.m_OWNERDATA IsNot Nothing Then
                results = New System.Collections.Generic.Dictionary(Of Integer, String)
                For Each od In theOwnerList.m_OWNERDATA
                    results.Add(CType(od.ID, Integer), od.DESCRIPTION)
                Next
                Return results
            Else
                Return Nothing
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, ExceptionSeverity.Medium)
            Throw ex
        Finally
            results = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Asks the provider for the owner list related to an owner ID and returns it deserialized.
    ''' Callers either use the first entry or, in AddVersion, iterate all of them. It relies on the
    ''' proxy already being set, and errors are rethrown without being logged.
    ''' </summary>
    Private Function GetEPCIDList(ByVal PlayBookID As String) As CommonEntities.Library.OWNERLIST
        Dim root As XmlRootAttribute
        Dim serializer As XmlSerializer
        Dim results As System.Collections.Generic.Dictionary(Of Integer, String)
        root = New XmlRootAttribute("OWNERLIST")
        Try
            Dim XMLData As String = contentProvider.GetEPCIDList(PlayBookID)
            Dim sr As StringReader = New StringReader(XMLData)
            serializer = New XmlSerializer(GetType(CommonEntities.Library.OWNERLIST), root)
            Return CType(serializer.Deserialize(sr), CommonEntities.Library.OWNERLIST)
        Catch ex As Exception
            Throw ex
        Finally
            results = Nothing
            root = Nothing
        End Try
    End Function

End Class
