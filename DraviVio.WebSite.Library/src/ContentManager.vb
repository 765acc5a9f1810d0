' Wraps a BLContentManager for one web session and forwards content, versioning, scheduling, image
' and organization calls to it, sending the session ID as the tracking ID on every proxy call.
' Instance builds a new wrapper on each call and reads any session-stored configuration. Wrappers
' therefore share state only through Session, Application and Cache. GetTemplateHeaderInfo fills
' an Application-level XML node on first use. GetContent serves content from the ASP.NET cache and
' calls the proxy only on a miss. Most methods rethrow whatever the business object throws, while
' SaveTextToFile reports failure as False.
Imports DraviVio.CommonEntities.Library

Public Class ContentManager

#Region "Private & Plubic Vars "

    ''' <summary>
    ''' Session ID taken in the constructor; each call through ContentManagerProxy sends it as its
    ''' first argument.
    ''' </summary>
    Private _trackingID As String
    Private _com As BLContentManager
    Public Shared currentContext As Web.HttpContext = Web.HttpContext.Current

#End Region

#Region "Constructor & Destroctor "
    ''' <summary>
    ''' Private, so wrappers come only from Instance. It needs a current HttpContext with session
    ''' state, or both Session reads fail. A value stored under the "ContentManager" session key is
    ''' handed to BLContentManager's constructor; without one the default constructor is used.
    ''' </summary>
    Private Sub New()
        Dim objDALConfig As Object = Web.HttpContext.Current.Session("ContentManager")

        If (objDALConfig IsNot Nothing) Then
            _com = New BLContentManager(objDALConfig)
        Else
            _com = New BLContentManager()
        End If

        ' Every wrapper made during one session gets the same ID, so separate Instance calls send
        ' matching tracking IDs.
        _trackingID = Web.HttpContext.Current.Session.SessionID
    End Sub

    ''' <summary>
    ''' Passes this wrapper's tracking ID to the business object's Destroy; any exception propagates
    ''' to the caller.
    ''' </summary>
    Public Sub Destory()
        Try
            ContentManagerProxy.Destroy(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Properties "

    Friend ReadOnly Property TrackingID() As String
        Get
            Return _trackingID
        End Get
    End Property

    ''' <summary>
    ''' The forwarding methods read the business object through this property, so an object set here
    ''' within the assembly takes their later calls. GetTemplateHeaderInfo and the cache-expiry step
    ''' in GetContent build their own default instances instead.
    ''' </summary>
    Friend Property ContentManagerProxy() As BLContentManager
        Get
            Return _com
        End Get
        Set(ByVal value As BLContentManager)
            _com = value
        End Set
    End Property

#End Region

#Region "Public Methods "

