Imports System.Messaging
Imports System.Net
Imports Xunit

''' <summary>The web site library's jobs, through the WebSite application.</summary>
Public Class SiteTests

    Private Shared Function Arrange(ByVal sql As String, ParamArray values() As Object) As Integer
        ' LAST_INSERT_ID is the auto-increment key of the last row inserted on the connection, so
        ' with several statements it is the key of the final INSERT.
        Return CInt(MariaDb.Scalar(sql & "; SELECT LAST_INSERT_ID();", values))
    End Function

    Private Shared Function Unique(ByVal prefix As String) As String
        ' Twelve hex digits of a new GUID keep names unique across tests and runs that share the
        ' database and the mail folder.
        Return prefix & Guid.NewGuid.ToString("N").Substring(0, 12)
    End Function

    <Fact>
    Public Sub ContentImageComesFromTheContentProvider()
        Dim name As String = Unique("img")
        Dim data() As Byte = {71, 73, 70, 56, 57, 97, 1, 0, 1, 0}
        Site.Run("AddImage", name, data)
        ' The image is stored through the hosted site and fetched by its name plus ".ccom"; an
        ' unknown name gives an empty body, not the image.
        Using response As HttpWebResponse = Site.Get(name & ".ccom")
            Assert.Equal("image/gif", response.ContentType)
            Assert.Equal(data, Site.Body(response))
        End Using
        Using unknown As HttpWebResponse = Site.Get(Unique("none") & ".ccom")
            Assert.Empty(Site.Body(unknown))
        End Using
    End Sub

    <Fact>
    Public Sub ContentBinaryFileComesWithItsType()
        Dim name As String = Unique("file")
        Dim data() As Byte = Text.Encoding.ASCII.GetBytes("<menu/>")
        ' The name is stored without its extension, and the ".xml" extension column decides the
        ' text/xml type served for the ".ccxml" request.
        Arrange("INSERT INTO CONTENT.BINARYFILE (BINARYFILEDATA, BinaryFileName, BinaryFileExtension) VALUES (@p0, @p1, '.xml')", data, name)
        Using response As HttpWebResponse = Site.Get("flash/" & name & ".ccxml")
            Assert.Equal("text/xml", response.ContentType)
            Assert.Equal(data, Site.Body(response))
        End Using
    End Sub

    <Fact>
    Public Sub SupportBinaryDocumentComesWithItsMimeType()
        Dim data() As Byte = Text.Encoding.ASCII.GetBytes("%PDF-1.4 test")
        Dim id As Integer = Arrange("INSERT INTO SUPPORT.HtmlDocument (TITLE, BINARYDOCUMENT, BINARYDOCUMENTMIMETYPE) VALUES ('binary', @p0, 'application/pdf')", data)
        Using response As HttpWebResponse = Site.Get("GETBINARY.xbin?ID=" & id)
            Assert.Equal("application/pdf", response.ContentType)
            ' The download name is built from the row ID and the ".pdf" of the MIME type; a
            ' non-numeric ID further down gives an empty body.
            Assert.Equal("attachment;filename=SupportArticle" & id & ".pdf", response.Headers("content-disposition"))
            Assert.Equal(data, Site.Body(response))
        End Using
        Using wrong As HttpWebResponse = Site.Get("GETBINARY.xbin?ID=abc")
            Assert.Empty(Site.Body(wrong))
        End Using
    End Sub

    <Fact>
    Public Sub OldUrlsAreRedirected()
        ' Under Mono, Response.End in a BeginRequest handler now and then loses its abort and the
        ' request goes on to a 404: a redirect is seen within three tries.
        Dim location As String = Nothing
        For i As Integer = 1 To 3
            Using response As HttpWebResponse = Site.Get("visitors/OldSupport.aspx")
                If response.StatusCode = HttpStatusCode.MovedPermanently Then location = response.Headers("Location") : Exit For
            End Using
        Next
        ' If none of the three tries got a 301, location is still Nothing and this assert fails.
        Assert.Equal("/visitors/Support.aspx", location)
        ' The legacy .asp path is expected to redirect on the first request, with no retries.
        Using handler As HttpWebResponse = Site.Get("legacy/index.asp")
            Assert.Equal(HttpStatusCode.MovedPermanently, handler.StatusCode)
            Assert.Equal("/visitors/Support.aspx", handler.Headers("Location"))
        End Using
        Using none As HttpWebResponse = Site.Get("visitors/NoSuchPage.html")
            Assert.NotEqual(HttpStatusCode.MovedPermanently, none.StatusCode)
        End Using
    End Sub

    <Fact>
    Public Sub ContentManagerAddsImages()
        Dim name As String = Unique("cms")
        Dim images As List(Of String) = CType(Site.Run("AddImage", name, New Byte() {1, 2, 3}), List(Of String))
        Assert.Contains(name, images)
    End Sub

    <Fact>
    Public Sub ContentManagerGivesTheImagesOfAVersion()
        Dim name As String = Unique("ver")
        ' The inner Arrange creates a CONTENT row whose ID becomes the version's ContentID; the
        ' outer one returns the version's ID.
        Dim versionID As Integer = Arrange("INSERT INTO CONTENT.CONTENT_VERSION (ContentID, VERSION_NAME) VALUES (@p0, @p1)", Arrange("INSERT INTO CONTENT.CONTENT (STATUS) VALUES (0)"), name)
        Assert.Equal(name, Site.Run("VersionImages", versionID, name))
    End Sub

    <Fact>
    Public Sub ContentManagerDeletesImages()
        Dim name As String = Unique("del")
        ' False means the name is gone from the image list, and the URL below must then serve
        ' nothing.
        Assert.False(CBool(Site.Run("AddAndDeleteImage", name)))
        Using response As HttpWebResponse = Site.Get(name & ".ccom")
            Assert.Empty(Site.Body(response))
        End Using
    End Sub

    <Fact>
    Public Sub ContentManagerAnswersTrueOnceStoredAndFalseWithoutLocale()
        Dim name As String = Unique("add")
        Assert.Equal("False,True,True," & name, Site.Run("AddVersionAndImage", Arrange("INSERT INTO CONTENT.CONTENT (STATUS) VALUES (0)"), name))
    End Sub

    <Fact>
    Public Sub SiteManagerKeepsSupportDocuments()
        Dim title As String = Unique("doc")
        Assert.Equal(title, Site.Run("AddAndGetDocument", title))
    End Sub

    <Fact>
    Public Sub SearchResultsKeepTheKindAndTypeTheProviderSet()
        Dim text As String = Unique("find")
        ' There are two support documents with the same title, one a text/plain binary and one
        ' HTML. With the content version below, the site search must find all three and the
        ' support search only the two support rows.
        Arrange("INSERT INTO SUPPORT.HtmlDocument (TITLE, SUMMARY, BINARYDOCUMENT, BINARYDOCUMENTMIMETYPE) VALUES (@p0, 'text', 'x', 'text/plain'), (@p0, 'html', NULL, NULL)", text)
        ' SET @c keeps the CONTENT row's ID so the key and version rows can refer to it.
        Arrange("INSERT INTO CONTENT.CONTENT (STATUS) VALUES (0); SET @c = LAST_INSERT_ID();" &
                "INSERT INTO CONTENT.CONTENT_KEY (ContentID, USERCONTROLID, LOCALEID, OWNERID, OWNERTYPEID) VALUES (@c, 'UC', 1, 'O', 1);" &
                "INSERT INTO CONTENT.CONTENT_VERSION (ContentID, ContentText, VERSION_NAME, SearchResultDisplayable) VALUES (@c, 'page', @p0, 1)", text)
        Assert.Equal("TXT Support,SUPPORT_ARTICLE_FROM_DB Support,CONTENT_ARTICLE_FROM_DB Site|TXT Support,SUPPORT_ARTICLE_FROM_DB Support", Site.Run("SearchKinds", text))
    End Sub

    <Fact>
    Public Sub ContactAndFollowUpMailsReachTheirReceivers()
        Dim text As String = Unique("mail")
        Assert.Equal("True,True", Site.Run("ContactAndFollowUp", text))
        ' Only mails carrying this test's unique text are kept, so mails from other tests in the
        ' sink folder do not count.
        Dim mails() As String = IO.Directory.GetFiles(Gateway.MailFolder).Select(AddressOf IO.File.ReadAllText).Where(Function(m) m.Contains(text)).ToArray()
        Assert.Contains(mails, Function(m) m.Contains("To: contact@website.example") AndAlso m.Contains("Subject: " & text))
        Assert.Contains(mails, Function(m) m.Contains("To: followup@website.example") AndAlso m.Contains("Name:    Ann " & text))
    End Sub

    <Fact>
    Public Sub ChannelLineupComesFromTheServiceabilityOfTheAddress()
        Assert.Equal("Springfield Digital: 2,35,120", Site.Run("ChannelLineup", "12 Elm St", "62701"))
    End Sub

    <Fact>
    Public Sub WebConfigSettingsAreThoseOfTheRequestLocation()
        Dim location As String = "/" & Unique("page") & ".aspx"
        Arrange("INSERT INTO ADMIN.WebConfigSetting (REQUESTLOCATION, `KEY`, XMLDATA) VALUES (@p0, 'menu', '<menu/>')", location)
        Assert.Equal("menu=<menu/>", Site.Run("WebConfigSettings", location))
        Assert.Equal("", Site.Run("WebConfigSettings", "/nowhere.aspx"))
    End Sub

    <Fact>
    Public Sub ProviderCallsGiveTheirGatewayConnectionsBack()
        ' The site is hosted in this process: 100 provider calls leave no connection a call open.
        Assert.InRange(CInt(Site.Run("OpenFilesAfterCalls", "/nowhere.aspx", 100)), -100, 30)
    End Sub

    <Fact>
    Public Sub ErrorsAreLoggedToTheQueue()
        Dim text As String = Unique("error")
        Dim queue As New MessageQueue(CStr(Site.Run("LogError", text)))
        queue.Formatter = New XmlMessageFormatter(New Type() {GetType(String)})
        Dim body As String
        Do
            ' Receive throws if nothing arrives within ten seconds; otherwise messages from other
            ' tests are skipped until this test's text comes.
            body = CStr(queue.Receive(TimeSpan.FromSeconds(10)).Body)
        Loop Until body = text
    End Sub

    <Fact>
    Public Sub FormIsPostedToTheUrl()
        Dim listener As New HttpListener
        ' Random.Next excludes the upper bound, so the port is 20000 to 29999.
        Dim url As String = "http://127.0.0.1:" & New Random().Next(20000, 30000) & "/form/"
        listener.Prefixes.Add(url)
        listener.Start()
        ' GetContext blocks on a pool thread until the site posts; closing the response answers
        ' the post with the listener's default status, 200.
        Dim received As Task(Of String) = Task.Run(Function()
                                                      Dim context As HttpListenerContext = listener.GetContext()
                                                      Dim form As String = New IO.StreamReader(context.Request.InputStream).ReadToEnd()
                                                      context.Response.Close()
                                                      Return form
                                                  End Function)
        Assert.Equal(200, Site.Run("PostForm", url, "name=value&x=1"))
        ' Result waits for the task, so the form body is compared only after the listener has read
        ' it.
        Assert.Equal("name=value&x=1", received.Result)
        listener.Stop()
    End Sub

End Class
