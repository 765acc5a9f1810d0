Imports System.Web
Imports DraviVio.CommonEntities.Library

''' <summary>What the site's pages do with the managers; run inside the hosted site by Site.Run.</summary>
Public Module Jobs

    ''' <summary>
    ''' Stores the bytes under the name through the ContentManager instance, then returns the name
    ''' of every stored image, so a caller can check that the new name is among them.
    ''' </summary>
    Public Function AddImage(ByVal name As String, ByVal data As Byte()) As List(Of String)
        ContentManager.Instance().AddImage(name, data)
        Return ContentManager.Instance().GetImages()
    End Function

    Public Function VersionImages(ByVal versionID As Integer, ByVal name As String) As String
        Dim cm As ContentManager = ContentManager.Instance()
        cm.AddImage(name, New Byte() {1, 2, 3})
        ' The image is read back from the store instead of being built here, so it carries the
        ' fields the store filled in before VersionID is set and AddVersionImage links it to the
        ' version.
        Dim image As ContentSchema.IMAGE = cm.GetImage(name)
        image.VersionID = versionID
        cm.AddVersionImage(image)
        Return String.Join(",", cm.GetImageForVersion(versionID).Select(Function(i) i.ImageName))
    End Function

    Public Function AddAndDeleteImage(ByVal name As String) As Boolean
        ContentManager.Instance().AddImage(name, New Byte() {1, 2, 3})
        ContentManager.Instance().DeleteImage(name)
        ' True only if the name is still listed after the delete; a Nothing list counts as empty,
        ' so it gives False instead of throwing.
        Return If(ContentManager.Instance().GetImages(), New List(Of String)).Contains(name)
    End Function

    ''' <summary>AddVersion without and with a locale, AddImage, and the names of the content's versions.</summary>
    Public Function AddVersionAndImage(ByVal contentID As Integer, ByVal name As String) As String
        Dim cm As ContentManager = ContentManager.Instance()
        ' This call runs before SetLocaleID, so only the second AddVersion sees the locale; the
        ' test expects "False,True,True,name", that is, only the call with a locale makes a
        ' version.
        Dim withoutLocale As Boolean = cm.AddVersion(contentID, name, "text")
        AccountManager.Instance().SetLocaleID("EN-US")
        Return String.Join(",", withoutLocale, cm.AddVersion(contentID, name, "text"), cm.AddImage(name, New Byte() {1, 2, 3}),
                           String.Join(" ", cm.GetVersions(contentID).Select(Function(v) v.VERSION_NAME)))
    End Function

    Public Function WebConfigSettings(ByVal location As String) As String
        Dim settings As IWebConfigSettingsCollection = SiteManager.Instance().GetWebConfigSettings(location)
        ' Each setting becomes "key=XMLData", joined by "|"; a location with no settings gives an
        ' empty string.
        Return String.Join("|", settings.WebConfigSetting.Select(Function(s) s.key & "=" & s.XMLData))
    End Function

    ''' <summary>How many more files (sockets among them) the site's process holds open after that many provider calls.</summary>
    Public Function OpenFilesAfterCalls(ByVal location As String, ByVal calls As Integer) As Integer
        ' Each entry of /proc/self/fd is one open descriptor of this process, so the difference of
        ' the two counts is what the calls left open. It can be negative when other descriptors
        ' close meanwhile.
        Dim before As Integer = IO.Directory.GetFileSystemEntries("/proc/self/fd").Length
        For i As Integer = 1 To calls
            WebConfigSettings(location)
        Next
        Return IO.Directory.GetFileSystemEntries("/proc/self/fd").Length - before
    End Function

    Public Function AddAndGetDocument(ByVal title As String) As String
        Dim site As SiteManager = SiteManager.Instance()
        Dim document As New BLHTMLDocument
        document.Title = title
        document.Summary = title
        document.HTML = "<p>" & title & "</p>"
        document.KeyWords = title
        ' AddDocument returns the new document's ID; reading the title back by that ID shows the
        ' document round-trips through the provider.
        Dim id As Integer = site.AddDocument(1, document)
        Return site.GetDocument(id).Title
    End Function

    ''' <summary>Kind and type of each result of the site search, then of the support search.</summary>
    Public Function SearchKinds(ByVal text As String) As String
        Dim site As SiteManager = SiteManager.Instance()
        ' Site search results come first, then support results after "|", each result as "MimeType
        ' resultType", for example "TXT Support,SUPPORT_ARTICLE_FROM_DB
        ' Support,CONTENT_ARTICLE_FROM_DB Site|…".
        Return String.Join("|", {site.SearchSite(text), site.SearchSupport(text)}.Select(Function(c) String.Join(",", c.results.Select(Function(r) r.MimeType.ToString() & " " & r.resultType.ToString()))))
    End Function

    Public Function ContactAndFollowUp(ByVal text As String) As String
        Dim site As SiteManager = SiteManager.Instance()
        ' The text serves as the contact mail's subject and as the follow-up's second name field;
        ' the two Boolean results are joined as "True,True".
        Return site.ContactUsByEmail("Ann", "Lee", "", "", "", "", "5550100", "ann@mail.example", text, "Hello") & "," &
            site.RequestForFollowUp("Ann", text, "1 Elm St", "", "Springfield", "IL", "62701", "5550100", "ann@mail.example", True, False, False)
    End Function

    Public Function ChannelLineup(ByVal line1 As String, ByVal zip As String) As String
        Dim lineup As IChannelLineUp = SiteManager.Instance().GetChannelLineup(line1, "", zip, False)
        ' Channel numbers follow the order of the lineup dictionary's Values, as in "Springfield
        ' Digital: 2,35,120".
        Return lineup.LineupName & ": " & String.Join(",", lineup.ChannelLineUp.Values.Select(Function(c) c.channelNumber))
    End Function

    Public Function LogError(ByVal text As String) As String
        Common.LogException(New Exception(text), Enumerations.ExceptionSeverity.High)
        ' Needs HttpContext.Current, which Site.Invoke sets; the machine name plus the
        ' ErrorQueueLocation setting is the queue path the test then reads from.
        Return Environment.MachineName & CStr(HttpContext.Current.Application("ErrorQueueLocation"))
    End Function

    Public Function PostForm(ByVal url As String, ByVal form As String) As Integer
        Dim response As Net.HttpWebResponse = CType(New HTTPWebFormRequest().sendHTTPPost(url, form), Net.HttpWebResponse)
        ' A Nothing response from sendHTTPPost gives 0, so the test's expected 200 fails instead
        ' of throwing here.
        If response Is Nothing Then Return 0
        response.Close()
        Return response.StatusCode
    End Function

End Module