#Region "Deprecated as of CMS 2.0 "

    ''' <summary>
    ''' Returns a new wrapper on every call, each reading the session's current configuration and
    ''' ID.
    ''' </summary>
    Public Shared Function Instance() As ContentManager
        Try
            Return New ContentManager()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads the shared header node from Application state. On a miss, a default BLContentManager's
    ''' LoadTemplateHeaderInfo runs and the entry is read again, so this relies on that method
    ''' storing the node under "templateHeaderInfo".
    ''' </summary>
    Public Function GetTemplateHeaderInfo(ByVal templateId As Integer) As System.Xml.XmlNode
        Dim x As Object
        'The header info is loaded on first use; without it rennotor.com showed a blank page.
        x = Web.HttpContext.Current.Application("templateHeaderInfo")
        If x Is Nothing Then
            Dim bl As New BLContentManager()
            bl.LoadTemplateHeaderInfo()
            x = Web.HttpContext.Current.Application("templateHeaderInfo")
        End If
        ' Picks the first child element named "Template" plus the ID: templateId 3 selects
        ' <Template3>. The indexer yields Nothing when no such child exists, while a still-missing
        ' Application entry throws here.
        Return CType(x, Xml.XmlNode)("Template" & templateId)
    End Function

#Region "NEW 3.0 methods"

#Region "Versioning "

    ''' <summary>
    ''' The owner type enum is sent by its member name via ToString, not its numeric value.
    ''' </summary>
    Public Function GetContentID(ByVal UserControl As String, ByVal OwnerID As String, ByVal Ownertype As Enumerations.OwnerType) As Integer
        Try
            Return ContentManagerProxy.GetContentID(TrackingID, UserControl, OwnerID, Ownertype.ToString)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetVersions(ByVal ContentID As Integer) As List(Of ContentSchema.VERSION)
        Try
            Return ContentManagerProxy.GetVersions(TrackingID, ContentID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub UpdateVersionText(ByVal VersionId As Integer, ByVal VersionText As String, ByVal VersionName As String, ByVal SearchResultDisplayable As Boolean)
        Try
            ContentManagerProxy.UpdateVersionText(TrackingID, VersionId, VersionText, VersionName, SearchResultDisplayable)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DeleteVersion(ByVal versionID As Integer)
        Try
            ContentManagerProxy.DeleteVersion(TrackingID, versionID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function AddVersion(ByVal ContentID As Integer, ByVal VersionName As String, ByVal VersionText As String) As Boolean
        Try
            Return ContentManagerProxy.AddVersion(TrackingID, ContentID, VersionName, VersionText)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetRennotorMessages(ByVal UserControl As String) As List(Of String)
        Try
            Return ContentManagerProxy.GetRennotorMessages(TrackingID, UserControl)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Scheduling "

    Public Function GetSchedules(ByVal VersionID As Integer) As List(Of ContentSchema.SCHEDULE)
        Try
            Return ContentManagerProxy.GetSchedules(TrackingID, VersionID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Start and end dates are forwarded unchanged; no ordering check is made here.
    ''' </summary>
    Public Sub UpdateSchedule(ByVal ScheduleID As Integer, ByVal Startdate As DateTime, ByVal EndDate As DateTime)
        Try
            ContentManagerProxy.UpdateSchedule(TrackingID, ScheduleID, Startdate, EndDate)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub AddSchedule(ByVal VersionID As Integer, ByVal Startdate As DateTime, ByVal EndDate As DateTime)
        Try
            ContentManagerProxy.AddSchedule(TrackingID, VersionID, Startdate, EndDate)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DeleteSchedule(ByVal ScheduleID As Integer)
        Try
            ContentManagerProxy.DeleteSchedule(TrackingID, ScheduleID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Image fucntions "

    Public Function GetImageForVersion(ByVal VersionID As Integer) As ContentSchema.IMAGE()
        Try
            Return ContentManagerProxy.GetImageForVersion(TrackingID, VersionID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub UpdateVersionImage(ByVal objVersion As ContentSchema.IMAGE)
        Try
            ContentManagerProxy.UpdateVersionImage(TrackingID, objVersion)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DeleteVersionImage(ByVal ImageID As Integer, ByVal versionID As Integer)
        Try
            ContentManagerProxy.DeleteVersionImage(TrackingID, ImageID, versionID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub AddVersionImage(ByVal objImage As ContentSchema.IMAGE)
        Try
            ContentManagerProxy.AddVersionImage(TrackingID, objImage)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "More Content Manager functions "
    'Image handling
    Public Function GetImages() As List(Of String)
        Try
            Return ContentManagerProxy.GetImages(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Raw image bytes travel with the name, and the Boolean result comes straight from the
    ''' business object.
    ''' </summary>
    Public Function AddImage(ByVal Name As String, ByVal ImageData As Byte()) As Boolean
        Try
            Return ContentManagerProxy.AddImage(TrackingID, Name, ImageData)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub DeleteImage(ByVal Name As String)
        Try
            ContentManagerProxy.DeleteImage(TrackingID, Name)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function GetImage(ByVal ImageName As String) As ContentSchema.IMAGE
        Try
            Return ContentManagerProxy.GetImage(TrackingID, ImageName)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region


#End Region

#Region "Generic Web page Content functions "

    ''' <summary>
    ''' Content is cached per user control, owner ID and owner type, joined after the
    ''' "*CMSVersion*" prefix and the control name's length. Example: control "Header", owner "5", type Foo gives
    ''' "*CMSVersion*6|Header5|Foo".
    ''' </summary>
    Public Function GetContent(ByVal UserControl As String, ByVal OwnerID As String, ByVal Ownertype As Enumerations.OwnerType) As String
        Try

            ' Cache entries made below depend on this key. If Application state holds a value
            ' under the request's local path, that value becomes the key instead, giving each page
            ' its own dependency. An entry is evicted when the cache item it depends on changes or
            ' is removed.
            Dim CacheDependencyKeys() As String = New String() {"OutputCacheDependencyKey"}
            With Web.HttpContext.Current

                Dim filePath As Object = .Application(.Request.Url.LocalPath)
                If (filePath IsNot Nothing) Then
                    CacheDependencyKeys(0) = CType(filePath, String)
                End If

                ' The marker is stripped only when this application flag exists and, trimmed and
                ' uppercased, is anything but "T". In that case a trailing ":SYCH" (any case) is
                ' cut from the control name, so "Footer:sych" becomes "Footer". When the flag is
                ' absent or "T", the name keeps its marker. UserControl must not be Nothing, as it
                ' is trimmed here and measured for the key.
                Dim syncronossCmsFlag As Object = .Application("SYNCHRONOSS_PROJECT_CONTENT_ENABLED")
                If (syncronossCmsFlag IsNot Nothing) Then
                    If (syncronossCmsFlag.ToString.Trim.ToUpper <> "T") Then
                        If (UserControl.Trim.ToUpper.EndsWith(":SYCH")) Then
                            'The UserControl ends with :SYCH so we trim that to remove it
                            UserControl = UserControl.Substring(0, UserControl.Length - 5)
                        End If
                    End If
                End If


                'If not in cache, retrieve and add to cache
                Dim cacheKey As String = "*CMSVersion*" & UserControl.Length & "|" & UserControl & OwnerID & "|" & Ownertype.ToString
                ' The key built above leads with the control name's length. So control "Ab" with
                ' owner "1" ("2|Ab1|…") cannot collide with control "A" with owner "b1"
                ' ("1|Ab1|…").
                Dim cachedContent As Object = .Cache.Item(cacheKey)
                If (cachedContent Is Nothing) Then

                    'Retrieve through web service
                    Dim ssRetrieveContent As String = ContentManagerProxy.GetContent(TrackingID, UserControl, OwnerID, Ownertype.ToString)
                    ' A missing result is cached as an empty string, because Cache.Insert rejects
                    ' a Nothing value; that empty content is then served from cache until the
                    ' entry goes.
                    If (ssRetrieveContent Is Nothing) Then ssRetrieveContent = ""

                    'Add cache for future use
                    Dim bLManager As BLContentManager = New BLContentManager
                    ' Absolute expiry comes from a fresh default BLContentManager, not the session
                    ' proxy. NotRemovable keeps the entry through memory pressure, so it leaves
                    ' only on that expiry or when its dependency key changes.
                    Dim expirationDate As DateTime = bLManager.GenerateContentCacheExpirationDate()
                    .Cache.Insert(cacheKey, ssRetrieveContent, New Web.Caching.CacheDependency(Nothing, CacheDependencyKeys), expirationDate, System.Web.Caching.Cache.NoSlidingExpiration, Web.Caching.CacheItemPriority.NotRemovable, Nothing)

                    Return ssRetrieveContent
                Else
                    'Retrieve content from cache if available.
                    Return CType(cachedContent, String)
                End If

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Appends one line to FullPath: the request URL, " --&gt; " and the data. File.AppendText
    ''' creates the file if it is absent. Returns True on success and False on any exception,
    ''' including when no request is current.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByVal ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objReader As System.IO.StreamWriter
        Try
            objReader = System.IO.File.AppendText(FullPath)
            objReader.WriteLine(Web.HttpContext.Current.Request.Url.ToString() & " --> " & strData)
            objReader.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return bAns

    End Function
    Public Function GetContentByTemplateID(ByVal TemplateID As Integer) As Data.DataTable
        Try
            Return ContentManagerProxy.GetContentByTemplateID(TrackingID, TemplateID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Home Owners "

    ''' <summary>
    ''' Forwards the organization ID under this session's tracking ID; GetOrganization queries under
    ''' the same ID.
    ''' </summary>
    Public Sub SetOrganization(ByVal OrganizationID As String)
        Try
            ContentManagerProxy.SetOrganization(TrackingID, OrganizationID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function GetOrganization() As String
        Try
            Return ContentManagerProxy.GetOrganization(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetOwnerTypes() As Dictionary(Of Integer, String)
        Try
            Return ContentManagerProxy.GetOwnerTypes(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Owners are requested for one owner type ID and come back as an integer-keyed dictionary of
    ''' names.
    ''' </summary>
    Public Function GetOwners(ByVal OwnerTypeID As Integer) As Dictionary(Of Integer, String)
        Try
            Return ContentManagerProxy.GetOwners(TrackingID, OwnerTypeID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#End Region

#End Region

#End Region

End Class
