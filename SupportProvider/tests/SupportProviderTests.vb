Imports System.IO
Imports System.Text
Imports DraviVio.CommonEntities.Library
Imports Xunit

Public Class SupportProviderTests

    ''' <summary>
    ''' Support is shared by every test, so all tests work against the same provider and stored
    ''' data. Names and keywords get a Tag suffix so leftover rows from earlier runs do not match.
    ''' </summary>
    Private Shared ReadOnly Support As ISupportProvider = Gateway.Provider(Of ISupportProvider)("SupportProvider")

    ''' <summary>
    ''' Format "N" gives 32 hex digits with no hyphens, and the first 8 become a short, almost
    ''' certainly unique suffix for folder names, keywords and mail subjects.
    ''' </summary>
    Private Shared Function Tag() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>
    ''' The title is reused three ways. "First" is stored as HTML "&lt;p&gt;First&lt;/p&gt;",
    ''' summary "About First" and title "First".
    ''' </summary>
    Private Shared Function NewDocument(folderID As Integer, title As String, keywords As String) As Integer
        Return Support.AddDocument(folderID, "<p>" & title & "</p>", 0, keywords, "About " & title, title, 99)
    End Function

    ''' <summary>
    ''' Assert.Single fails unless the dictionary holds exactly one row, then returns that row as a
    ''' column-name-to-value dictionary.
    ''' </summary>
    Private Shared Function Only(results As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
        Return CType(Assert.Single(results.Values), Dictionary(Of String, Object))
    End Function

    <Fact>
    Public Sub DocumentsAreAddedReadUpdatedMovedAndRemoved()
        Dim folder As Integer = Support.AddFolder(0, "Docs " & Tag(), 0, 0, 99)
        Dim other As Integer = Support.AddFolder(0, "Other " & Tag(), 0, 0, 99)
        ' The HTML and title contain & and angle brackets, so the asserts below check that they
        ' are returned exactly as written, not escaped.
        Dim id As Integer = Support.AddDocument(folder, "<p>Unplug & wait</p>", 0, "modem", "Restart it", "Restart <modem>", 99)
        Dim doc = Support.GetDocument(id)
        Assert.Equal("Restart <modem>", doc("Title"))
        Assert.Equal("<p>Unplug & wait</p>", doc("HTML"))

        Support.UpdateDocument("<p>new</p>", id, "modem", "New summary", "New title", 99)
        Support.MoveDocument(id, other, 99)
        Assert.Equal("New title", Support.GetDocument(id)("Title"))
        ' The target folder was created in this test, so after the move it must hold exactly this
        ' one document.
        Assert.Equal(id, CInt(Only(Support.GetFolderDocuments(other))("HTMLDOcumentID")))
        Assert.Contains(Support.GetAllDocuments().Values, Function(r) CInt(r("HTMLDOcumentID")) = id)

        Support.DeleteDocument(id, 99)
        ' A deleted document reads back as an empty dictionary rather than an error, and its
        ' binary pair has no bytes.
        Assert.Empty(Support.GetDocument(id))
        Assert.Null(Support.GetBinaryDocument(id).Value)
    End Sub

    <Fact>
    Public Sub RemovedFolderLeavesItsDocumentsUnassignedAndLiftsItsSubFolders()
        Dim parent As Integer = Support.AddFolder(0, "Parent " & Tag(), 0, 0, 99)
        ' The child is created under the parent and renamed with the same parent, so
        ' GetDocumentFolders(parent) must list only it.
        Dim child As Integer = Support.AddFolder(0, "Child", 0, parent, 99)
        Dim id As Integer = NewDocument(parent, "In parent", "k")
        Support.UpdateFolder(child, "Child 2", 0, parent, 99)
        Assert.Equal("Child 2", Only(Support.GetDocumentFolders(parent))("DocumentFolderName"))
        Assert.Equal(parent, CInt(Only(Support.GetDocumentFolderIDByDocumentID(id))("DocumentFolderID")))
        Assert.Contains(Support.GetAllFolders().Rows.Cast(Of DataRow)(), Function(r) CInt(r("DocumentFolderID")) = child)

        ' Deleting the parent should remove its row, reset the child's ParentFolderID to 0 and
        ' report the document under folder 1.
        Support.DeleteFolder(parent, 99)
        Assert.Empty(Support.GetFolder(parent))
        Assert.Equal(0, CInt(Support.GetFolder(child)("ParentFolderID")))
        Assert.Equal(1, CInt(Only(Support.GetDocumentFolderIDByDocumentID(id))("DocumentFolderID")))
    End Sub

    <Fact>
    Public Sub RelatedDocumentsAreAddedListedAndRemoved()
        ' Folder 1 is used as an existing folder without being created here.
        Dim a As Integer = NewDocument(1, "First", "r")
        Dim b As Integer = NewDocument(1, "Second", "r")
        Support.RelateDocument(a, b, 99)
        Assert.Equal(b, CInt(Only(Support.GetRelatedDocuments(a))("HTMLDOcumentID")))
        Support.RemoveDocumentRelation(a, b, 99)
        Assert.Empty(Support.GetRelatedDocuments(a))
    End Sub

    <Fact>
    Public Sub KeywordsAreListedOnceAndFindTheirDocuments()
        Dim keyword As String = "kw" & Tag()
        NewDocument(1, "One", keyword)
        NewDocument(1, "Two", keyword)
        ' Two documents share the keyword, yet it must appear once among the distinct keywords
        ' while the keyword search returns both.
        Assert.Single(Support.GetDistinctKeyWords().Values, Function(r) CStr(r("KEYWORDS")) = keyword)
        Assert.Equal(2, Support.GetDocumentByKeyword(keyword).Count)
        Assert.Empty(Support.GetDocumentByKeyword("none" & Tag()))
    End Sub

    <Fact>
    Public Sub AmpersandKeywordFindsItsDocumentAndFolderNameReadsAsWritten()
        ' The ampersand checks that keywords and folder names are matched and returned as written.
        Dim keyword As String = "Q&A " & Tag()
        Dim id As Integer = NewDocument(1, "Answers", keyword)
        Assert.Equal(id, CInt(Only(Support.GetDocumentByKeyword(keyword))("HTMLDOcumentID")))
        Dim name As String = "Cable & Modem " & Tag()
        Assert.Equal(name, Support.GetFolder(Support.AddFolder(0, name, 0, 0, 99))("DocumentFolderName"))
    End Sub

    <Fact>
    Public Sub CommentIsStoredTrimmed()
        Dim id As Integer = NewDocument(1, "Rated", "c")
        Dim request As New EntitySupport.AddDocumentCommentsRequest With {.DocumentID = id, .Helpful = True, .Rating = 4, .Comments = " Clear steps "}
        Support.AddDocumentComments(request, 99)
        ' The value is read directly from the table, so this sees the stored text with its spaces
        ' trimmed, and checks Rating 4 and Helpful saved as 1.
        Assert.Equal("Clear steps", MariaDb.Scalar("SELECT Comments FROM SUPPORT.DocumentComment WHERE DocumentID = @p0 AND Rating = 4 AND Helpful = 1", id))
    End Sub

    <Fact>
    Public Sub UploadedFileComesBackWithItsMimeType()
        Dim id As Integer = NewDocument(1, "Manual", "pdf")
        ' The bytes begin with a PDF header, and the provider must report application/pdf as the
        ' Key alongside the same bytes.
        Dim pdf As Byte() = Encoding.ASCII.GetBytes("%PDF-1.4 manual")
        Support.UpdateUploadedFile(id, pdf, 99)
        Dim file = Support.GetBinaryDocument(id)
        Assert.Equal("application/pdf", file.Key)
        Assert.Equal(pdf, file.Value)
    End Sub

    <Fact>
    Public Sub MailReachesTheReceiver()
        Dim subject As String = "Your ticket " & Tag()
        Support.SendEMail("support@example.com", "customer@example.com", subject, "<b>Solved</b>", True)
        ' Delivery is checked by scanning Gateway.MailFolder for a file that contains both the
        ' unique subject and the receiver address.
        Assert.Contains(Directory.GetFiles(Gateway.MailFolder), Function(f) File.ReadAllText(f).Contains(subject) AndAlso File.ReadAllText(f).Contains("customer@example.com"))
    End Sub

    <Fact>
    Public Sub EligibilityFollowsTheDevice()
        ' The two calls fill different arguments and expect the two different results.
        Assert.Equal("Eligible", Support.GetEligibility("8001234", "00:24:D1:12:34:56", "", "80202", ""))
        Assert.Equal("Not Eligible", Support.GetEligibility("", "AA-BB-CC-12-34-56", "(303) 555-0100", "", "80202"))
    End Sub

End Class
