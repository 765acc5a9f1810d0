Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports DraviVio.CommonEntities.Library
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports Xunit

''' <summary>
''' Each test runs against the live database behind Gateway. Nothing here removes the rows that
''' Arrange inserts, so every control, file and user name gets a Tag suffix. Numeric ids are drawn
''' from a separate random range per test, which keeps reruns and neighbouring tests from matching
''' each other's rows.
''' </summary>
Public Class ContentProviderTests

    ''' <summary>
    ''' The provider is resolved once by the name "ContentProvider" and shared by every test in the
    ''' class.
    ''' </summary>
    Private Shared ReadOnly Content As IContentProvider = Gateway.Provider(Of IContentProvider)("ContentProvider")
    ''' <summary>
    ''' One shared Random is enough because xUnit runs the tests of a single class one after
    ''' another, not in parallel.
    ''' </summary>
    Private Shared ReadOnly Rnd As New Random()

    ''' <summary>
    ''' The "N" format gives 32 hex digits with no dashes. Keeping the first 8 gives suffixes such
    ''' as "Banner" plus 8 hex characters, long enough that reruns rarely collide.
    ''' </summary>
    Private Shared Function Tag() As String
        Return Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' Writes rows the jobs read but cannot create; values are @p0, @p1, ...
    Private Shared Sub Arrange(sql As String, ParamArray values() As Object)
        Dim db As New SqlDatabase(Gateway.Db)
        Dim cmd = db.GetSqlStringCommand(sql)
        For i As Integer = 0 To values.Length - 1
            db.AddInParameter(cmd, "@p" & i, DbType.String, values(i))
        Next
        db.ExecuteNonQuery(cmd)
    End Sub

    ' Reads the XML as the web site does (DraviVio.WebSite.Library BLContentManager / BLCatalogManager).
    Private Shared Function Parse(Of T)(xml As String, root As String) As T
        ' The root element name is passed explicitly, so the schema classes deserialize whatever
        ' root the provider writes. When an element list is absent, its array field stays Nothing,
        ' and that is what the Assert.Null checks rely on.
        Return CType(New XmlSerializer(GetType(T), New XmlRootAttribute(root)).Deserialize(New StringReader(xml)), T)
    End Function

    Private Shared Function Parsed(xml As String) As ContentSchema.CONTENT
        Return Parse(Of ContentSchema.CONTENT)(xml, "CONTENT")
    End Function

    Private Shared Function Owners(xml As String) As OWNERDATA()
        ' For example, a list with no OWNERDATA elements gives Nothing here, not an empty array.
        Return Parse(Of OWNERLIST)(xml, "OWNERLIST").m_OWNERDATA
    End Function

    ''' <summary>
    ''' Adds a content row and its first version, named "v1", for locale 1. It then reads the
    ''' content back by its new id so callers get the generated ContentID and VersionID. The version
    ''' is not scheduled, so Live does not see it until AddSchedule runs.
    ''' </summary>
    Private Shared Function NewContent(control As String, owner As String, text As String, Optional region As Integer = 0, Optional ownerType As Integer = 3) As ContentSchema.VERSION
        Dim id As Integer = CInt(Content.AddContentAndContentVersion(control, 1, owner, ownerType, region, 0, 0, Nothing, 0, 1, text, "v1", Now))
        Return Parsed(Content.GetContentNormalized(id)).m_version(0)
    End Function

    ''' <summary>
    ''' Looks content up by its key: control, locale 1, owner, owner type 3 and region. Only live
    ''' content comes back; otherwise the result is Nothing. The ByRef contentID and versionID
    ''' outputs are discarded.
    ''' </summary>
    Private Shared Function Live(control As String, owner As String, Optional region As Integer = 0) As String
        Dim contentID, versionID As Integer
        Return Content.GetContentNormalized(control, 1, owner, 3, region, 0, 0, Nothing, contentID, versionID)
    End Function

    <Fact>
    Public Sub ContentIsReadBackNormalizedByIDAndByItsKeyOnceScheduled()
        Dim control As String = "Banner" & Tag()
        Dim id As Integer = CInt(Content.AddContentAndContentVersion(control, 1, "77", 3, 0, 0, 0, Nothing, 0, 1, "<b>Hi</b>", "v1", Now))
        Dim version = Assert.Single(Parsed(Content.GetContentNormalized(id)).m_version)
        Assert.Equal("<b>Hi</b>", version.ContentText)
        ' The content already exists and is readable by id, but the key lookup still returns
        ' Nothing because no schedule covers today.
        Assert.Null(Live(control, "77"))

        ' The window runs from today to two days ahead, so the key lookup now finds this version.
        Content.AddSchedule(version.VersionID, Date.Today, Date.Today.AddDays(2), 1, Now)
        Dim contentID, versionID As Integer
        ' The lookup asks for region 7 while the content was stored for region 0, and it still
        ' matches, so national content serves any region that has none of its own.
        Assert.Equal("<b>Hi</b>", Content.GetContentNormalized(control, 1, "77", 3, 7, 0, 0, Nothing, contentID, versionID))
        ' The ByRef outputs carry back the ids of the content and version that were served.
        Assert.Equal({id, version.VersionID}, {contentID, versionID})
        Dim keys As String = "<Content><ContentKey><USERCONTROL>" & control & "</USERCONTROL><OWNER>77</OWNER><OWNERTYPE>3</OWNERTYPE><LOCALE>1</LOCALE></ContentKey></Content>"
        ' The key list is an XML document, and each matched key yields one row of owner and text.
        Assert.Equal(New Object() {"77", "<b>Hi</b>"}, Assert.Single(Content.GetMultipleContent(keys).Rows.Cast(Of DataRow)()).ItemArray)
        ' An id with no content still yields a CONTENT root, just with no VERSION elements.
        Assert.Null(Parsed(Content.GetContentNormalized(-1)).m_version)
    End Sub

    <Fact>
    Public Sub ContentOfTheVisitorsRegionWinsOverNationalContentAndCampaignsIgnoreRegions()
        Dim control As String = "Offer" & Tag()
        ' A random region keeps content left by other runs from competing in this region's lookup.
        Dim region As Integer = Rnd.Next(1000, 100000)
        ' The campaign is stored under control "CAMPAIGN", with this test's control name as its
        ' owner.
        For Each v In {NewContent(control, "9", "national"), NewContent(control, "9", "regional", region), NewContent("CAMPAIGN", control, "campaign", region)}
            Content.AddSchedule(v.VersionID, Date.Today, Date.Today.AddDays(1), 1, Now)
        Next
        Assert.Equal("regional", Live(control, "9", region))
        ' Region + 1 has no regional version, so the lookup falls back to the national one.
        Assert.Equal("national", Live(control, "9", region + 1))
        ' The lookup uses "Campaign" against the stored "CAMPAIGN", and a region the campaign was
        ' not saved for, yet it still matches.
        Assert.Equal("campaign", Live("Campaign", control, region + 1))
    End Sub

    <Fact>
    Public Sub TemplatesGiveTheirHeaderTheirContentAndTheTextOfTheirControls()
        Dim template As Integer = Rnd.Next(1000, 100000)
        Dim control As String = "Footer" & Tag()
        ' Columns are positional: TEMPLATE takes the id, header and body; TEMPLATE_USERCONTROL
        ' links the template id to the control; SITE_CONTENT receives the same body.
        Arrange("INSERT INTO dbo.TEMPLATE VALUES (@p0, '<Title>Home</Title>', @p1); INSERT INTO CONTENT.TEMPLATE_USERCONTROL VALUES (@p0, @p2);" &
                "INSERT INTO dbo.SITE_CONTENT (SiteContent) VALUES (@p1)", template, "<html>" & control & "</html>", control)
        Content.AddSchedule(NewContent(control, "1", "footer text").VersionID, Date.Today, Date.Today.AddDays(1), 1, Now)

        Dim header As New XmlDocument()
        header.LoadXml(Content.GetTemplateHeaderInfo())
        ' The header document has one child element per template, named "Template" followed by the
        ' id, holding that template's header markup.
        Assert.Equal("<Title>Home</Title>", header.DocumentElement("Template" & template).InnerXml)
        Assert.Equal("<html>" & control & "</html>", Content.GetTemplateContent(template))
        Assert.Equal("<html>" & control & "</html>", Content.GetSiteContent())
        ' Each control linked to the template yields a row of control name and live text, and only
        ' the scheduled footer exists here.
        Assert.Equal(New Object() {control, "footer text"}, Assert.Single(Content.GetContentByTemplateID(template, 0, 0, 0, Nothing).Rows.Cast(Of DataRow)()).ItemArray)
    End Sub

    <Fact>
    Public Sub ContentVersionsAndSchedulesAreAddedUpdatedAndDeleted()
        Dim control As String = "Promo" & Tag()
        Dim id As Integer = NewContent(control, "5", "first").ContentID
        ' Passing the existing id as the last argument attaches a second key, owner "6", to the
        ' same content rather than creating new content.
        Content.AddContent(control, 1, "6", 3, 0, 0, 0, Nothing, id)
        Assert.Equal(id, Content.GetContentID(control, 1, "6", 3, 0, 0, 0, Nothing))

        Content.AddVersion(id, 1, Now, "second", "v2")
        Dim versions = Parsed(Content.GetContentVersionsByContentID(id)).m_version
        ' Versions come back in the order they were added.
        Assert.Equal({"first", "second"}, versions.Select(Function(v) v.ContentText))
        Content.UpdateVersion(versions(1).VersionID, "second!", "v2b", True)
        Dim second = Assert.Single(Parsed(Content.GetContentVersionRecord(versions(1).VersionID)).m_version)
        Assert.Equal({"second!", "v2b"}, {second.ContentText, second.VERSION_NAME})
        Assert.True(second.SearchResultDisplayable)

        ' Days 5 to 9 lie in the future, so the version is scheduled but not yet live.
        Content.AddSchedule(second.VersionID, Date.Today.AddDays(5), Date.Today.AddDays(9), 1, Now)
        Assert.Null(Live(control, "6"))
        Dim schedule = Assert.Single(Parsed(Content.GetScheduleRecordsByVersionID(second.VersionID)).m_version(0).m_SCHEDULE)
        ' Moving the window to yesterday through tomorrow makes the same version live without
        ' adding a schedule.
        Content.UpdateSchedule(schedule.ScheduleID, Date.Today.AddDays(-1), Date.Today.AddDays(1))
        Assert.Equal("second!", Live(control, "6"))
        Content.DeleteSchedule(schedule.ScheduleID)
        Assert.Null(Live(control, "6"))

        Content.DeleteVersion(versions(0).VersionID)
        Assert.Equal("second!", Assert.Single(Parsed(Content.GetContentNormalized(id)).m_version).ContentText)
        ' Deleting the owner "5" key leaves the content reachable through owner "6". Deleting that
        ' last key then makes GetContentID return 0 and removes the versions.
        Content.DeleteContent(control, 1, "5", 3, 0, 0, 0, 0)
        Assert.Equal(id, Content.GetContentID(control, 1, "6", 3, 0, 0, 0, Nothing))
        Content.DeleteContent(control, 1, "6", 3, 0, 0, 0, 0)
        Assert.Equal(0, Content.GetContentID(control, 1, "6", 3, 0, 0, 0, Nothing))
        Assert.Null(Parsed(Content.GetContentNormalized(id)).m_version)
    End Sub

    <Fact>
    Public Sub ImagesAreAddedFoundAttachedToVersionsUpdatedAndDeleted()
        Dim name As String = "logo" & Tag()
        Content.AddImage(1, Now, New Byte() {1, 2, 3}, Nothing, "Logo", name)
        Dim image = Assert.Single(Parsed(Content.GetImageDataRecordByImageName(name)).m_Image)
        Assert.Equal(New Byte() {1, 2, 3}, image.m_ImageData)
        ' A keyword taken from the middle of the name still finds the image, so the search matches
        ' part of a name.
        Assert.Equal(name, Assert.Single(Parsed(Content.GetImagesByKeyword(name.Substring(2))).m_Image).ImageName)
        Assert.Contains(Parsed(Content.GetAllImageIDList()).m_Image, Function(i) i.ImageName = name)

        Dim version = NewContent("Page" & Tag(), "1", "with logo")
        Content.AddImageToContent(image.ImageID, version.VersionID)
        Assert.Equal(name, Assert.Single(Parsed(Content.GetContentNormalized(version.ContentID)).m_version(0).m_Image).ImageName)
        ' Nothing is passed for the image data, and the assertion after the read shows the stored
        ' bytes are kept.
        Content.UpdateImage(image.ImageID, 1, Now, Nothing, Nothing, "New caption", 1, Now, 1, Now)
        image = Parsed(Content.GetImageDataRecordByImageName(name)).m_Image(0)
        Assert.Equal("New caption", image.Caption)
        Assert.Equal(New Byte() {1, 2, 3}, image.m_ImageData)
        ' This overload replaces only the bytes of the image found by name.
        Content.UpdateImage(name, New Byte() {4})
        Assert.Equal(New Byte() {4}, Parsed(Content.GetImageDataRecordByImageName(name)).m_Image(0).m_ImageData)

        Content.DeleteImageFromContent(image.ImageID, version.VersionID)
        ' After detaching, the version has no Image elements, so the array reads as Nothing.
        Assert.Null(Parsed(Content.GetContentNormalized(version.ContentID)).m_version(0).m_Image)
        Content.DeleteImageByImageName(name, Nothing)
        Assert.Null(Parsed(Content.GetImageDataRecordByImageName(name)).m_Image)
    End Sub

    <Fact>
    Public Sub BinaryFilesAreAddedListedByTypeUpdatedAndDeleted()
        Dim name As String = "guide" & Tag()
        Dim type As String = "manual" & Tag()
        ' The file is stored with extension "PDF" and later found with "pdf", so the extension
        ' match ignores case. The tagged type makes GetBinaryFiles return exactly this file.
        Content.AddBinaryFile(1, Now, New Byte() {7, 8}, Nothing, "Guide", name, "PDF", type)
        Dim file = Assert.Single(Parsed(Content.GetBinaryFileByBinaryFileName(name, "pdf")).m_BinaryFile)
        Assert.Equal(New Byte() {7, 8}, file.m_BinaryFileData)
        Assert.Equal(name, Assert.Single(Parsed(Content.GetBinaryFiles(type)).m_BinaryFile).BinaryFileName)

        Content.UpdateBinaryFile(file.BinaryFileID, 1, Now, Nothing, Nothing, "Guide 2", 1, Now, 1, Now, "PDF", type)
        Content.UpdateBinaryFile(name, "pdf", New Byte() {9})
        file = Parsed(Content.GetBinaryFileByBinaryFileName(name, "pdf")).m_BinaryFile(0)
        Assert.Equal("Guide 2", file.Caption)
        Assert.Equal(New Byte() {9}, file.m_BinaryFileData)
        Content.DeleteBinaryFileByBinaryFileName(name, "pdf")
        Assert.Null(Parsed(Content.GetBinaryFileByBinaryFileName(name, "pdf")).m_BinaryFile)
    End Sub

    <Fact>
    Public Sub OrganisationStructureAndOwnersAreListed()
        ' The range 100000 to 199999 is disjoint from the ranges the other tests draw from.
        Dim id As Integer = Rnd.Next(100000, 200000)
        ' One id serves as the region, area and billing station key. The FTA id is the string
        ' '0012', which keeps its leading zeros.
        Arrange("INSERT INTO CONTENT.REGION VALUES (@p0, 'West & Mountain'); INSERT INTO CONTENT.AREA VALUES (@p0, @p0, 'Denver');" &
                "INSERT INTO CONTENT.BILLING_STATION VALUES (@p0, @p0, @p0, 'Station'); INSERT INTO CONTENT.FTA VALUES ('0012', @p0, 'Fta');" &
                "INSERT INTO CONTENT.OWNER VALUES (4, @p0, 'HD', 'High definition')", id)

        Dim org As New XmlDocument()
        ' GetOrgStructure returns several top-level REGION elements, so they are wrapped in an ORG
        ' root to form a loadable document.
        org.LoadXml("<ORG>" & Content.GetOrgStructure() & "</ORG>")
        Dim region = org.SelectSingleNode("/ORG/REGION[@ID='" & id & "']")
        Assert.Equal("West & Mountain", region.Attributes("NAME").Value)
        Assert.Equal("0012", region.SelectSingleNode("AREA/BILLINGSTATION/FTA/@ID").Value)
        ' Owner type 5 is not inserted by this test; it must already exist in the database.
        Assert.Contains(Owners(Content.GetOwnerTypeList()), Function(o) o.ID = "5" AndAlso o.DESCRIPTION = "RennotorMessages")
        Assert.Contains(Owners(Content.GetOwnerIDList(4)), Function(o) o.ID = CStr(id) AndAlso o.DESCRIPTION = "High definition")
    End Sub

    <Fact>
    Public Sub AreaBillingStationAndMessagesAreLookedUp()
        Dim id As Integer = Rnd.Next(200000, 300000)
        Dim control As String = "Alert" & Tag()
        ' The id doubles as the zip code and the area key, and the billing station code is "B"
        ' followed by the id.
        Arrange("INSERT INTO CONTENT.AREA VALUES (@p0, 1, 'North'); INSERT INTO CONTENT.ZIPCODE VALUES (@p0, @p0);" &
                "INSERT INTO CONTENT.BILLING_STATION VALUES (@p0, @p0, @p1, 'Station')", id, "B" & id)
        ' The area comes back as "id@name", for example "250000@North". An unknown zip gives
        ' Nothing and an unknown station gives 0.
        Assert.Equal(id & "@North", Content.GetAreaID(CStr(id)))
        Assert.Null(Content.GetAreaID("none"))
        Assert.Equal(id, Content.GetBillingStationID("B" & id))
        Assert.Equal(0, Content.GetBillingStationID("none"))

        ' Owner type 5 marks this content as a message for GetRennotorMessage to find.
        Content.AddSchedule(NewContent(control, "1", "Outage tonight", 0, 5).VersionID, Date.Today, Date.Today.AddDays(1), 1, Now)
        Assert.Equal("Outage tonight", Assert.Single(Parsed(Content.GetRennotorMessage(control, 1, 7, 0, 0, Nothing)).m_version).ContentText)
    End Sub

    <Fact>
    Public Sub CatalogListsComeFromContent()
        Dim id As Integer = Rnd.Next(300000, 400000)
        ' Bundle, plan and feature rows use id, id + 1 and id + 2. The bundle is linked to the
        ' plan, and it gets an EPC row with code "EPC" plus the id.
        Arrange("INSERT INTO CONTENT.OWNER VALUES (1, @p0, 'Bundle', 'A bundle'), (2, @p1, 'Plan', 'A plan'), (4, @p2, 'Feature', 'A feature');" &
                "INSERT INTO CONTENT.BUNDLE_SERVICEPLAN VALUES (@p0, @p1); INSERT INTO CONTENT.EPC VALUES (@p0, CONCAT('EPC', @p0), 'Guide')", id, id + 1, id + 2)
        Assert.Contains(Owners(Content.GetBundleList()), Function(o) o.ID = CStr(id) AndAlso o.Name = "Bundle")
        Assert.Contains(Owners(Content.GetServicePlanList()), Function(o) o.ID = CStr(id + 1) AndAlso o.DESCRIPTION = "A plan")
        Assert.Contains(Owners(Content.GetFeatureList()), Function(o) o.ID = CStr(id + 2))
        Assert.Equal(CStr(id + 1), Assert.Single(Owners(Content.GetServicePlanIDByBundleList(CStr(id)))).ID)
        Assert.Single(Owners(Content.GetEPCIDList(CStr(id))))
    End Sub

    <Fact>
    Public Sub PersistedCartIsGivenBack()
        Dim choice As New Items("31", "Red", Enumerations.GwyItemType.Choice)
        Dim customization As New Items("21", "Colour", Enumerations.GwyItemType.Customization, 1, Nothing, New Dictionary(Of String, Items) From {{"31", choice}})
        Dim plan As New Items("11", "Plan", Enumerations.GwyItemType.ServicePlan, 0, Nothing, New Dictionary(Of String, Items) From {{"21", customization}})
        ' Nesting runs bundle, plan, customization, choice, and each level's dictionary is keyed
        ' by its item's id.
        Dim bundle As New Items("1", "Bundle", Enumerations.GwyItemType.Bundle, 0, Nothing, New Dictionary(Of String, Items) From {{"11", plan}})
        Dim guid As String = Tag()
        Dim request As New EntityContent.PersistCartRequest With {.GUID = guid, .OrderID = 42,
            .aAddress = New Address With {.Street1 = "1 Main St", .City = "Denver", .State = "CO", .Zip = "80202"},
            .sShoppingCart = New ShoppingCart(New Dictionary(Of String, Items) From {{"1", bundle}})}
        Dim visitor As Integer = Content.PersistCart(request)

        Dim cart = CType(Content.GetCart(guid), EntityContent.GetCartReponse)
        Assert.Equal({visitor, 42}, {cart.VisitorID, cart.OrderID})
        Assert.Equal("Denver", cart.aAddress.City)
        Dim got = Assert.Single(cart.sShoppingCart.Offers.Values)
        Assert.Equal(Enumerations.GwyItemType.Bundle, got.Type)
        ' The choice survives three levels of nesting after the round trip through storage.
        Dim gotChoice = got.SubItems("11").SubItems("21").SubItems("31")
        Assert.Equal("Red", gotChoice.Description)
        ' A GUID that was never persisted gives Nothing rather than an empty cart.
        Assert.Null(Content.GetCart("unknown" & guid))
    End Sub

    <Fact>
    Public Sub PersistedCartKeepsThePlanAfterABundle()
        Dim inBundle As New Items("12", "Plan in bundle", Enumerations.GwyItemType.ServicePlan)
        Dim bundle As New Items("2", "Bundle", Enumerations.GwyItemType.Bundle, 0, Nothing, New Dictionary(Of String, Items) From {{"12", inBundle}})
        Dim alone As New Items("13", "Plan alone", Enumerations.GwyItemType.ServicePlan)
        Dim guid As String = Tag()
        Content.PersistCart(New EntityContent.PersistCartRequest With {.GUID = guid, .OrderID = 42, .aAddress = New Address With {.Zip = "80202"},
            .sShoppingCart = New ShoppingCart(New Dictionary(Of String, Items) From {{"2", bundle}, {"13", alone}})})

        Dim cart = CType(Content.GetCart(guid), EntityContent.GetCartReponse)
        ' The bundle was added before the standalone plan, yet the keys come back as "13" then
        ' "2", and both offers survive.
        Assert.Equal(New String() {"13", "2"}, cart.sShoppingCart.Offers.Keys.ToArray())
    End Sub

    <Fact>
    Public Sub ContentAuthorsSignInWithTheirPassword()
        Dim user As String = "author" & Tag()
        ' The row stores the password 'secret', and SignIn is checked against it with both the
        ' right and a wrong value.
        Arrange("INSERT INTO CONTENT.CONTENT_USER VALUES (@p0, 'secret')", user)
        Assert.True(Content.SignIn(user, "secret"))
        Assert.False(Content.SignIn(user, "wrong"))
    End Sub

End Class
