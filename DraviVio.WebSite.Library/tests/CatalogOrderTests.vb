Imports DraviVio.CommonEntities.Library.Enumerations
Imports Xunit

''' <summary>The catalog and order jobs of the web site library, through the WebSite application, the
''' gateway's offers (RalmeTec), content, support and EBS providers and the offers service's stand-in
''' (zip 62701, where Localize finds the visitor, gets plans 100, 200, 300 and bundle 400; 99999 gets
''' nothing).</summary>
Public Class CatalogOrderTests

    <Fact>
    Public Sub CatalogOfAnAddressHasThePlansAndBundlesOffered()
        Assert.Equal("2100 Digital Cable: 41101,499111|2200 Internet: 41201,41202|2300 Phone: 499311|1400 Triple Play: 2200,2100,2300", Site.Run("Catalog", "62701"))
        Assert.Null(Site.Run("Catalog", "99999"))
    End Sub

    <Fact>
    Public Sub NationalCatalogLeavesOutABundlePlanNotInThePlanList()
        Dim id As Integer = New Random().Next(500000, 600000)
        MariaDb.Scalar("INSERT INTO CONTENT.OWNER VALUES (1, @p0, 'National', 'A bundle'), (2, @p1, 'Plan', 'A plan');" &
                       "INSERT INTO CONTENT.BUNDLE_SERVICEPLAN VALUES (@p0, @p1), (@p0, @p2)", id, id + 1, id + 2)
        Assert.Equal("2" & (id + 1), Site.Run("NationalBundle", "1" & id))
    End Sub

    <Fact>
    Public Sub CartIsEditedByTheRulesAndPersisted()
        Dim street As String = Guid.NewGuid.ToString("N").Substring(0, 8) & " Oak St"
        Dim steps() As String = CStr(Site.Run("EditCart", street)).Split("|"c)
        Assert.Equal("2100+499111=49.99", steps(0))
        Assert.Equal("2100+499102+41101+499111=62.98", steps(1))
        ' HBO conflicts with Showtime (gateway BUSINESSRULES): choosing it drops Showtime.
        Assert.Equal("2100+499101+41101+499111=65.98", steps(2))
        Assert.Equal("=0.00", steps(3))
        Assert.Equal("2100+499101+41101+499111,2200+499201+41201=105.96", steps(4))
        Assert.Equal("2100+499101+41101+499111,2200+41202=110.94", steps(5))
        Assert.Equal("499101,499102,499111,499201,41202,499311", steps(6))
        Assert.Equal("=0.00", steps(7))
        Assert.Equal("100,200", MariaDb.Scalar("SELECT GROUP_CONCAT(p.ID ORDER BY p.ID) FROM CONTENT.VISITOR v JOIN CONTENT.VISITOR_SERVICEPLAN p ON p.VISITOR_TABLE_ID = v.VISITOR_ID WHERE v.ADDRESS1 = @p0", street))
    End Sub

    <Fact>
    Public Sub OptionNotOfferedIsReportedNotFound()
        Assert.Equal("Item Not Found TvOptionsExceeded,Item Not Found TvOptionsExceeded", Site.Run("OptionNotOffered", 118700))
        Assert.Equal("Item Not Found NotificationNotApplicable,Item Not Found NotificationNotApplicable", Site.Run("OptionNotOffered", 200100))
    End Sub

    <Fact>
    Public Sub ReceiverWhoseCompanionIsSelectedIsAdded()
        ' Plan 2500 (zip 62702): TV 1 takes the included receiver (499501) or a multi-room DVR (499502) with
        ' its second room equipment (499503) on TV 2; a receiver (499504) on TV 1 is shown as the included one.
        Dim tv1 As String = "2500+41501+499501+41502=44.99", dvr As String = "2500+41501+499502+41502+499503+41503=59.98"
        Assert.Equal(tv1, Site.Run("AddReceivers", 118700, "499501"))
        Assert.Equal(dvr, Site.Run("AddReceivers", 118700, "499502,499502"))
        Assert.Equal(dvr, Site.Run("AddReceivers", 118700, "499502@41502,499502@41502"))
        Assert.Equal(tv1, Site.Run("AddReceivers", 118700, "499501@41502,499504@41502"))
        Assert.Equal(tv1, Site.Run("AddReceivers", 200100, "499501@41502,499504@41502"))
    End Sub

    <Fact>
    Public Sub OptionPagesGetTheirXml()
        Assert.Equal("<ChooseOptions><Option id=""100"" /><Option id=""200"" /><Option id=""300"" /></ChooseOptions>|<BuildYourOwn><Service id=""100"" /><Service id=""200"" /><Service id=""300"" /></BuildYourOwn>|100,200,300", Site.Run("OptionPages"))
    End Sub

    <Fact>
    Public Sub OrderIsSubmittedScheduledConfirmedAndMailed()
        Dim email As String = Guid.NewGuid.ToString("N").Substring(0, 8) & "@mail.example"
        Dim steps() As String = CStr(Site.Run("Order", "1400", "Ann", email, "62701")).Split("|"c)
        Dim tomorrow As String = Date.Today.AddDays(1).ToString("yyyy-MM-dd")
        Assert.Equal({"True", "Type7 6", "True", "Type7=" & tomorrow & " 08:00", "Triple Play", "True", "=0.00"}, steps.Take(1).Concat(steps.Skip(2)))
        Dim number As String = steps(1).Split("="c)(1)
        Dim body As String = MailTo(email)
        Assert.Contains("Dear Ann Doe", body)
        Assert.Contains("Confirmation number: " & number & ". Installation: " & tomorrow & " 08:00", body)
        Assert.Contains("Monthly: $", body)
    End Sub

    <Fact>
    Public Sub PlanOrderedAloneIsScheduledByItsCategory()
        Dim steps() As String = CStr(Site.Run("Order", "2200", "Ann", "plan@mail.example", "62701")).Split("|"c)
        Assert.StartsWith(Category.HSD.ToString() & "=", steps(1))
        Assert.Equal("Internet=" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & " 08:00", steps(4))
    End Sub

    <Fact>
    Public Sub TvAndInternetOrderedTogetherAreScheduledInTheWindowsBothOffer()
        ' Their confirmations share one schedule (Type4): the install windows both plans are offered.
        Dim steps() As String = CStr(Site.Run("Order", "2100,2200", "Ann", "tvnet@mail.example", "62701")).Split("|"c)
        Dim both As String = ScheduleType.Type4.ToString()
        Assert.Equal({both & " 6", "True", both & "=" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & " 08:00"}, steps.Skip(2).Take(3))
    End Sub

    <Fact>
    Public Sub BundleOfOneCategoryAfterAPlanIsScheduledOnItsOwn()
        ' Bundle 1450 (zip 62702) is the Internet plan alone, so no combined type fits it: after the TV plan's
        ' confirmation its schedule has the default type (0), which books the bundle's own confirmation.
        Dim order() As String = CStr(Site.Run("Order", "2500,1450", "Ann", "saver@mail.example", "62702")).Split("|"c)
        Assert.Equal(ScheduleType.Type1.ToString() & " 6,0 6", order(2))
        Dim affiliate() As String = CStr(Site.Run("AffiliateOrder", "2500,1450", 200100, "saver@mail.example", "62702")).Split("|"c)
        Assert.Equal(Category.Cable.ToString() & " " & ScheduleType.Television.ToString() & ",Bundle 0", affiliate(2))
    End Sub

    <Fact>
    Public Sub OrderTheServiceRefusesIsNotConfirmed()
        ' The offers service refuses an order without the customer's name.
        Assert.Equal("False", Site.Run("Order", "1400", "", "x@mail.example", "62701"))
    End Sub

    <Fact>
    Public Sub AffiliateOrdersFromItsOwnCatalog()
        Dim tomorrow As String = Date.Today.AddDays(1).ToString("yyyy-MM-dd")
        Dim email As String = Guid.NewGuid.ToString("N").Substring(0, 8) & "@mail.example"
        Assert.Equal("2100,2200,2300,1400|True|Bundle Type7|Type7 6|True|Type7=" & tomorrow & " 08:00|Triple Play|=0.00", Site.Run("AffiliateOrder", "1400", 200100, email, "62701"))
        Dim body As String = MailTo(email)
        Assert.Contains("Dear Bob Doe", body)
        Assert.Contains("Installation: " & tomorrow & " 08:00", body)
    End Sub

    <Fact>
    Public Sub AffiliatePlansAreScheduledAloneAndTogether()
        Dim install As String = "=" & Date.Today.AddDays(1).ToString("yyyy-MM-dd") & " 08:00"
        Dim email As String = Guid.NewGuid.ToString("N").Substring(0, 8) & "@mail.example"
        Dim tv As String = ScheduleType.Television.ToString(), internet As String = ScheduleType.Internet.ToString(), both As String = ScheduleType.InternetAndTelevision.ToString()
        ' A cable plan alone: a TV install of its own.
        Assert.Equal(String.Join("|", "2100,2200,2300,1400", "True", Category.Cable.ToString() & " " & tv, tv & " 6", "True", tv & install, "Digital Cable", "=0.00"),
                     Site.Run("AffiliateOrder", "2100", 200100, "tv" & email, "62701"))
        ' TV and Internet: one schedule of the windows both are offered, an install for each, each in the mail.
        Assert.Equal(String.Join("|", "2100,2200,2300,1400", "True", Category.Cable.ToString() & " " & tv & "," & Category.HSD.ToString() & " " & internet, both & " 6", "True",
                                 tv & install & "," & internet & install, "Digital Cable,Internet", "=0.00"), Site.Run("AffiliateOrder", "2100,2200", 200100, email, "62701"))
        Dim body As String = MailTo(email)
        Assert.Contains("<td align=right>Digital Cable</td>", body)
        Assert.Contains("<td align=right>Internet</td>", body)
    End Sub

    ''' <summary>The body of the one mail the SMTP sink took for the address.</summary>
    Private Function MailTo(ByVal email As String) As String
        Dim mail As String = IO.Directory.GetFiles(Gateway.MailFolder).Select(Function(f) IO.File.ReadAllText(f)).Single(Function(t) t.Contains("To: " & email))
        Dim body As String = mail.Substring(mail.IndexOf(vbLf & vbLf)).Trim()
        Return If(mail.Contains("base64"), Text.Encoding.UTF8.GetString(Convert.FromBase64String(body)), body)
    End Function

End Class
