Imports DraviVio.CommonEntities.Library
Imports Xunit

''' <summary>
''' The search provider's jobs through the gateway's remoting URL, on documents stored in MariaDB.
''' </summary>
Public Class SearchProviderTests

    ''' <summary>
    ''' Runs the search provider end to end: each test gets it from Gateway.Provider, seeds or reads
    ''' rows through MariaDb.Scalar, and checks the returned objects. Search failures come back in
    ''' Exception and ExceptionMessage rather than being thrown, so each test asserts on them. Fresh
    ''' GUIDs keep each test's rows apart from other runs.
    ''' </summary>
    Private Shared Function Search() As ISearchProvider
        Return Gateway.Provider(Of ISearchProvider)("SearchProvider")
    End Function

    <Fact>
    Public Sub SupportSearchFindsTheDocumentsWithTheirLinksAndTypes()
        ' The random suffix gives a word that only the two rows inserted below contain, so exactly
        ' two results are expected.
        Dim word As String = "zq" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The first row has a NULL BINARYDOCUMENTMIMETYPE and the second "application/pdf"; they
        ' should map to a support article and a PDF.
        MariaDb.Scalar("INSERT INTO SUPPORT.HtmlDocument (TITLE, SUMMARY, HTML, KEYWORDS, BINARYDOCUMENTMIMETYPE) VALUES (@p0, 'Setting up', '<p>Steps</p>', 'modem', NULL), ('Manual', @p1, NULL, NULL, 'application/pdf')",
            "Modem " & word, "The " & word & " manual")

        Dim response As EntitySearch.SearchSupportResponse = CType(Search().SearchSupport(word), EntitySearch.SearchSupportResponse)

        Assert.False(response.Exception, response.ExceptionMessage)
        Dim results As List(Of EntitySearch.SearchResult) = response.SearchResultCollection.results
        Assert.Equal(2, results.Count)
        ' Results are checked by position, so this relies on the procedure's row order.
        Assert.Equal("Modem " & word, results(0).Title)
        Assert.Equal(EntitySearch.MimeType.SUPPORT_ARTICLE_FROM_DB, results(0).MimeType)
        ' The support link is relative to the current folder, unlike the site search's link.
        Assert.Equal("Support.aspx?SupportArticleID=" & results(0).DocumentID, results(0).URL)
        Assert.Equal(EntitySearch.MimeType.PDF, results(1).MimeType)
        Assert.Equal("GETBINARY.xbin?ID=" & results(1).DocumentID, results(1).URL)
        ' Support corresponds to a RESULTTYPE of 0 in the row.
        Assert.Equal(EntitySearch.SearchResultType.Support, results(1).resultType)
    End Sub

    <Fact>
    Public Sub SiteSearchWithNoMatchAnswersAnEmptyList()
        Dim response As EntitySearch.SearchSiteResponse = CType(Search().SearchSite("nothing-matches-" & Guid.NewGuid().ToString("N")), EntitySearch.SearchSiteResponse)
        Assert.False(response.Exception, response.ExceptionMessage)
        ' The provider creates the list before reading rows, so no match gives an empty list, not
        ' Nothing.
        Assert.Empty(response.SearchResultCollection.results)
    End Sub

    <Fact>
    Public Sub SearchXmlComesFromTheGatewaySettings()
        Dim rules As EntityWELRAVIOServices.EntityUIRules = CType(Search().GetSearchXML(), EntityWELRAVIOServices.EntityUIRules)
        Assert.False(rules.Exception, rules.ExceptionMessage)
        Assert.StartsWith("<SEARCH>", CStr(rules.Data))
    End Sub

    <Fact>
    Public Sub RegistrationIsStored()
        Dim tracking As String = Guid.NewGuid().ToString()
        Dim request As New EntitySearch.RegisterForUpdatesRequest("Lee", "Ann", "1 Main St", "", "Atlanta", "GA", "30301", "4045550100", "ann@example.com", tracking)

        ' True only means the procedure ran; the query below confirms the stored row.
        Assert.True(Search().RegisterForUpdates(request))
        Assert.Equal("ann@example.com", MariaDb.Scalar("SELECT Email FROM CUSTOMER.REGISTRATION WHERE TrackingID = @p0", tracking))
        ' A Nothing argument returns False without running the procedure.
        Assert.False(Search().RegisterForUpdates(Nothing))
    End Sub
End Class
