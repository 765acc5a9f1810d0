Imports DraviVio.CommonEntities.Library

''' <summary>What the site's shopping pages do with the catalog and order managers; run inside the
''' hosted site by Site.Run, each in a session of its own.</summary>
Public Module CatalogOrderJobs

    ''' <summary>The visitor enters an address outside the service areas of the billing systems and
    ''' starts an account (affiliate 118700 is the site itself).</summary>
    Private Sub Locate(ByVal zip As String, ByVal affiliate As Integer)
        AccountManager.Instance().Localize("1 Main St", "", zip, "", affiliate)
        Dim account As BLAccount = CType(AccountManager.Instance().GetAccount(), BLAccount)
        account.Address.Street1 = "1 Main St"
        account.Address.Zip = zip
        account.AffliateID = affiliate
        account.UserStatus = If(affiliate = 118700, Enumerations.UserStatus.AccountCreationFirstPass, Enumerations.UserStatus.QuerySelected)
        AccountManager.Instance().UpdateAccountObj(account)
    End Sub

    Public Function Catalog(ByVal zip As String) As String
        Locate(zip, 118700)
        Dim c As ICatalog
        Try
            c = CatalogManager.Instance().GetCatalog()
        Catch ex As Exception
            Return "DBGEX " & ex.ToString()
        End Try
        If c Is Nothing Then
            Dim a As BLAccount = CType(AccountManager.Instance().GetAccount(), BLAccount)
            Dim r As IRalmeTec = CType(Activator.GetObject(GetType(IRalmeTec), System.Web.HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)
            Dim resp = CType(r.QueryOffers(New EntityWELRAVIOServices.WELRAVIOQueryOffersRequest(BLCommon.ConvertBLAddressToGwyAddress(CType(a.Address, BLAddress)), Nothing, a.AffliateID)), EntityWELRAVIOServices.WELRAVIOQueryOffersResponse)
            Return "DBG " & a.UserStatus.ToString & " " & a.Address.Zip & " " & a.AffliateID & " " & resp.Exception & " " & resp.ExceptionMessage & " " & resp.ExceptionStackTrace
        End If
        Dim result As New List(Of String)
        For Each sp As ICartItem In c.ServicePlans.Values
            result.Add(sp.ID & ":" & sp.Name & ":" & sp.Category.ToString() & ":" & String.Join(",", sp.Children.Values.Select(Function(f) f.ID & "/" & f.Name)))
        Next
        For Each b As ICartItem In c.Bundles.Values
            result.Add(b.ID & ":" & b.Name & ":" & b.Category.ToString() & ":" & String.Join(",", b.Children.Keys))
        Next
        Return String.Join("|", result)
    End Function

    ''' <summary>The cart as a page shows it: items with their selected options, and the monthly total.</summary>
    Private Function Cart() As String
        Dim c As ICart = CatalogManager.Instance().GetCatalog().Cart
        Dim selected = Function(i As ICartItem) String.Concat(i.Children.Values.SelectMany(Function(f) f.Children.Values.Concat({f})).Where(Function(f) f.IsSelected).Select(Function(f) "+" & f.ID))
        Return String.Join(",", c.CartItems.Values.Select(Function(i) i.ID & selected(i))) & "=" & c.MonthlyTotal.ToString("0.00")
    End Function

    Public Function EditCart(ByVal zip As String) As String
        Locate(zip, 118700)
        Dim cm As CatalogManager = CatalogManager.Instance()
        Dim result As New List(Of String)
        Dim notice As DraviVio.CommonEntities.Library.Common.Notify = Sub(n) result.Add(If(n Is Nothing, "-", n.ResultCode.ToString()))
        cm.GetCatalog()
        Try
        cm.AddCartItem("2100", notice)
        result.Add(Cart())
        cm.AddSubCartItemWithParent("499102", Nothing, notice)
        result.Add(Cart())
        cm.AddSubCartItemWithParent("499101", Nothing, notice)
        result.Add(Cart())
        cm.RemoveCartItem("2100", notice)
        result.Add(Cart())
        cm.UndoRemove(notice)
        result.Add(Cart())
        cm.AddCartItem("2200", notice)
        cm.AddOption("499201")
        result.Add(Cart())
        cm.RemoveOption("499201")
        cm.AddSubCartItem("41202", 3, notice)
        result.Add(Cart())
        result.Add(String.Join(",", cm.GetFeatures().Keys))
        cm.PersistShoppingcart()
        cm.ClearCatalog()
        result.Add(Cart())
        Catch ex As Exception
            Return String.Join("|", result) & "DBGEX " & ex.ToString()
        End Try
        Return String.Join("|", result)
    End Function

    ''' <summary>The customer's details as the checkout page takes them.</summary>
    Private Sub Customer(ByVal firstName As String, ByVal email As String)
        Dim account As BLAccount = CType(AccountManager.Instance().GetAccount(), BLAccount)
        account.Person = New BLAccount.BLMember("", firstName, "", "Doe", "", New List(Of IAccount.IMember.IEmail) From {New BLAccount.BLMember.BLEMail(email, True)})
        account.Phone = "2125550100"
        AccountManager.Instance().UpdateAccountObj(account)
    End Sub

    Public Function Order(ByVal zip As String, ByVal item As String, ByVal firstName As String, ByVal email As String) As String
        Locate(zip, 118700)
        Customer(firstName, email)
        CatalogManager.Instance().GetCatalog()
        CatalogManager.Instance().AddCartItem(item, Sub(n) Return)
        Dim om As OrderManager = OrderManager.Instance()
        Dim result As New List(Of String)
        Try
        result.Add(CStr(om.SubmitOrder()))
        Dim confirmations = om.GetOrderConfirmations()
        If confirmations Is Nothing Then Return String.Join("|", result)
        result.Add(String.Join(",", confirmations.Select(Function(c) c.Key.ToString() & "=" & c.Value.Confirmation.Number)))
        Dim schedule1 As IOrder.ISchedule = Nothing, schedule2 As IOrder.ISchedule = Nothing
        om.GetSchedule(schedule1, schedule2)
        Dim window As String = schedule1.ScheduleWindow.Keys.First()
        result.Add(schedule1.Type.ToString() & ":" & schedule1.ScheduleWindow.Count)
        result.Add(CStr(om.SubmitSchedules(schedule1.Type.ToString(), New List(Of String) From {window}, Nothing, Nothing)))
        Dim appointments As Dictionary(Of Enumerations.ScheduleType, IOrder.IAppointment) = Nothing
        om.GetAppointments(appointments)
        result.Add(String.Join(",", appointments.Select(Function(a) a.Key.ToString() & "=" & a.Value.InstallDate)))
        Dim info As Dictionary(Of String, IConfirmation) = Nothing
        om.GetConfirmationInfo(info)
        result.Add(String.Join(",", info.Keys))
        om.SendOrderConfirmationEmail()
        om.ClearShoppingCart()
        result.Add(Cart())
        Catch ex As Exception
            Return String.Join("|", result) & "DBGEX " & ex.ToString()
        End Try
        Return String.Join("|", result)
    End Function

    Public Function AffiliateOrder(ByVal zip As String, ByVal item As String, ByVal affiliate As Integer) As String
        Locate(zip, affiliate)
        Customer("Bob", "bob@mail.example")
        Dim result As New List(Of String)
        Try
        Dim catalog As ICatalog = AffliateCatalogManager.Instance().GetCatalog()
        result.Add(String.Join(",", catalog.ServicePlans.Keys.Concat(catalog.Bundles.Keys)))
        AffliateCatalogManager.Instance().AddCartItem(item, Sub(n) Return)
        Dim om As AffiliateOrderManager = AffiliateOrderManager.Instance()
        result.Add(CStr(om.SubmitOrder()))
        Dim confirmation As IAffiliateOrder.IAffiliateOrderConfirmation = om.GetOrderConfirmations().Single()
        result.Add(confirmation.ConfirmationCategory.ToString() & "=" & confirmation.Confirmation.Number)
        Dim schedule1 As IAffiliateOrder.IAffiliateSchedule = confirmation.Schedules
        result.Add(schedule1.Type.ToString() & ":" & schedule1.ScheduleWindow.Count)
        result.Add(CStr(om.SubmitSchedules(schedule1.Type.ToString(), New List(Of String) From {schedule1.ScheduleWindow.Keys.First()}, Nothing, Nothing)))
        Dim appointments As Dictionary(Of Enumerations.ScheduleType, IAffiliateOrder.IAffiliateAppointment) = Nothing
        om.GetAppointments(appointments)
        result.Add(String.Join(",", appointments.Select(Function(a) a.Key.ToString() & "=" & a.Value.InstallDate)))
        Catch ex As Exception
            Return String.Join("|", result) & "DBGEX " & ex.ToString()
        End Try
        Return String.Join("|", result)
    End Function

End Module
