Imports DraviVio.CommonEntities.Library

''' <summary>What the site's shopping pages do with the catalog and order managers; run inside the
''' hosted site by Site.Run, each in a session of its own. Affiliate 118700 is the site itself.</summary>
Public Module CatalogOrderJobs

    ''' <summary>The visitor enters an address and is located there (Localize); a shopper's status lets
    ''' the catalog be queried.</summary>
    Private Sub Locate(ByVal street As String, ByVal zip As String, ByVal affiliate As Integer)
        AccountManager.Instance().Localize(street, "", zip, "", affiliate)
        Dim account As BLAccount = CType(AccountManager.Instance().GetAccount(), BLAccount)
        account.UserStatus = If(affiliate = 118700, Enumerations.UserStatus.AccountCreationFirstPass, Enumerations.UserStatus.QuerySelected)
        AccountManager.Instance().UpdateAccountObj(account)
    End Sub

    ''' <summary>The customer's details as the checkout page takes them.</summary>
    Private Sub Customer(ByVal firstName As String, ByVal email As String)
        Dim account As BLAccount = CType(AccountManager.Instance().GetAccount(), BLAccount)
        account.Person = New BLAccount.BLMember("", firstName, "", "Doe", "", New List(Of IAccount.IMember.IEmail) From {New BLAccount.BLMember.BLEMail(email, True)})
        account.Phone = "2175550100"
        AccountManager.Instance().UpdateAccountObj(account)
    End Sub

    ''' <summary>Each item of the cart with its selected options and choices, and the monthly total.</summary>
    Private Function Cart(ByVal c As ICart) As String
        Dim selected = Function(i As ICartItem) String.Concat(i.Children.Values.SelectMany(Function(f) f.Children.Values.Concat({f})).Where(Function(f) f.IsSelected).Select(Function(f) "+" & f.ID))
        Return String.Join(",", c.CartItems.Values.Select(Function(i) i.ID & selected(i))) & "=" & c.MonthlyTotal.ToString("0.00")
    End Function

    ''' <summary>Plans (with their options) and bundles (with their plans) offered at the address.</summary>
    Public Function Catalog(ByVal zip As String) As String
        Locate("1 Main St", zip, 118700)
        Dim c As ICatalog = CatalogManager.Instance().GetCatalog()
        If c Is Nothing Then Return Nothing
        Return String.Join("|", c.ServicePlans.Values.Concat(c.Bundles.Values).Select(Function(i) i.ID & " " & i.Name & ": " & String.Join(",", i.Children.Keys)))
    End Function

    ''' <summary>The plans of the bundle in a national account's catalog, built from the content lists.</summary>
    Public Function NationalBundle(ByVal bundle As String) As String
        Locate("1 Main St", "62701", 118700)
        Dim account As BLAccount = CType(AccountManager.Instance().GetAccount(), BLAccount)
        account.UserType = Enumerations.UserType.NationalAccount
        AccountManager.Instance().UpdateAccountObj(account)
        Return String.Join(",", CatalogManager.Instance().GetCatalog().Bundles(bundle).Children.Keys)
    End Function

    ''' <summary>The cart after each step of a visitor's editing.</summary>
    Public Function EditCart(ByVal street As String) As String
        Locate(street, "62701", 118700)
        Dim cm As CatalogManager = CatalogManager.Instance()
        Dim steps As New List(Of String)
        Dim notice As DraviVio.CommonEntities.Library.Common.Notify = Sub(n) Return
        cm.GetCatalog()
        cm.AddCartItem("2100", notice)
        steps.Add(Cart(cm.GetCatalog().Cart))
        cm.AddSubCartItemWithParent("499102", Nothing, notice)
        steps.Add(Cart(cm.GetCatalog().Cart))
        ' The business rules: HBO and Showtime do not go together.
        cm.AddSubCartItemWithParent("499101", Nothing, notice)
        steps.Add(Cart(cm.GetCatalog().Cart))
        cm.RemoveCartItem("2100", notice)
        steps.Add(Cart(cm.GetCatalog().Cart))
        cm.UndoRemove(notice)
        InternalCatalogManager.Instance().AddCartItem("2200", notice)
        cm.AddOption("499201")
        steps.Add(Cart(cm.GetCatalog().Cart))
        cm.RemoveOption("499201")
        cm.AddSubCartItem("41202", 3, notice)
        steps.Add(Cart(cm.GetCatalog().Cart))
        steps.Add(String.Join(",", cm.GetFeatures().Keys))
        cm.PersistShoppingcart()
        cm.ClearCatalog()
        steps.Add(Cart(cm.GetCatalog().Cart))
        Return String.Join("|", steps)
    End Function

    ''' <summary>The notices of a quantity and of a text entry for an ID that is no option, with a
    ''' plan in the cart, from the site's catalog or an affiliate's.</summary>
    Public Function OptionNotOffered(ByVal affiliate As Integer) As String
        Locate("1 Main St", "62701", affiliate)
        Dim notices As New List(Of String)
        Dim notice As DraviVio.CommonEntities.Library.Common.Notify = Sub(n) notices.Add(n.Source & " " & n.ResultCode.ToString())
        If affiliate = 118700 Then
            Dim cm As CatalogManager = CatalogManager.Instance()
            cm.GetCatalog()
            cm.AddCartItem("2100", notice)
            cm.AddSubCartItem("0", 1, notice)
            cm.AddSubCartItem("0", "text", notice)
        Else
            Dim am As AffliateCatalogManager = AffliateCatalogManager.Instance()
            am.GetCatalog()
            am.AddCartItem("2100", notice)
            am.AddSubCartItem("0", 1, notice)
            am.AddSubCartItem("0", "text", notice)
        End If
        Return String.Join(",", notices.Skip(1))
    End Function

    ''' <summary>The cart of the site (118700) or an affiliate after the receivers (comma-separated, each
    ''' choice@parent TV or a choice without one) are chosen for plan 2500 at zip 62702, with the site's
    ''' receiver map naming its TVs features and their choices.</summary>
    Public Function AddReceivers(ByVal affiliate As Integer, ByVal receivers As String) As String
        Dim app As System.Web.HttpApplicationState = System.Web.HttpContext.Current.Application, saved As Object = app("Receivers")
        app("Receivers") = New Dictionary(Of String, BLCommon.Receivers) From {{"41501", BLCommon.Receivers.TV_NUMBERS}, {"41502", BLCommon.Receivers.TV_1}, {"41503", BLCommon.Receivers.TV_2},
            {"499501", BLCommon.Receivers.INCLUDED}, {"499502", BLCommon.Receivers.DVR_MULTI}, {"499503", BLCommon.Receivers.EQUIP_2}, {"499504", BLCommon.Receivers.RECEIVER}}
        Try
            Locate("1 Main St", "62702", affiliate)
            Dim notice As DraviVio.CommonEntities.Library.Common.Notify = Sub(n) Return
            If affiliate = 118700 Then CatalogManager.Instance().GetCatalog() Else AffliateCatalogManager.Instance().GetCatalog()
            If affiliate = 118700 Then CatalogManager.Instance().AddCartItem("2500", notice) Else AffliateCatalogManager.Instance().AddCartItem("2500", notice)
            For Each receiver As String In receivers.Split(","c)
                Dim choice() As String = (receiver & "@").Split("@"c)
                Dim parent As String = If(choice(1) = "", Nothing, choice(1))
                If affiliate = 118700 Then CatalogManager.Instance().AddSubCartItemWithParent(choice(0), parent, notice) Else AffliateCatalogManager.Instance().AddSubCartItemWithParent(choice(0), parent, notice)
            Next
            Return Cart(If(affiliate = 118700, CatalogManager.Instance().GetCatalog(), AffliateCatalogManager.Instance().GetCatalog()).Cart)
        Finally
            app("Receivers") = saved
        End Try
    End Function

    Public Function OptionPages() As String
        Locate("1 Main St", "62701", 118700)
        Dim cm As CatalogManager = CatalogManager.Instance()
        Return cm.GetChooseOptionsXml() & "|" & cm.GetBuildYourOwnXml() & "|" & String.Join(",", cm.GetShowPriceList())
    End Function

    ''' <summary>Checkout of the items (comma-separated) at the zip: the order, its install schedules, the
    ''' confirmations, the confirmation mail and the third-party verification of the phone order.</summary>
    Public Function Order(ByVal items As String, ByVal firstName As String, ByVal email As String, ByVal zip As String) As String
        Locate("1 Main St", zip, 118700)
        Customer(firstName, email)
        CatalogManager.Instance().GetCatalog()
        For Each item As String In items.Split(","c)
            CatalogManager.Instance().AddCartItem(item, Sub(n) Return)
        Next
        Dim om As OrderManager = OrderManager.Instance()
        Dim steps As New List(Of String) From {CStr(om.SubmitOrder())}
        If om.GetOrderConfirmations() Is Nothing Then Return steps(0)
        steps.Add(String.Join(",", om.GetOrderConfirmations().Select(Function(c) c.Key.ToString() & "=" & c.Value.Confirmation.Number)))
        Dim schedule1 As IOrder.ISchedule = Nothing, schedule2 As IOrder.ISchedule = Nothing
        om.GetSchedule(schedule1, schedule2)
        steps.Add(schedule1.Type.ToString() & " " & schedule1.ScheduleWindow.Count & If(schedule2 Is Nothing, "", "," & schedule2.Type.ToString() & " " & schedule2.ScheduleWindow.Count))
        steps.Add(CStr(om.SubmitSchedules(schedule1.Type.ToString(), New List(Of String) From {schedule1.ScheduleWindow.Keys.First()}, Nothing, Nothing)))
        Dim appointments As Dictionary(Of Enumerations.ScheduleType, IOrder.IAppointment) = Nothing
        om.GetAppointments(appointments)
        steps.Add(String.Join(",", appointments.Select(Function(a) a.Key.ToString() & "=" & a.Value.InstallDate & " " & a.Value.StartTime)))
        Dim info As Dictionary(Of String, IConfirmation) = Nothing
        om.GetConfirmationInfo(info)
        steps.Add(String.Join(",", info.Keys))
        om.SendOrderConfirmationEmail()
        steps.Add(CStr(om.SendELOA("website", "secret", "ELOA", "1", "8005550100", "2175550100", "Jane", "Doe", "118700", "Site", "Web", "Y", "PIN", "1234", "Y", "Y", "Y", "Y", "New", "", {"2175550100"})))
        om.ClearShoppingCart()
        steps.Add(Cart(CatalogManager.Instance().GetCatalog().Cart))
        Return String.Join("|", steps)
    End Function

    ''' <summary>An affiliate's checkout of the items (comma-separated), as Order.</summary>
    Public Function AffiliateOrder(ByVal items As String, ByVal affiliate As Integer, ByVal email As String, ByVal zip As String) As String
        Locate("1 Main St", zip, affiliate)
        Customer("Bob", email)
        Dim catalog As ICatalog = AffliateCatalogManager.Instance().GetCatalog()
        Dim steps As New List(Of String) From {String.Join(",", catalog.ServicePlans.Keys.Concat(catalog.Bundles.Keys))}
        For Each item As String In items.Split(","c)
            AffliateCatalogManager.Instance().AddCartItem(item, Sub(n) Return)
        Next
        Dim om As AffiliateOrderManager = AffiliateOrderManager.Instance()
        steps.Add(CStr(om.SubmitOrder()))
        steps.Add(String.Join(",", om.GetOrderConfirmations().Select(Function(c) c.ConfirmationCategory.ToString() & " " & c.Schedules.Type.ToString())))
        Dim schedule1 As IAffiliateOrder.IAffiliateSchedule = Nothing, schedule2 As IAffiliateOrder.IAffiliateSchedule = Nothing
        om.GetSchedule(schedule1, schedule2)
        steps.Add(schedule1.Type.ToString() & " " & schedule1.ScheduleWindow.Count)
        steps.Add(CStr(om.SubmitSchedules(schedule1.Type.ToString(), New List(Of String) From {schedule1.ScheduleWindow.Keys.First()}, Nothing, Nothing)))
        Dim appointments As Dictionary(Of Enumerations.ScheduleType, IAffiliateOrder.IAffiliateAppointment) = Nothing
        om.GetAppointments(appointments)
        steps.Add(String.Join(",", appointments.Select(Function(a) a.Key.ToString() & "=" & a.Value.InstallDate & " " & a.Value.StartTime)))
        Dim info As Dictionary(Of String, IConfirmation) = Nothing
        om.GetConfirmationInfo(info)
        steps.Add(String.Join(",", info.Keys))
        om.SendOrderConfirmationEmail()
        om.ClearShoppingCart()
        steps.Add(Cart(AffliateCatalogManager.Instance().GetCatalog().Cart))
        Return String.Join("|", steps)
    End Function

End Module
