' Keeps one visitor's product catalog, cart, leaf-feature index, undo history and promotion codes
' between web requests, and edits the cart on request. GetCatalog loads the catalog from a remote
' offers service when the session has none. Each public override first restores state from the
' "AffiliateCatalogManager" session entry with PopulateLocalVariables. It then changes the cart
' and rebuilds a selection map with GetCartItemsWithcategory. After that it calls catalog.Refresh
' or RefreshFeature, updates availability and prices, and writes ValuesForSetSession back to the
' session. TV receiver slots use a role dictionary from application state, and each slot string is
' prefixed with its slot digit. The cart methods dereference catalog, so the session must already
' hold one, normally stored by GetCatalog.
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityWELRAVIOServices
Imports System.Web

Public Class BLAffliateCatalogManager
    Inherits AffliateCatalogClient
    Private _FTAID As String
    ''' <summary>
    ''' Catalog whose Cart is the visitor's current order; stored in the session under "catalog" and
    ''' read by nearly every method.
    ''' </summary>
    Private catalog As BLProductCatalog
    ''' <summary>
    ''' Index from feature ID to leaf feature, meaning one with no children. It is built once by
    ''' PopulateFeatureList and used by the sub-item methods to resolve an incoming itemID. Because
    ''' it stays Nothing until built, RefreshFeatureList treats Nothing as "nothing to refresh".
    ''' </summary>
    Private featureList As Dictionary(Of String, ISubCartItem)
    ''' <summary>
    ''' Snapshots of removed cart items and features, newest on top. UndoRemove pops from it.
    ''' ClearUnDoStack empties it after most additions unless an undo replay is running.
    ''' </summary>
    Private UndoStack As Stack(Of Items)
    ''' <summary>
    ''' Promotion codes keyed by themselves so each code is held once; the whole dictionary is sent
    ''' with a fresh offers query.
    ''' </summary>
    Private promoCode As Dictionary(Of String, String)
    ''' <summary>
    ''' Notification built by the current public call. UpdateTVOptions and UpdateSelectedChoices
    ''' call SetMessageResult on it, so a caller must assign it before reaching them or those
    ''' branches throw NullReferenceException.
    ''' </summary>
    Private _message As Notification
    ''' <summary>
    ''' True only while UndoRemove replays an entry; ClearUnDoStack checks it so a re-add during
    ''' replay does not wipe the remaining history.
    ''' </summary>
    Private _undoremove As Boolean = False
    ''' <summary>
    ''' Maps feature IDs to receiver roles such as TV_1 or HDTV_TIER. It is loaded from application
    ''' state on demand, may be Nothing, and is not part of the session snapshot.
    ''' </summary>
    Private receivers As Dictionary(Of String, BLCommon.Receivers)
    Private configdata_content As System.Xml.XmlNode
    Private configdata_ebs As System.Xml.XmlNode
    Private configdata_member As System.Xml.XmlNode
    Private configdata_welravio As System.Xml.XmlNode
    ''' <summary>
    ''' Copied from the account manager when a catalog is first fetched, then kept in the session
    ''' with the other state.
    ''' </summary>
    Friend CookieID As String


    ''' <summary>
    ''' Starts with every field empty; state normally arrives later from the session through
    ''' PopulateLocalVariables.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Rebuilds state from a dictionary shaped like ValuesForSetSession. Each key is optional, and
    ''' a missing key or a Nothing value leaves that field at its default. A value of the wrong type
    ''' makes the DirectCast throw InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal DictionaryOfVariables As Dictionary(Of String, Object))
        MyBase.New()
        If DictionaryOfVariables.ContainsKey("catalog") Then
            If DictionaryOfVariables("catalog") IsNot Nothing Then
                Me.catalog = DirectCast(DictionaryOfVariables("catalog"), BLProductCatalog)
            End If
        End If

        If DictionaryOfVariables.ContainsKey("featureList") Then
            If DictionaryOfVariables("featureList") IsNot Nothing Then
                Me.featureList = DirectCast(DictionaryOfVariables("featureList"), Dictionary(Of String, ISubCartItem))
            End If
        End If

        If DictionaryOfVariables.ContainsKey("UndoStack") Then
            If DictionaryOfVariables("UndoStack") IsNot Nothing Then
                Me.UndoStack = DirectCast(DictionaryOfVariables("UndoStack"), Stack(Of Items))
            End If
        End If
        If DictionaryOfVariables.ContainsKey("CookieID") Then
            If DictionaryOfVariables("CookieID") IsNot Nothing Then
                ' CookieID and promoCode are assigned straight from Object without a cast, which
                ' compiles only with Option Strict Off and converts at run time.
                Me.CookieID = DictionaryOfVariables("CookieID")
            End If
        End If
        If DictionaryOfVariables.ContainsKey("promoCode") Then
            If DictionaryOfVariables("promoCode") IsNot Nothing Then
                Me.promoCode = DictionaryOfVariables("promoCode")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the five persisted fields under the same keys the constructor reads, so the two form a
    ''' round trip. The dictionaries, stack and catalog are placed by reference, not cloned.
    ''' receivers, _message and the undo flag are left out.
    ''' </summary>
    Public ReadOnly Property ValuesForSetSession() As Dictionary(Of String, Object)
        Get
            Dim DictionaryOfVariables As New Dictionary(Of String, Object)

            DictionaryOfVariables.Add("catalog", Me.catalog)
            DictionaryOfVariables.Add("featureList", Me.featureList)
            DictionaryOfVariables.Add("UndoStack", Me.UndoStack)
            DictionaryOfVariables.Add("CookieID", Me.CookieID)
            DictionaryOfVariables.Add("promoCode", Me.promoCode)

            Return DictionaryOfVariables
        End Get
    End Property

    Friend Property ProductCatalog As BLProductCatalog
        Set(ByVal value As BLProductCatalog)
            Me.catalog = value
        End Set
        Get
            Return Me.catalog
        End Get
    End Property

    ''' <summary>
    ''' Shorthand for the cart as BLShoppingCart; it throws NullReferenceException when catalog is
    ''' Nothing.
    ''' </summary>
    Private ReadOnly Property sCart() As BLShoppingCart
        Get
            Return catalog.Cart
        End Get
    End Property

    ''' <summary>
    ''' Loads the session copy of this manager's state into the current instance. A Nothing
    ''' trackingID, or a missing session entry, leaves the current fields unchanged.
    ''' </summary>
    Protected Overrides Sub PopulateLocalVariables(ByVal trackingID As String)
        Try
            If trackingID IsNot Nothing Then
                Me.TrackingID = trackingID
                Dim dictionaryOfValues As Object
                dictionaryOfValues = Session("AffiliateCatalogManager")
                If dictionaryOfValues IsNot Nothing Then
                    ' Routes the session dictionary through the constructor and copies the result
                    ' field by field. A key missing from the session therefore sets that field to
                    ' Nothing here, even if the instance had a value.
                    Dim test As New BLAffliateCatalogManager(dictionaryOfValues)
                    Me.catalog = test.catalog
                    Me.featureList = test.featureList
                    Me.UndoStack = test.UndoStack
                    Me.CookieID = test.CookieID
                    Me.promoCode = test.promoCode
                End If
            End If

        Catch ex As Exception
            ' Logs the exception and rethrows it to the caller.
            BLCommon.LogException(ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns the catalog held in the session. If there is none, it queries the remote service and
    ''' builds the catalog, the auth questions and the feature index, then saves both manager
    ''' states. Service-reported failures return Nothing after logging, without writing the session.
    ''' Other failures are logged and thrown, with non-application exceptions wrapped as "Cannot get
    ''' Product Catalog".
    ''' </summary>
    Public Overrides Function GetCatalog(ByVal trackID As String) As ICatalog
        Try
            Dim gwyAddress As Address
            PopulateLocalVariables(trackID)
            If Me.catalog Is Nothing Then
                ' The account manager is rebuilt from its own session entry; its account supplies
                ' the address, affiliate and tracking IDs and the user status used below.
                Dim AccountMgr As BLAccountManager = New BLAccountManager(DirectCast(Me.Session("AccountManager"), Dictionary(Of String, Object)))
                ' Builds a .NET Remoting proxy from the URL held in application state; no remote
                ' call happens until a query method is invoked on it.
                Dim g2bclient As IRalmeTec = DirectCast(Activator.GetObject(GetType(IRalmeTec), HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)
                Dim account As BLAccount
                gwyAddress = BLCommon.ConvertBLAddressToGwyAddress(AccountMgr.account.Address)
                account = AccountMgr.account
                ' Only these three statuses fetch a catalog. For any other status catalog stays
                ' Nothing, both session entries are still written, and Nothing is returned.
                If account.UserStatus = Enumerations.UserStatus.QuerySelected OrElse account.UserStatus = Enumerations.UserStatus.Member OrElse account.UserStatus = Enumerations.UserStatus.SessionRestart Then

                    'For the New Customer
                    If account.AddressID Is Nothing OrElse account.AddressID = String.Empty Then
                        ' An account with no AddressID gets a fresh query by street address. One
                        ' that has an AddressID goes to the resubmit branch, which reuses the
                        ' earlier tracking and MSO IDs.
                        Dim welravioArg As New WELRAVIOQueryOffersRequest(gwyAddress, Nothing, account.AffliateID)
                        If Me.promoCode IsNot Nothing Then
                            welravioArg.PromotionCode = Me.promoCode
                        End If
                        Dim welravioResult As WELRAVIOQueryOffersResponse = g2bclient.QueryOffers(welravioArg)
                        If welravioResult IsNot Nothing Then
                            ' The response's Exception flag marks a failure reported by the
                            ' service; the address lines are logged and Nothing is returned before
                            ' any session write.
                            If welravioResult.Exception Then
                                BLCommon.LogException(New ApplicationException("Catalog Manager: Cannot retrive Catalog for Address : " & account.Address.Street1 & "," & account.Address.Street2 & "," & account.Address.Zip))
                                Return Nothing
                            End If
                            ' The new tracking and MSO IDs are set on the account before the
                            ' catalog check, so they are on the in-memory account even when no
                            ' catalog comes back. On that path the session is not saved.
                            account.TrackingID = welravioResult.TrackingID
                            account.MSOID = welravioResult.MSOID
                            If welravioResult.ProductCatalog Is Nothing Then
                                Return Nothing
                            End If
                            Me.catalog = New BLProductCatalog(welravioResult.ProductCatalog)
                            ' Auth questions are built only on the fresh-query path; a resubmit
                            ' leaves account.AuthQuestion as it was.
                            BuildGeneralQuestionList(welravioResult, account)
                        Else
                            BLCommon.LogException(New ApplicationException("Cannot retrive Catalog for Address : " & account.Address.Street1 & "," & account.Address.Street2 & "," & account.Address.Zip))
                            Return Nothing
                        End If
                    Else
                        Dim welravioArg As New WELRAVIOQueryOffersResubmitRequest(account.TrackingID, account.MSOID, account.AddressID, account.AffliateID)
                        Dim welravioResult As WELRAVIOQueryOffersResubmitResponse = g2bclient.QueryOffersResubmit(welravioArg)
                        If welravioResult IsNot Nothing Then
                            If welravioResult.Exception Then
                                BLCommon.LogException(New ApplicationException("Cannot retrive Catalog for Address : " & account.Address.Street1 & "," & account.Address.Street2 & "," & account.Address.Zip))
                                Return Nothing
                            End If
                            If welravioResult.ProductCatalog IsNot Nothing Then
                                Me.catalog = New BLProductCatalog(welravioResult.ProductCatalog)
                            Else
                                Return Nothing
                            End If
                        Else
                            BLCommon.LogException(New ApplicationException("Cannot retrive Catalog for Address : " & account.Address.Street1 & "," & account.Address.Street2 & "," & account.Address.Zip))
                            Return Nothing
                        End If
                    End If
                    ' PopulateFeatureList builds the index only when featureList is Nothing, so an
                    ' index restored from the session is kept as it is.
                    PopulateFeatureList()
                    Me.CookieID = AccountMgr.CookieID
                End If
                ' Both entries are saved together so the next request sees the catalog and the
                ' account's new tracking and MSO IDs.
                SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
                SetSession("AccountManager", AccountMgr.ValuesForSetSession)
            End If

            Return Me.catalog
        Catch ex As ApplicationException
            BLCommon.LogException(ex)
            Throw ex
        Catch ex As Exception
            Dim ape As New ApplicationException("Cannot get Product Catalog", ex)
            BLCommon.LogException(ape)
            Throw ape
        End Try
    End Function

    ''' <summary>
    ''' Flattens the service's auth-field definitions into account.AuthQuestion, keyed by
    ''' QuestionID. A key that is already present is skipped, so the first definition wins. Because
    ''' the new-customer list is processed first, its question takes precedence over an
    ''' existing-customer question with the same ID. A Nothing CustomerAuthFieldDefinition throws
    ''' NullReferenceException.
    ''' </summary>
    Private Sub BuildGeneralQuestionList(ByVal providerResponse As WELRAVIOQueryOffersResponse, ByVal account As BLAccount)
        If providerResponse.CustomerAuthFieldDefinition.NewCustomer IsNot Nothing Then ' use for new customer Questions
            ' Replaces the account's question dictionary, so earlier questions and any answers
            ' stored in them are discarded whenever new-customer definitions arrive.
            account.AuthQuestion = New Dictionary(Of String, IAccount.IAuthQuestion)
            For k As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.NewCustomer.Count - 1
                If providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth IsNot Nothing Then
                    For j As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth.Count - 1
                        Dim question As New BLG2BAuthQuestion
                        question.CustomerType = DraviVio.CommonEntities.Library.CustomerType.NewCustomer
                        question.QuestionID = providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth(j).authFieldID
                        question.IsBoolean = providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth(j).booleanField
                        question.QuestionDescription = providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth(j).description
                        question.MaxLen = providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth(j).maxLen
                        If providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth(j).name IsNot Nothing Then
                            ' Names are normalised by trimming and upper-casing, so " zip code "
                            ' becomes "ZIP CODE"; a Nothing name leaves QuestionName unset.
                            question.QuestionName = providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth(j).name.Trim.ToUpper
                        End If
                        question.AuthQuestionType = eAuthQuestionType.Custom
                        question.IsMasked = providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).CustomAuth(j).privateField
                        If question.QuestionID IsNot Nothing Then
                            ' A question whose ID trims to "300" is pre-answered "true" for a
                            ' Member; for any other status it is left for the user to answer.
                            If question.QuestionID.Trim = "300" Then
                                If account.UserStatus = Enumerations.UserStatus.Member Then
                                    question.UserResponded = True
                                    question.AnswerFromUser = "true"
                                End If
                            End If
                        End If
                        ' The QuestionID is used as the key; a Nothing ID makes ContainsKey throw
                        ' ArgumentNullException, which GetCatalog wraps.
                        If Not account.AuthQuestion.ContainsKey(question.QuestionID) Then
                            account.AuthQuestion.Add(question.QuestionID, question)
                        End If
                    Next
                End If
                If providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).StandardAuth IsNot Nothing Then
                    For j As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).StandardAuth.Count - 1
                        Dim question As New BLG2BAuthQuestion
                        ' Standard entries carry only a value: its ToString is the ID, and its
                        ' trimmed upper-case form is the name, so " abc " gives ID " abc " and
                        ' name "ABC". CustomerType is left unset.
                        question.QuestionID = providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).StandardAuth(j).ToString
                        question.QuestionName = providerResponse.CustomerAuthFieldDefinition.NewCustomer(k).StandardAuth(j).ToString.Trim.ToUpper
                        question.AuthQuestionType = eAuthQuestionType.Standard
                        If Not account.AuthQuestion.ContainsKey(question.QuestionID) Then
                            account.AuthQuestion.Add(question.QuestionID, question)
                        End If
                    Next
                End If
            Next
        End If


        ' The existing-customer section adds to the dictionary the new-customer section created;
        ' it creates one only when there were no new-customer definitions.
        If providerResponse.CustomerAuthFieldDefinition.ExistingCustomer IsNot Nothing Then
            If account.AuthQuestion Is Nothing Then
                account.AuthQuestion = New Dictionary(Of String, IAccount.IAuthQuestion)
            End If
            For k As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.ExistingCustomer.Count - 1
                If providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth IsNot Nothing Then
                    For j As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth.Count - 1
                        Dim question As New BLG2BAuthQuestion
                        question.CustomerType = DraviVio.CommonEntities.Library.CustomerType.ExistingCustomer
                        question.QuestionID = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth(j).authFieldID
                        question.IsBoolean = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth(j).booleanField
                        question.QuestionDescription = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth(j).description
                        question.MaxLen = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth(j).maxLen
                        If providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth(j).name IsNot Nothing Then
                            If providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth(j).name IsNot Nothing Then
                                question.QuestionName = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth(j).name.Trim.ToUpper
                            End If
                        End If
                        question.AuthQuestionType = eAuthQuestionType.Custom
                        question.IsMasked = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).CustomAuth(j).privateField
                        If question.QuestionID IsNot Nothing Then
                            If question.QuestionID.Trim = "300" Then
                                If account.UserStatus = Enumerations.UserStatus.Member Then
                                    question.UserResponded = True
                                    question.AnswerFromUser = "true"
                                End If
                            End If
                        End If
                        If Not account.AuthQuestion.ContainsKey(question.QuestionID) Then
                            account.AuthQuestion.Add(question.QuestionID, question)
                        End If
                    Next
                End If
                If providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).StandardAuth IsNot Nothing Then
                    For j As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).StandardAuth.Count - 1
                        Dim question As New BLG2BAuthQuestion
                        question.QuestionID = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).StandardAuth(j).ToString
                        question.QuestionName = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(k).StandardAuth(j).ToString.Trim.ToUpper
                        question.AuthQuestionType = eAuthQuestionType.Standard
                        If Not account.AuthQuestion.ContainsKey(question.QuestionID) Then
                            account.AuthQuestion.Add(question.QuestionID, question)
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the leaf-feature index from every service plan in the catalog. Each feature and each
    ''' of its direct children goes through AddToFeatureList, which keeps only leaves. A feature
    ''' with children is therefore skipped while its children are indexed, and deeper levels are not
    ''' visited. The finished index is saved to the session at once.
    ''' </summary>
    Private Sub PopulateFeatureList(Optional ByVal providerFactory As String = Nothing)
        Try
            If Me.featureList Is Nothing Then
                Me.featureList = New Dictionary(Of String, ISubCartItem)
                For Each sp As BLServicePlan In Me.catalog.ServicePlans.Values
                    For Each choice As ISubCartItem In sp.Features.Values
                        AddToFeatureList(choice)
                        For Each child As ISubCartItem In choice.Children.Values
                            AddToFeatureList(child)
                        Next
                    Next
                Next
                SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
            End If
        Catch ex As Exception
            ' Throw without an argument keeps the original stack trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Maps three gateway categories one to one; every other value, including any new one, falls
    ''' through to PhoneHomeServices.
    ''' </summary>
    Private Function GetFeatureCategory(ByVal c As Enumerations.GWYCategory) As Enumerations.FeatureCategory
        Select Case c
            Case Enumerations.GWYCategory.DVR
                Return Enumerations.FeatureCategory.DVR
            Case Enumerations.GWYCategory.HBO
                Return Enumerations.FeatureCategory.HBO
            Case Enumerations.GWYCategory.Internet
                Return Enumerations.FeatureCategory.Internet
            Case Else
                Return Enumerations.FeatureCategory.PhoneHomeServices
        End Select
    End Function

    ''' <summary>
    ''' Empties the cart and then recomputes feature availability against the empty cart. Failures
    ''' are logged as Severe and wrapped as "Cannot Clear cart".
    ''' </summary>
    Friend Sub ClearShoppingCart(ByVal trackingID As String)
        Try
            catalog.ClearCart()
            RefreshFeatureList()
        Catch ex As Exception
            Dim ape As New ApplicationException("Cannot Clear cart", ex)
            BLCommon.LogException(ape, Enumerations.ExceptionSeverity.Severe)
            Throw ape
        End Try
    End Sub

    ''' <summary>
    ''' Adds a bundle or service plan by ID. Bundles are checked first, so an ID present in both
    ''' lists is treated as a bundle. When the ID matches neither, nothing is added, yet the undo
    ''' stack is still cleared and the session saved. The returned _message is then whatever the
    ''' instance last held, possibly Nothing.
    ''' </summary>
    Public Overrides Function AddCartItem(ByVal trackID As String, ByVal itemID As String) As INotification
        Try
            PopulateLocalVariables(trackID)
            ' A submitted cart is emptied and its submitted flag reset, so an addition after
            ' checkout starts a new order.
            If catalog.Cart.Submitted Then
                ClearShoppingCart(trackID)
                DirectCast(catalog.Cart, BLShoppingCart).OrderSubmitted = False
            End If
            If catalog.Bundles.ContainsKey(itemID) Then
                Dim item As ICartItem = catalog.Bundles(itemID)
                _message = New Notification(Enumerations.NotificationAction.Add, item.Name, Enumerations.NotificationCode.ItemAddedIntoCart)
                AddItemToCart(item)
            ElseIf catalog.ServicePlans.ContainsKey(itemID) Then
                Dim item As ICartItem = catalog.ServicePlans(itemID)
                _message = New Notification(Enumerations.NotificationAction.Add, item.Name, Enumerations.NotificationCode.ItemAddedIntoCart)
                AddItemToCart(item)
            End If
            ' Adding a top-level item ends the undo history, since the saved snapshots no longer
            ' match the cart.
            ClearUnDoStack()
            RefreshFeatureList()
            ' Prices are recalculated after the catalog refresh so they reflect the new
            ' selections.
            sCart.UpdateCartItemsPrice()
            SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
            Return _message
        Catch ex As ApplicationException
            BLCommon.LogException(ex)
            Throw
        Catch ex As Exception
            Dim ape As New ApplicationException("Cannot add item to cart", ex)
            BLCommon.LogException(ape)
            Throw ape
        End Try
    End Function

    ''' <summary>
    ''' Builds a selection map from the current cart, or uses the one given. It then makes sure the
    ''' item's own ID is in the map and adds the item to the cart. Last, it refreshes the catalog
    ''' with the map. With cart plan "A" selected, adding bundle "B" gives the map {"A", "B"}.
    ''' </summary>
    Private Sub AddItemToCart(ByVal item As ICartItem, Optional ByVal userSelectionList As Dictionary(Of String, CartSelections) = Nothing, Optional ByVal doDynamicBundle As Boolean = True)
        Dim ht As Dictionary(Of String, CartSelections)
        If userSelectionList Is Nothing Then
            ht = GetCartItemsWithcategory()
        Else
            ht = userSelectionList
        End If
        If Not ht.ContainsKey(item.ID) Then
            ' CartSelections is a structure, so ci needs no New and goes into the map as a copy.
            Dim ci As CartSelections
            ci.Category = item.Category
            ' The item is recorded as ServicePlan even when it is a bundle; that is the type the
            ' refresh sees for it.
            ci.FeatureType = Enumerations.FeatureType.ServicePlan
            ht.Add(item.ID, ci)
        End If
        sCart.AddCartItem(item)
        catalog.Refresh(item, False, True, ht)
    End Sub
    ''' <summary>
    ''' Adds a feature choice under a parent feature. answer = True sends it down the receiver-slot
    ''' path (AddSubItemToCart and UpdateTVOptions); False sends it to the checkout path (FindOption
    ''' and UpdateSelectedChoices). The item must be in featureList, otherwise Nothing is returned.
    ''' </summary>
    Public Overrides Function AddSubCartItemWithParent(ByVal trackID As String, ByVal itemID As String, ByVal ParentID As String) As INotification
        Dim answer As Boolean = False
        ' Receiver roles are loaded from application state the first time; if the application
        ' holds none the field stays Nothing and ContainsKey below throws, which the generic Catch
        ' wraps.
        If Me.receivers Is Nothing Then
            Me.receivers = GenerateReceivers()
        End If
        Try
            If ParentID Is Nothing Then
                answer = False
            ElseIf receivers.ContainsKey(ParentID) = False Then
                answer = False
            Else
                ' Parents with role DVR_1 or HD_1, and items with the service or tier roles
                ' listed, take the checkout path; any other known parent with a role-mapped item
                ' takes the slot path.
                Select Case receivers(ParentID)
                    Case BLCommon.Receivers.DVR_1, BLCommon.Receivers.HD_1
                        answer = False
                    Case Else
                        ' itemID must also be a key in receivers. An unmapped item throws
                        ' KeyNotFoundException, which the generic Catch turns into "Cannot add
                        ' feature to Cart".
                        Select Case receivers(itemID)
                            Case BLCommon.Receivers.HDTV_TIER, BLCommon.Receivers.TV_NUMBERS, BLCommon.Receivers.DVR_SERVICE, BLCommon.Receivers.HDTV_SERVICE
                                answer = False
                            Case Else
                                answer = True
                        End Select
                End Select
            End If
            If answer = False Then
                PopulateLocalVariables(trackID)
                ' Only the checkout path resets a submitted cart before adding.
                If catalog.Cart.Submitted Then
                    ClearShoppingCart(trackID)
                    DirectCast(catalog.Cart, BLShoppingCart).OrderSubmitted = False
                End If
                Dim insertedItem As ISubCartItem = Nothing
                If Me.featureList.TryGetValue(itemID, insertedItem) Then
                    _message = New Notification(Enumerations.NotificationAction.Add, insertedItem.Name, Enumerations.NotificationCode.ItemAddedIntoCart)
                    ' With a Nothing ParentID the notification is returned but nothing is added to
                    ' the cart.
                    If Not ParentID Is Nothing Then
                        AddSubItemToCart_Checkout(insertedItem)
                    End If
                    Return _message
                End If
            Else
                PopulateLocalVariables(trackID)
                Dim insertedItem As ISubCartItem = Nothing
                If Me.featureList.TryGetValue(itemID, insertedItem) Then
                    _message = New Notification(Enumerations.NotificationAction.Add, insertedItem.Name, Enumerations.NotificationCode.ItemAddedIntoCart)
                    AddSubItemToCart(insertedItem, ParentID)
                    Return _message
                End If
            End If
        Catch ex As ApplicationException
            BLCommon.LogException(ex)
            Throw ex
        Catch ex As Exception
            ' The new exception does not carry the original as its inner exception, so only this
            ' message is logged.
            Dim ape As New ApplicationException("Cannot add feature to Cart")
            BLCommon.LogException(ape)
            Throw ape
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds a choice under the service plan in the cart that shares its category. It records the
    ''' choice in the selection map and adds it to the parent feature's SelectedChoices through
    ''' FindOption and UpdateSelectedChoices. Then it refreshes the plan, availability and prices,
    ''' clears the undo history and saves the session. A Nothing item does nothing.
    ''' </summary>
    Private Sub AddSubItemToCart_Checkout(ByVal item As ISubCartItem)
        If item IsNot Nothing Then
            Dim ht As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If ht Is Nothing Then
                ht = New Dictionary(Of String, CartSelections)
            End If
            Dim ci As CartSelections
            ci.Category = item.Category
            ci.FeatureType = item.FeatureType
            If Not ht.ContainsKey(item.ID) Then
                ht.Add(item.ID, ci)
            End If
            Dim sp As BLServicePlan
            ' The plan is found by category. Exit For inside the bundle branch leaves only the
            ' inner loop, so the scan goes on and a later match replaces sp. A standalone plan
            ' that matches stops the scan.
            For Each st As ICartItem In Me.catalog.Cart.CartItems.Values
                If st.Type = Enumerations.ItemType.Bundle Then
                    For Each serviceplan As ISubCartItem In st.Children.Values
                        If serviceplan.Category = item.Category Then
                            sp = DirectCast(serviceplan, BLServicePlan)
                            Exit For
                        End If
                    Next
                Else
                    If st.Category = item.Category Then
                        sp = DirectCast(st, BLServicePlan)
                        Exit For
                    End If
                End If
            Next
            ' FindOption returns the feature that lists the item as a child; when the item is a
            ' top-level feature or is not found, no choice list is updated.
            Dim bf As BLFeature = FindOption(sp.ID, item.ID)
            If bf IsNot Nothing Then
                Dim s As String = Me.UpdateSelectedChoices(bf, item.ID, True, ht, sp)
                ' The entry is read out, changed and written back because a structure in a
                ' Dictionary cannot be changed in place.
                ci = ht(item.ID)
                ci.FeatureType = Enumerations.FeatureType.Feature
                ht(item.ID) = ci
                If s IsNot Nothing Then
                    ht.Add(s, ci)
                End If
            End If
            ' The refresh runs for the whole plan with the updated map whether or not a parent
            ' feature was found.
            Me.catalog.Refresh(sp, False, True, ht)
            RefreshFeatureList()
            sCart.UpdateCartItemsPrice()
            ClearUnDoStack()
            SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
        End If
    End Sub

    ''' <summary>
    ''' Adds a TV receiver choice by rewriting the plan's slot list. The plan is chosen by category
    ''' as in the checkout path. If that plan has no TV_NUMBERS feature, the method returns with the
    ''' map built but nothing applied.
    ''' </summary>
    Private Sub AddSubItemToCart(ByVal item As ISubCartItem, ByVal parentID As String)
        If item IsNot Nothing Then
            Dim ht As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If ht Is Nothing Then
                ht = New Dictionary(Of String, CartSelections)
            End If
            Dim ci As CartSelections
            ci.Category = item.Category
            ci.FeatureType = item.FeatureType
            If Not ht.ContainsKey(item.ID) Then
                ht.Add(item.ID, ci)
            End If

            Dim sp As BLServicePlan
            For Each st As ICartItem In Me.catalog.Cart.CartItems.Values
                If st.Type = Enumerations.ItemType.Bundle Then
                    For Each serviceplan As ISubCartItem In st.Children.Values
                        If serviceplan.Category = item.Category Then
                            sp = DirectCast(serviceplan, BLServicePlan)
                            Exit For
                        End If
                    Next
                Else
                    If st.Category = item.Category Then
                        sp = DirectCast(st, BLServicePlan)
                        Exit For
                    End If
                End If
            Next
            Dim ready As ISubCartItem
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, Me.receivers), ready) Then
                Dim parenttv As BLFeature = DirectCast(ready, BLFeature)
                ' The slot list passed is the TV_NUMBERS feature's own SelectedChoices.
                ' UpdateTVOptions edits it, and then clears and refills that same list with its
                ' normalized slots. The returned value is a receiver key swapped in for slot 1 or
                ' 2, or Nothing.
                Dim s As String = Me.UpdateTVOptions(sp, Me.receivers, parenttv.SelectedChoices, parentID, item.ID)
                ci = ht(item.ID)
                ci.FeatureType = Enumerations.FeatureType.Feature
                ht(item.ID) = ci
                ' A swapped key is added once, with the same category and Feature type as the
                ' choice that caused it.
                If s IsNot Nothing AndAlso Not ht.ContainsKey(s) Then
                    ht.Add(s, ci)
                End If
                ' When any slot is filled, the TV_NUMBERS feature itself goes into the map so the
                ' refresh treats it as selected.
                If parenttv.SelectedChoices.Count > 0 Then
                    Dim cisub As CartSelections
                    cisub.Category = parenttv.Category
                    cisub.FeatureType = parenttv.FeatureType
                    If Not ht.ContainsKey(parenttv.ID) Then
                        ht.Add(parenttv.ID, cisub)
                    End If
                End If
                Me.catalog.Refresh(sp, False, True, ht)
                RefreshFeatureList()
                sCart.UpdateCartItemsPrice()
                ClearUnDoStack()
                SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
            Else
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records a promotion code once, using the code as both key and value. A Nothing code throws
    ''' ArgumentNullException. The code reaches the session only at the next SetSession, and it is
    ''' sent only with a fresh offers query.
    ''' </summary>
    Public Sub PopulatePromoCodes(ByVal pc As String)
        If Me.promoCode Is Nothing Then
            Me.promoCode = New Dictionary(Of String, String)
        End If
        If Me.promoCode.ContainsKey(pc) = False Then
            Me.promoCode.Add(pc, pc)
        End If
    End Sub

    ''' <summary>
    ''' Adds service choices to the plan feature with ID "410007". HDTV_SERVICE is added when the
    ''' HDTV tier has any selection or any TV slot matches IsHDTV, and DVR_SERVICE is added when any
    ''' slot matches IsDVR. The method only adds choices and never removes them. If the plan lacks
    ''' that feature, nothing changes.
    ''' </summary>
    Private Function UpdateHDTV_DVR_Service(ByRef sp As BLServicePlan) As Boolean
        Try
            Dim DVR_ID As String = "410007"
            Dim TV_NUMID As String = BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, Me.receivers)
            Dim HDTV_TIER_KEY As String = BLCommon.GetKey(BLCommon.Receivers.HDTV_TIER, Me.receivers)
            Dim ready As ISubCartItem
            If sp.Features.TryGetValue(DVR_ID, ready) Then
                Dim bf As BLFeature = DirectCast(ready, BLFeature)
                Dim ready1 As ISubCartItem
                If sp.Features.TryGetValue(HDTV_TIER_KEY, ready1) Then
                    Dim bf1 As BLFeature = DirectCast(ready1, BLFeature)
                    If bf1.SelectedChoices.Count > 0 Then
                        'ItAdds HDTV Service To DVR If HDTV Tier is NOT EMPTY
                        If bf.SelectedChoices.Contains(BLCommon.GetKey(BLCommon.Receivers.HDTV_SERVICE, Me.receivers)) = False Then
                            bf.SelectedChoices.Add(BLCommon.GetKey(BLCommon.Receivers.HDTV_SERVICE, Me.receivers))
                        End If
                    End If
                End If
                Dim ready2 As ISubCartItem
                If sp.Features.TryGetValue(TV_NUMID, ready2) Then
                    Dim bf2 As BLFeature = DirectCast(ready2, BLFeature)
                    If bf2.SelectedChoices.Count > 0 Then
                        ' The slot strings carry a one-digit prefix such as "2", so the predicates
                        ' test for the key anywhere in the string rather than for equality.
                        If bf2.SelectedChoices.Exists(AddressOf IsHDTV) Then
                            If bf.SelectedChoices.Contains(BLCommon.GetKey(BLCommon.Receivers.HDTV_SERVICE, Me.receivers)) = False Then
                                bf.SelectedChoices.Add(BLCommon.GetKey(BLCommon.Receivers.HDTV_SERVICE, Me.receivers))
                            End If
                        End If
                        If bf2.SelectedChoices.Exists(AddressOf IsDVR) Then
                            If bf.SelectedChoices.Contains(BLCommon.GetKey(BLCommon.Receivers.DVR_SERVICE, Me.receivers)) = False Then
                                bf.SelectedChoices.Add(BLCommon.GetKey(BLCommon.Receivers.DVR_SERVICE, Me.receivers))
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' InStr returns the 1-based position of the key, or 0 when it is absent. If the HD key were
    ''' "K", slot "3K" gives 2 and matches, while "3Q" gives 0. Any string that merely contains the
    ''' key also matches. Errors, including a missing receivers map, return False.
    ''' </summary>
    Private Function IsHDTV(ByVal s As String) As Boolean
        Try
            If InStr(s, BLCommon.GetKey(BLCommon.Receivers.HD, Me.receivers)) > 0 Or _
                InStr(s, BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, Me.receivers)) > 0 _
            Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' HD_1 is counted as a DVR receiver here along with the two DVR keys; errors return False.
    ''' </summary>
    Private Function IsDVR(ByVal s As String) As Boolean
        Try
            If InStr(s, BLCommon.GetKey(BLCommon.Receivers.DVR_1, Me.receivers)) > 0 Or _
                InStr(s, BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, Me.receivers)) > 0 Or _
                InStr(s, BLCommon.GetKey(BLCommon.Receivers.HD_1, Me.receivers)) > 0 _
            Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the role dictionary held in application state, or Nothing when none is loaded. The
    ''' instance returned is the same one every request sees, so this class only reads it.
    ''' </summary>
    Private Function GenerateReceivers() As Dictionary(Of String, BLCommon.Receivers)
        Try
            If HttpContext.Current.Application("Receivers") IsNot Nothing Then
                Return DirectCast(HttpContext.Current.Application("Receivers"), Dictionary(Of String, BLCommon.Receivers))
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Works in two phases. The first edits the slot list for the chosen parent slot; each entry is
    ''' the slot digit followed by the choice key. The second rewrites each TV_n feature's choices
    ''' from the list, swaps the RECEIVER and INCLUDED keys for slots 1 and 2, and copies the
    ''' normalized list and its count into TV_NUMBERS. For an empty list, a TV_1 parent and choice
    ''' "X", the list becomes ["1X"], TV_1 gets "X", and TV_NUMBERS gets ["1X"] with quantity 1.
    ''' </summary>
    Private Function UpdateTVOptions(ByRef sp As BLServicePlan, ByVal dict As Dictionary(Of String, BLCommon.Receivers), ByRef selections As List(Of String), Optional ByVal ParentID As String = Nothing, Optional ByVal choiceID As String = Nothing) As String
        Try
            Dim updatedkey As String
            Dim tvList As New List(Of String)
            If Not ParentID Is Nothing Then
                ' ParentID must be a key in dict or this throws KeyNotFoundException; a ParentID
                ' with another role skips straight to the rewrite phase.
                Select Case dict(ParentID)
                    Case BLCommon.Receivers.TV_1
                        If selections.Count = 0 Then
                            selections.Add("1" & choiceID)
                        ElseIf selections.Count > 1 AndAlso (selections(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, dict) Or selections(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, dict)) Then
                            'TV1 had either of the Service ID, then current selection is treated as TV2                                
                            selections(0) = "1" & choiceID
                            ' Example: ["1M","2Y"] where M is the DVR_MULTI key, then choosing "X"
                            ' for TV 1 leaves ["1X"].
                            selections.RemoveAt(1)
                        Else
                            selections(0) = "1" & choiceID
                        End If
                    Case BLCommon.Receivers.TV_2
                        ' TV 2 is refused while slot 1 holds a multi-room key and a second slot
                        ' exists. The message is set to not-applicable and Nothing is returned, so
                        ' no feature is rewritten.
                        If selections.Count > 1 AndAlso (selections(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, dict) Or selections(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, dict)) Then
                            _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.NotificationNotApplicable, Enumerations.NotificationSeverity.IsMessage)
                            Return Nothing
                        End If
                        ' With an empty list the Else writes index 1 and throws
                        ' ArgumentOutOfRangeException.
                        If selections.Count = 1 Then
                            selections.Add("2" & choiceID)
                        Else
                            selections(1) = "2" & choiceID
                        End If
                    Case BLCommon.Receivers.TV_3
                        ' TV 3 is appended only when exactly two slots exist. With more slots,
                        ' index 2 is overwritten. With fewer, nothing changes.
                        If selections.Count = 2 Then
                            selections.Add("3" & choiceID)
                        ElseIf selections.Count > 2 Then
                            selections(2) = "3" & choiceID
                        Else
                            _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.NotificationNotApplicable, Enumerations.NotificationSeverity.IsMessage)
                            Return Nothing
                        End If
                    Case BLCommon.Receivers.TV_4
                        ' TV 4 is appended only when exactly three slots exist; with more it
                        ' overwrites index 3, with fewer the assignment throws
                        ' ArgumentOutOfRangeException.
                        If selections.Count = 3 Then
                            selections.Add("4" & choiceID)
                        Else
                            selections(3) = "4" & choiceID
                        End If
                End Select
            End If

            Dim ready As ISubCartItem
            ' Right(s, Length - 1) strips the slot digit, so "1X" yields "X". On slot 1 the
            ' RECEIVER key is stored as INCLUDED and that key becomes the return value; any other
            ' key is copied unchanged.
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_1, dict), ready) Then
                Dim parenttv As BLFeature = DirectCast(ready, BLFeature)
                ' Every TV_n feature is cleared before refilling, so a slot beyond the list's
                ' length ends with no choices.
                parenttv.SelectedChoices.Clear()
                If selections.Count > 0 Then
                    Dim key As String = Microsoft.VisualBasic.Right(selections(0), selections(0).Length - 1)
                    If key = BLCommon.GetKey(BLCommon.Receivers.RECEIVER, dict) Then
                        updatedkey = BLCommon.GetKey(BLCommon.Receivers.INCLUDED, dict)
                        parenttv.SelectedChoices.Add(updatedkey)
                        tvList.Add("1" & updatedkey)
                        UpdateTVOptions = updatedkey
                    Else
                        parenttv.SelectedChoices.Add(Microsoft.VisualBasic.Right(selections(0), selections(0).Length - 1))
                        tvList.Add("1" & Microsoft.VisualBasic.Right(selections(0), selections(0).Length - 1))
                    End If
                End If
            End If
            Dim ready2 As ISubCartItem
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_2, dict), ready2) Then
                Dim parenttv2 As BLFeature = DirectCast(ready2, BLFeature)
                parenttv2.SelectedChoices.Clear()
                If selections.Count > 1 Then
                    Dim key As String = Microsoft.VisualBasic.Right(selections(1), selections(1).Length - 1)
                    ' The two equipment keys lock the matching child feature of TV 2 as not
                    ' removable; nothing here sets it removable again.
                    If key = BLCommon.GetKey(BLCommon.Receivers.HD_EQUIP_2, dict) Or key = BLCommon.GetKey(BLCommon.Receivers.EQUIP_2, dict) Then
                        Dim objValue As ISubCartItem
                        If parenttv2.Children.TryGetValue(key, objValue) Then
                            Dim bf As BLFeature = DirectCast(objValue, BLFeature)
                            bf.ISRemovable = False
                        End If
                    End If

                    ' Slot 2 swaps the other way: INCLUDED is stored as RECEIVER, and that key is
                    ' returned. If both slots swap, slot 2's key wins.
                    If key = BLCommon.GetKey(BLCommon.Receivers.INCLUDED, dict) Then
                        updatedkey = BLCommon.GetKey(BLCommon.Receivers.RECEIVER, dict)
                        parenttv2.SelectedChoices.Add(updatedkey)
                        tvList.Add("2" & updatedkey)
                        UpdateTVOptions = updatedkey
                    Else
                        parenttv2.SelectedChoices.Add(key)
                        tvList.Add("2" & key)
                    End If

                End If
            End If

            Dim ready3 As ISubCartItem
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_3, dict), ready3) Then
                Dim parenttv2 As BLFeature = DirectCast(ready3, BLFeature)
                parenttv2.SelectedChoices.Clear()
                If selections.Count > 2 Then
                    parenttv2.SelectedChoices.Add(Microsoft.VisualBasic.Right(selections(2), selections(2).Length - 1))
                    tvList.Add("3" & Microsoft.VisualBasic.Right(selections(2), selections(2).Length - 1))
                End If
            End If
            Dim ready4 As ISubCartItem
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_4, dict), ready4) Then
                Dim parenttv2 As BLFeature = DirectCast(ready4, BLFeature)
                parenttv2.SelectedChoices.Clear()
                If selections.Count > 3 Then
                    parenttv2.SelectedChoices.Add(Microsoft.VisualBasic.Right(selections(3), selections(3).Length - 1))
                    tvList.Add("4" & Microsoft.VisualBasic.Right(selections(3), selections(3).Length - 1))
                End If
            End If
            Dim ready5 As ISubCartItem
            ' tvList now holds only the slots the TV_n features accepted, each with its digit, and
            ' it replaces the TV_NUMBERS choices; ISSelected is set True when it is non-empty and
            ' left as it was otherwise.
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, dict), ready5) Then
                Dim tvNumberFeature As BLFeature = DirectCast(ready5, BLFeature)
                tvNumberFeature.SelectedChoices.Clear()
                tvNumberFeature.SelectedChoices.AddRange(tvList)
                tvNumberFeature.QuantitySelected = tvList.Count
                If tvList.Count > 0 Then
                    tvNumberFeature.ISSelected = True
                End If
            End If
        Catch ex As Exception
            BLCommon.LogException(ex)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Finds the service plan spID, first as a top-level cart item, then among bundle children
    ''' where the last match wins, and last in the catalog. It then returns the feature that has
    ''' itemID among its children. When itemID is itself a top-level feature of the plan it returns
    ''' Nothing, and that check runs before each feature's children. An spID found nowhere throws
    ''' KeyNotFoundException.
    ''' </summary>
    Private Function FindOption(ByVal spID As String, ByVal itemID As String) As BLFeature
        If catalog.Cart Is Nothing Then
            Return Nothing
        End If
        Dim parentsp As BLServicePlan
        If catalog.Cart.CartItems.ContainsKey(spID) Then
            parentsp = DirectCast(catalog.Cart.CartItems(spID), BLServicePlan)
        Else
            For Each st As ICartItem In catalog.Cart.CartItems.Values
                If st.Type = Enumerations.ItemType.Bundle AndAlso st.Children.ContainsKey(spID) Then
                    parentsp = DirectCast(st.Children(spID), BLServicePlan)
                End If
            Next
        End If
        If parentsp Is Nothing Then
            parentsp = DirectCast(catalog.ServicePlans(spID), BLServicePlan)
        End If
        Dim bf As BLFeature
        For Each f As ISubCartItem In parentsp.Features.Values
            bf = DirectCast(f, BLFeature)
            If bf.ID = itemID Then
                Return Nothing
            End If
            If bf.Children IsNot Nothing AndAlso bf.Children.Count > 0 Then
                Dim subitem As ISubCartItem = Nothing
                If bf.Children.TryGetValue(itemID, subitem) Then
                    Return bf
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes a bundle or service plan. It snapshots the item onto the undo stack first so
    ''' UndoRemove can re-add it with its selected choices. Unlike additions, it keeps the undo
    ''' history and pushes onto it. If the ID matches nothing, the notification carries a Nothing
    ''' name.
    ''' </summary>
    Public Overrides Function RemoveCartItem(ByVal trackID As String, ByVal itemID As String) As INotification
        Try
            Dim itemName As String
            PopulateLocalVariables(trackID)
            If catalog.Cart.CartItems.ContainsKey(itemID) Then
                itemName = catalog.Cart.CartItems(itemID).Name
                PushToUnDoStack(CreateUnDoStackItem(catalog.Cart.CartItems(itemID)))
            Else
                For Each st As ICartItem In catalog.Cart.CartItems.Values
                    If st.Type = Enumerations.ItemType.Bundle Then
                        ' Bundle children are cast to BLServicePlan in the loop header, so a child
                        ' of any other type throws InvalidCastException.
                        For Each serviceplan As BLServicePlan In st.Children.Values
                            If serviceplan.ID = itemID Then
                                itemName = serviceplan.Name
                                PushToUnDoStack(CreateUnDoStackItem(serviceplan))
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
            ' The removal notification reuses the ItemAddedIntoCart code with the Remove action.
            _message = New Notification(Enumerations.NotificationAction.Remove, itemName, Enumerations.NotificationCode.ItemAddedIntoCart)
            RemoveItemFromCart(itemID, Nothing)
            RefreshFeatureList()
            sCart.UpdateCartItemsPrice()
            SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
            Return _message
        Catch ex As ApplicationException
            BLCommon.LogException(ex)
            Throw ex
        Catch ex As Exception
            Dim ape As New ApplicationException("Cannot remove from cart", ex)
            BLCommon.LogException(ape)
            Throw ape
        End Try
    End Function

    ''' <summary>
    ''' Removes an item from the selection map, then from the cart, and refreshes the catalog with
    ''' the remove flag. When no map is given, it builds one from the cart and first clears the
    ''' item's Feature-type choices.
    ''' </summary>
    Private Sub RemoveItemFromCart(ByVal itemID As String, ByVal userSelections As Dictionary(Of String, CartSelections))
        Dim item As ICartItem
        If catalog.Cart.CartItems.ContainsKey(itemID) Then
            item = catalog.Cart.CartItems(itemID)
        Else
            Dim serviceplan As ISubCartItem
            For Each i As ICartItem In catalog.Cart.CartItems.Values
                If i.Type = Enumerations.ItemType.Bundle Then
                    If i.Children.ContainsKey(itemID) Then
                        serviceplan = i.Children(itemID)
                    End If
                End If
            Next
        End If
        If userSelections Is Nothing Then
            userSelections = GetCartItemsWithcategory()
            UpdateSelectedChoices(itemID)
        End If
        userSelections.Remove(itemID)
        ' Only a top-level cart item is removed and refreshed. An ID found only inside a bundle
        ' leaves item Nothing, so the cart and catalog are not refreshed here.
        If item IsNot Nothing Then
            sCart.RemoveCartItem(item.ID)
            catalog.Refresh(item, True, False, userSelections)
        End If
    End Sub

    ''' <summary>
    ''' Clears the SelectedChoices of each Feature-type feature under the cart item itemID: under
    ''' each child plan for a bundle, or directly under a plan. A direct ID match stops the scan,
    ''' while a match among children lets it continue, so a later bundle holding the same ID wins.
    ''' An ID not in the cart throws NullReferenceException.
    ''' </summary>
    Private Sub UpdateSelectedChoices(ByVal itemID As String)
        Dim item As ICartItem
        For Each st As ICartItem In catalog.Cart.CartItems.Values
            If st.ID = itemID Then
                item = st
                Exit For
            End If
            If st.Children.ContainsKey(itemID) Then
                item = DirectCast(st.Children(itemID), BLServicePlan)
            End If
        Next
        If item.Type = Enumerations.ItemType.Bundle Then
            Dim sp As BLServicePlan
            For Each rf As ISubCartItem In item.Children.Values
                sp = DirectCast(rf, BLServicePlan)
                Dim f As BLFeature
                For Each rt As ISubCartItem In sp.Features.Values
                    f = DirectCast(rt, BLFeature)
                    If f.FeatureType = Enumerations.FeatureType.Feature AndAlso f.SelectedChoices IsNot Nothing Then
                        f.SelectedChoices.Clear()
                    End If
                Next
            Next
        Else
            Dim bf As BLFeature
            For Each sc As ISubCartItem In item.Children.Values
                bf = DirectCast(sc, BLFeature)
                If bf.FeatureType = Enumerations.FeatureType.Feature AndAlso bf.SelectedChoices IsNot Nothing Then
                    bf.SelectedChoices.Clear()
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds or removes one choice on a feature while respecting MaxChoiceSelection. With a limit of
    ''' 1 a new choice replaces the old, so ["A"] plus "B" gives ["B"]. At a higher limit that is
    ''' already full, the choice is refused and _message becomes not-applicable. A change to the
    ''' HDTV tier feature also updates the service choices on sp through UpdateHDTV_DVR_Service.
    ''' </summary>
    Private Function UpdateSelectedChoices(ByVal objFeature As BLFeature, ByVal choiceID As String, ByVal Add As Boolean, ByRef cartitems As Dictionary(Of String, CartSelections), Optional ByVal sp As BLServicePlan = Nothing) As String
        Try

            If Add Then
                ' The role map is reloaded from application state on every call, so any change to
                ' that map is seen here.
                receivers = GenerateReceivers()
                If objFeature.SelectedChoices.Count < objFeature.MaxChoiceSelection Then
                    objFeature.SelectedChoices.Add(choiceID)
                Else
                    If objFeature.MaxChoiceSelection = 1 Then
                        ' Also runs when MaxChoiceSelection is 1 and the list is somehow over the
                        ' limit; only the first entry is dropped.
                        objFeature.SelectedChoices.RemoveAt(0)
                        objFeature.SelectedChoices.Add(choiceID)
                    Else
                        _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.NotificationNotApplicable, Enumerations.NotificationSeverity.IsMessage)
                    End If
                End If
                If objFeature.ID = BLCommon.GetKey(BLCommon.Receivers.HDTV_TIER, Me.receivers) Then
                    UpdateHDTV_DVR_Service(sp)
                End If
            Else
                receivers = GenerateReceivers()
                If objFeature.SelectedChoices.Contains(choiceID) Then
                    objFeature.SelectedChoices.Remove(choiceID)
                End If
                If objFeature.ID = BLCommon.GetKey(BLCommon.Receivers.HDTV_TIER, Me.receivers) Then
                    UpdateHDTV_DVR_Service(sp)
                End If
            End If
        Catch ex As Exception
            BLCommon.LogException(ex)
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Removes a feature choice by ID. The ID must be in featureList, otherwise Nothing is
    ''' returned. The choice is dropped from the selection map and from its parent feature in the
    ''' cart. If the parent has a receiver role, the matching TV slot is also removed. The parent
    ''' feature is then refreshed and availability recomputed, and a Choice entry is pushed for
    ''' undo.
    ''' </summary>
    Public Overrides Function RemoveSubCartItem(ByVal trackID As String, ByVal itemID As String, ByVal parentid As String) As INotification
        Try
            PopulateLocalVariables(trackID)
            Dim f As BLFeature
            If featureList.ContainsKey(itemID) Then
                f = DirectCast(featureList(itemID), BLFeature)
                Dim ht As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
                Dim cs As CartSelections
                If ht.ContainsKey(itemID) Then
                    cs = ht(itemID)
                    ht.Remove(itemID)
                End If
                _message = New Notification(Enumerations.NotificationAction.Remove, f.Name, Enumerations.NotificationCode.ItemAddedIntoCart)
                ' The cart looks up the parent feature; when none is found, no refresh runs, but
                ' availability, undo and the session are still updated.
                Dim parentFeature As ISubCartItem = DirectCast(catalog.Cart, BLShoppingCart).GetParentFeature(itemID, parentid)
                If parentFeature IsNot Nothing Then
                    Dim bf As BLFeature = DirectCast(parentFeature, BLFeature)


                    If bf.SelectedChoices.Contains(itemID) Then
                        bf.SelectedChoices.Remove(itemID)
                    End If
                    receivers = GenerateReceivers()
                    ' Only parents that have a receiver role change the TV slot list; the plan is
                    ' then found by category as in the add paths.
                    If receivers IsNot Nothing AndAlso receivers.ContainsKey(bf.ID) Then
                        Dim key As BLCommon.Receivers = receivers(bf.ID)
                        Dim sp As BLServicePlan
                        For Each st As ICartItem In catalog.Cart.CartItems.Values
                            If st.Type = Enumerations.ItemType.Bundle Then
                                For Each serviceplan As ISubCartItem In st.Children.Values
                                    If serviceplan.Category = bf.Category Then
                                        sp = DirectCast(serviceplan, BLServicePlan)
                                        Exit For
                                    End If
                                Next
                            Else
                                If st.Category = bf.Category Then
                                    sp = DirectCast(st, BLServicePlan)
                                    Exit For
                                End If
                            End If
                        Next
                        Dim objValue As ISubCartItem
                        If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, Me.receivers), objValue) Then
                            Dim tvf As BLFeature = DirectCast(objValue, BLFeature)
                            ' RemoveAt shifts the later slots down without renumbering them, so
                            ' ["1A","2B","3C"] with TV_1 removed becomes ["2B","3C"] and
                            ' QuantitySelected drops by one.
                            Select Case key
                                Case BLCommon.Receivers.TV_1
                                    If tvf.SelectedChoices.Count > 0 Then
                                        tvf.SelectedChoices.RemoveAt(0)
                                        tvf.QuantitySelected = tvf.QuantitySelected - 1
                                    End If
                                Case BLCommon.Receivers.TV_2
                                    If tvf.SelectedChoices.Count > 1 Then
                                        tvf.SelectedChoices.RemoveAt(1)
                                        tvf.QuantitySelected = tvf.QuantitySelected - 1
                                    End If
                                Case BLCommon.Receivers.TV_3
                                    If tvf.SelectedChoices.Count > 2 Then
                                        tvf.SelectedChoices.RemoveAt(2)
                                        tvf.QuantitySelected = tvf.QuantitySelected - 1
                                    End If
                                Case BLCommon.Receivers.TV_4
                                    If tvf.SelectedChoices.Count > 3 Then
                                        tvf.SelectedChoices.RemoveAt(3)
                                        tvf.QuantitySelected = tvf.QuantitySelected - 1
                                    End If
                            End Select
                        End If
                    End If
                    catalog.RefreshFeature(bf, False, True, ht)
                End If
                RefreshFeatureList()
                ' The undo entry is a bare Choice item built from the featureList copy, taken
                ' after the removal.
                PushToUnDoStack(CreateUnDoStackItem(CType(featureList(itemID), BLFeature)))
                SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
                Return _message
            End If
        Catch ex As ApplicationException
            BLCommon.LogException(ex)
            Throw ex
        Catch ex As Exception
            Dim ape As New ApplicationException("Cannot remove feature from cart", ex)
            BLCommon.LogException(ape)
            Throw ape
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Reverses the newest removal. A bundle or plan is re-added from the catalog, and each saved
    ''' choice is re-selected on the placeholder feature the cart finds for it. Choice entries are
    ''' popped without any re-add, and unknown types throw. An empty or missing stack, or an ID no
    ''' longer in the catalog, changes nothing, and the last _message is returned.
    ''' </summary>
    Public Overrides Function UndoRemove(ByVal trackID As String) As INotification
        Try
            PopulateLocalVariables(trackID)
            If Me.UndoStack IsNot Nothing Then
                If Me.UndoStack.Count > 0 Then
                    Dim item As Items = UndoStack.Pop
                    _undoremove = True
                    ' The cart's undo flag stays True only while more entries remain after this
                    ' pop.
                    If UndoStack.Count > 0 Then
                        sCart.m_undo = True
                    Else
                        sCart.m_undo = False
                    End If
                    _message = New Notification(Enumerations.NotificationAction.Add, item.Description, Enumerations.NotificationCode.ItemAddedIntoCart)
                    Select Case item.Type
                        Case Enumerations.GwyItemType.Bundle
                            If catalog.Bundles.ContainsKey(item.ID) Then
                                AddItemToCart(catalog.Bundles(item.ID))
                                Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
                                Dim cs As CartSelections
                                For Each i As Items In item.SubItems.Values
                                    ' Each saved choice ID must be in featureList and must not
                                    ' already be in the map, or this throws KeyNotFoundException
                                    ' or ArgumentException.
                                    cs.Category = featureList(i.ID).Category
                                    ' Restored choices are marked Placeholder so the refresh
                                    ' treats them as placeholder selections, not as ordinary
                                    ' features.
                                    cs.FeatureType = Enumerations.FeatureType.Placeholder
                                    userSelections.Add(i.ID, cs)
                                    Dim ph As BLFeature = DirectCast(catalog.Cart, BLShoppingCart).FindPlaceholder(i.ID)
                                    ph.SelectedChoices.Add(i.ID)
                                    catalog.RefreshFeature(ph, False, True, userSelections)
                                Next
                            End If
                        Case Enumerations.GwyItemType.ServicePlan
                            If catalog.ServicePlans.ContainsKey(item.ID) Then
                                AddItemToCart(catalog.ServicePlans(item.ID))
                                Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
                                Dim cs As CartSelections
                                For Each i As Items In item.SubItems.Values
                                    cs.Category = featureList(i.ID).Category
                                    cs.FeatureType = Enumerations.FeatureType.Placeholder
                                    userSelections.Add(i.ID, cs)
                                    Dim ph As BLFeature = DirectCast(catalog.Cart, BLShoppingCart).FindPlaceholder(i.ID)
                                    ph.SelectedChoices.Add(i.ID)
                                    catalog.RefreshFeature(ph, False, True, userSelections)
                                Next
                            End If
                        Case Enumerations.GwyItemType.Choice
                        Case Else
                            Throw New ApplicationException("This type is not Acceptable")
                    End Select
                    _undoremove = False
                    SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
                End If
            End If
            Return _message
        Catch ex As ApplicationException
            BLCommon.LogException(ex)
            Throw ex
        Catch ex As Exception
            Dim ape As New ApplicationException("Cannot un-do previous removal", ex)
            BLCommon.LogException(ape)
            Throw ape
        End Try
    End Function

    ''' <summary>
    ''' Indexes an item only when it has no children, and keeps the first item seen for a duplicate
    ''' ID. Every item must be a BLFeature or the cast throws InvalidCastException.
    ''' </summary>
    Private Sub AddToFeatureList(ByVal item As ISubCartItem)
        Dim bf As BLFeature = DirectCast(item, BLFeature)
        Dim cc As Enumerations.FeatureCategory = bf.FeatureCategory

        If item.Children Is Nothing OrElse item.Children.Count = 0 Then
            If Not featureList.ContainsKey(item.ID) Then
                featureList.Add(item.ID, item)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a new map of the cart's current selections on each call, so callers can change it
    ''' without touching the cart. Each bundle is entered as a ServicePlan, and then each child
    ''' plan, or each standalone plan, adds its selected entries through AddSelectedServicePlan. A
    ''' bundle ID already added by a plan throws ArgumentException on Add.
    ''' </summary>
    Private Function GetCartItemsWithcategory() As Dictionary(Of String, CartSelections)
        Dim ht As New Dictionary(Of String, CartSelections)
        Dim s As CartSelections
        For Each st As ICartItem In Me.catalog.Cart.CartItems.Values
            If st.Type = Enumerations.ItemType.Bundle Then
                s.Category = st.Category
                s.FeatureType = Enumerations.FeatureType.ServicePlan
                ht.Add(st.ID, s)
                For Each serviceplan As ISubCartItem In st.Children.Values
                    Dim sp As BLServicePlan = DirectCast(serviceplan, BLServicePlan)
                    AddSelectedServicePlan(sp, ht)
                Next
            ElseIf st.Type = Enumerations.ItemType.ServicePlan Then
                Dim sp As BLServicePlan = DirectCast(st, BLServicePlan)
                AddSelectedServicePlan(sp, ht)
            End If
        Next
        Return ht
    End Function
    ''' <summary>
    ''' Adds a plan's ID only when the plan is selected, but scans its features either way. A
    ''' selected leaf feature is recorded with its own category and type. A selected child is
    ''' recorded with its parent feature's category and type, so child C of feature F (category X)
    ''' maps to {X, F's type}. The first entry for an ID is kept.
    ''' </summary>
    Private Sub AddSelectedServicePlan(ByVal sp As BLServicePlan, ByVal list As Dictionary(Of String, CartSelections))
        Dim s As CartSelections
        If sp.IsSelected Then
            s.Category = sp.Category
            s.FeatureType = Enumerations.FeatureType.ServicePlan
            If Not list.ContainsKey(sp.ID) Then
                list.Add(sp.ID, s)
            End If
        End If

        For Each f As ISubCartItem In sp.Features.Values
            s.Category = f.Category
            s.FeatureType = f.FeatureType
            If f.Children Is Nothing OrElse f.Children.Count = 0 Then
                If f.IsSelected Then
                    If Not list.ContainsKey(f.ID) Then
                        list.Add(f.ID, s)
                    End If
                End If
            End If
            ' Children is read here without the Nothing check used above, so every feature must
            ' have a Children collection, even an empty one.
            For Each c As ISubCartItem In f.Children.Values
                If c.IsSelected Then
                    s.Category = f.Category
                    s.FeatureType = f.FeatureType
                    If Not list.ContainsKey(c.ID) Then
                        list.Add(c.ID, s)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Resets each indexed feature's IsAvailable from the cart. A feature not in the cart is
    ''' available. A feature in the cart copies the cart copy's flag, except that the RECEIVER and
    ''' HD keys are always available when the role map is loaded. A Nothing index is a no-op, and
    ''' any error is wrapped as an ApplicationException.
    ''' </summary>
    Private Sub RefreshFeatureList()
        Try
            If featureList Is Nothing Then
                Return
            End If
            For Each item As ISubCartItem In Me.featureList.Values
                Dim bf As BLFeature = DirectCast(item, BLFeature)

                Dim cartItem As ISubCartItem = DirectCast(catalog.Cart, BLShoppingCart).ContainsThisFeature(bf.ID)

                If Not cartItem Is Nothing Then

                    If Not receivers Is Nothing Then
                        If cartItem.ID = BLCommon.GetKey(BLCommon.Receivers.RECEIVER, Me.receivers) Or _
                                           cartItem.ID = BLCommon.GetKey(BLCommon.Receivers.HD, Me.receivers) Then
                            bf.IsAvailable = True
                        Else
                            bf.IsAvailable = cartItem.IsAvailable
                        End If
                    Else
                        bf.IsAvailable = cartItem.IsAvailable
                    End If
                Else
                    bf.IsAvailable = True
                End If
            Next
        Catch ex As Exception
            Throw New ApplicationException("cannot refresh feature list", ex)

        End Try
    End Sub

    'For Individual Include Features with Quantity
    Public Overrides Function AddSubCartItem(ByVal trackingid As String, ByVal itemID As String, ByVal Quantity As Integer) As INotification
        ' Sets the quantity of a feature that sits directly in its plan's Features. Quantity 0
        ' removes it from the map and refreshes with the remove flag; any other value adds it and
        ' refreshes, so 3 stores QuantitySelected 3. The "Item Not Found" results return before
        ' the session is saved. A Nothing trackingid skips the session restore and uses the
        ' instance's current state.
        Try
            If Not trackingid Is Nothing Then
                PopulateLocalVariables(trackingid)
            End If
            If catalog.Cart.Submitted Then
                ClearShoppingCart(trackingid)
                DirectCast(catalog.Cart, BLShoppingCart).OrderSubmitted = False
            End If
            Dim ht As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If ht Is Nothing Then
                ht = New Dictionary(Of String, CartSelections)
            End If
            Dim item As ISubCartItem = Nothing
            Dim cs As CartSelections
            ' The ID must be in the leaf index to learn its category; the plan then has to hold it
            ' as a top-level feature.
            If Not featureList.TryGetValue(itemID, item) Then
                Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.NotificationNotApplicable)
            End If
            Dim sp As BLServicePlan
            ' Same category search as the other add paths: a standalone plan stops the scan, while
            ' a bundle match can be replaced by a later one.
            For Each st As ICartItem In Me.catalog.Cart.CartItems.Values
                If st.Type = Enumerations.ItemType.Bundle Then
                    For Each serviceplan As ISubCartItem In st.Children.Values
                        If serviceplan.Category = item.Category Then
                            sp = DirectCast(serviceplan, BLServicePlan)
                            Exit For
                        End If
                    Next
                Else
                    If st.Category = item.Category Then
                        sp = DirectCast(st, BLServicePlan)
                        Exit For
                    End If
                End If
            Next
            If sp IsNot Nothing AndAlso sp.Features.ContainsKey(itemID) Then
                Dim feature As BLFeature = DirectCast(sp.Features.Item(itemID), BLFeature)
                If feature Is Nothing Then
                    Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.NotificationNotApplicable)
                End If
                cs.Category = feature.Category
                cs.FeatureType = feature.FeatureType
                _message = New Notification(Enumerations.NotificationAction.Add, feature.Name, Enumerations.NotificationCode.ItemAddedIntoCart)
                feature.QuantitySelected = Quantity
                If Quantity = 0 Then
                    ht.Remove(itemID)
                    catalog.RefreshFeature(feature, True, False, ht)
                Else
                    If Not ht.ContainsKey(itemID) Then
                        ht.Add(itemID, cs)
                    End If
                    catalog.RefreshFeature(feature, False, True, ht)
                End If
                RefreshFeatureList()
                sCart.UpdateCartItemsPrice()
            Else
                Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.NotificationNotApplicable)
            End If
            SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
            Return _message
        Catch ex As ApplicationException
            BLCommon.LogException(ex)
            Throw ex
        Catch ex As Exception
            Dim ape As New ApplicationException("Cannot add feature with quantity to cart", ex)
            BLCommon.LogException(ape)
            Throw ape
        End Try
    End Function

    'For Feature with TectEntry
    Public Overrides Function AddSubCartItem(ByVal trackingid As String, ByVal itemID As String, ByVal TextEntry As String) As INotification
        ' Stores free text on a feature that sits directly in its plan's Features. An empty string
        ' deselects it and refreshes with the remove flag; any other text selects it. A Nothing
        ' TextEntry throws NullReferenceException at Equals, which is wrapped. "Item Not Found"
        ' results return before the session is saved.
        Try
            If Not trackingid Is Nothing Then
                PopulateLocalVariables(trackingid)
            End If
            If catalog.Cart.Submitted Then
                ClearShoppingCart(trackingid)
                DirectCast(catalog.Cart, BLShoppingCart).OrderSubmitted = False
            End If
            Dim ht As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If ht Is Nothing Then
                ht = New Dictionary(Of String, CartSelections)
            End If
            Dim item As ISubCartItem = Nothing
            Dim cs As CartSelections
            If Not featureList.TryGetValue(itemID, item) Then
                Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.NotificationNotApplicable)
            End If
            Dim sp As BLServicePlan
            For Each st As ICartItem In Me.catalog.Cart.CartItems.Values
                If st.Type = Enumerations.ItemType.Bundle Then
                    For Each serviceplan As ISubCartItem In st.Children.Values
                        If serviceplan.Category = item.Category Then
                            sp = DirectCast(serviceplan, BLServicePlan)
                            Exit For
                        End If
                    Next
                Else
                    If st.Category = item.Category Then
                        sp = DirectCast(st, BLServicePlan)
                        Exit For
                    End If
                End If
            Next
            If sp IsNot Nothing AndAlso sp.Features.ContainsKey(itemID) Then
                Dim feature As BLFeature = DirectCast(sp.Features.Item(itemID), BLFeature)
                If feature Is Nothing Then
                    Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.NotificationNotApplicable)
                End If
                cs.Category = feature.Category
                cs.FeatureType = feature.FeatureType
                _message = New Notification(Enumerations.NotificationAction.Add, feature.Name, Enumerations.NotificationCode.ItemAddedIntoCart)
                If feature Is Nothing Then
                    Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.NotificationNotApplicable)
                End If
                ' The second assignments take category, type and name from the featureList entry,
                ' so those are what reach the map and the notification.
                cs.Category = item.Category
                cs.FeatureType = item.FeatureType
                _message = New Notification(Enumerations.NotificationAction.Add, item.Name, Enumerations.NotificationCode.ItemAddedIntoCart)
                feature.Text = TextEntry
                If TextEntry.Equals(String.Empty) Then
                    If ht.ContainsKey(itemID) Then
                        ht.Remove(itemID)
                    End If
                    catalog.RefreshFeature(feature, True, False, ht)
                Else
                    If Not ht.ContainsKey(itemID) Then
                        ht.Add(itemID, cs)
                    End If
                    catalog.RefreshFeature(feature, False, True, ht)
                End If
                RefreshFeatureList()
                sCart.UpdateCartItemsPrice()
            Else
                Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.NotificationNotApplicable)
            End If
            SetSession("AffiliateCatalogManager", Me.ValuesForSetSession)
            Return _message
        Catch ex As ApplicationException
            BLCommon.LogException(ex)
            Throw ex
        Catch ex As Exception
            Dim ape As New ApplicationException("Cannot add feature with text entry to cart", ex)
            BLCommon.LogException(ape)
            Throw ape
        End Try
    End Function

    ''' <summary>
    ''' Skipped during undo replay. Otherwise it resets the cart's undo flag and empties the stack,
    ''' creating it first when it was never restored.
    ''' </summary>
    Private Sub ClearUnDoStack()
        If _undoremove = False Then
            sCart.m_undo = False
            If UndoStack Is Nothing Then
                UndoStack = New Stack(Of Items)
            End If
            UndoStack.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Snapshots a bundle or plan for undo: its ID, description and type, with each selected
    ''' feature child as a nested Choice item. For a bundle the children of each child plan's
    ''' features are scanned; for a plan, the children of its own features. Plan P whose feature has
    ''' C1 selected and C2 not yields Items(P, ServicePlan, {C1}).
    ''' </summary>
    Private Function CreateUnDoStackItem(ByVal cartItem As ICartItem) As Items
        Dim unDoItem As Items
        Dim slist As New Dictionary(Of String, Items)
        Dim gtpe As Enumerations.GwyItemType
        Try
            If cartItem.Type = Enumerations.ItemType.Bundle Then
                Dim sp As BLServicePlan
                Dim choiceFeature As Items
                For Each serviceplan As ISubCartItem In cartItem.Children.Values
                    sp = DirectCast(serviceplan, BLServicePlan)
                    For Each feature As BLFeature In sp.Features.Values
                        For Each choice As BLFeature In feature.Children.Values
                            If choice.ISSelected Then
                                choiceFeature = New Items(choice.ID, choice.Description, Enumerations.GwyItemType.Choice, 0, Nothing, Nothing, "GWY")
                                ' A choice ID selected under two features makes this Add throw
                                ' ArgumentException, reported as "Error creating undo stack".
                                slist.Add(choiceFeature.ID, choiceFeature)
                            End If
                        Next
                    Next
                Next
            Else
                Dim s As BLFeature
                Dim f As Items
                For Each i As ISubCartItem In cartItem.Children.Values
                    s = DirectCast(i, BLFeature)
                    For Each c As BLFeature In s.Children.Values
                        If c.ISSelected Then
                            f = New Items(c.ID, c.Description, Enumerations.GwyItemType.Choice, 0, Nothing, Nothing, "GWY")
                            slist.Add(f.ID, f)
                        End If
                    Next
                Next
            End If
            If cartItem.Type = Enumerations.ItemType.Bundle Then
                gtpe = Enumerations.GwyItemType.Bundle
            Else
                gtpe = Enumerations.GwyItemType.ServicePlan
            End If
            unDoItem = New Items(cartItem.ID, cartItem.Description, gtpe, 0, Nothing, slist, "GWY")

            Return unDoItem
        Catch ex As Exception
            Throw New ApplicationException("Error creating undo stack", ex)
        End Try


    End Function

    ''' <summary>
    ''' A feature snapshot carries no sub-items; UndoRemove's Choice case does not re-add it.
    ''' </summary>
    Private Function CreateUnDoStackItem(ByVal f As BLFeature) As Items
        Return New Items(f.ID, f.Description, Enumerations.GwyItemType.Choice, 0, Nothing, Nothing, "GWY")

    End Function

    ''' <summary>
    ''' Marks the cart as having something to undo and pushes onto the stack; the newest push is the
    ''' first popped.
    ''' </summary>
    Private Sub PushToUnDoStack(ByVal item As Items)
        sCart.m_undo = True
        If UndoStack Is Nothing Then
            UndoStack = New Stack(Of Items)
        End If
        UndoStack.Push(item)
    End Sub

    ''' <summary>
    ''' Returns the raw Data string from the remote service. A failure the service reports is logged
    ''' as a Warning and gives Nothing. Exceptions from the call are wrapped and thrown. The proxy
    ''' is created before the Try, so an error building it is not wrapped.
    ''' </summary>
    Public Overrides Function GetChooseOptionsXml(ByVal trackingid As String) As String
        PopulateLocalVariables(trackingid)
        Dim c As IRalmeTec = DirectCast(Activator.GetObject(GetType(IRalmeTec), HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)
        Try
            Dim result As EntityWELRAVIOServices.EntityUIRules = c.GetChooseOptionsXml
            If result.Exception = False Then
                Return result.Data
            Else
                BLCommon.LogException(New Exception("catalog Manager - Get Choose options xml failed as:" & result.ExceptionMessage & " - " & result.ExceptionStackTrace), Enumerations.ExceptionSeverity.Warning)
                Return Nothing
            End If
        Catch ex As Exception
            Dim ape As New ApplicationException("catalog Manager - Get Choose options xml failed", ex)
            BLCommon.LogException(ape, Enumerations.ExceptionSeverity.Warning)
            Throw ape
        Finally
            ' Only the local proxy reference is dropped; nothing is released on the remote side.
            c = Nothing


        End Try
    End Function

    ''' <summary>
    ''' Fetches a rules document and collects the "id" attribute of each child of each top-level
    ''' node. For &lt;list&gt;&lt;a id="x"/&gt;&lt;a/&gt;&lt;a id="y"/&gt;&lt;/list&gt; it returns
    ''' ["x","y"], and elements without an id are skipped. A failure the service reports gives
    ''' Nothing; a parse or call exception is wrapped and thrown.
    ''' </summary>
    Public Overloads Overrides Function GetShowPriceList(ByVal trackingid As String) As List(Of String)
        PopulateLocalVariables(trackingid)
        Dim c As IRalmeTec = DirectCast(Activator.GetObject(GetType(IRalmeTec), HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)
        Try
            Dim result As EntityWELRAVIOServices.EntityUIRules = c.GetShowPriceList
            If result.Exception = False Then
                Dim xmldoc As New Xml.XmlDocument
                xmldoc.LoadXml(result.Data.ToString)
                Dim nodeList As New List(Of String)
                ' xmldoc.ChildNodes includes the XML declaration when present; it has no children,
                ' so only the root element contributes ids.
                For Each n As Xml.XmlNode In xmldoc.ChildNodes
                    For Each d As Xml.XmlNode In n.ChildNodes
                        If d.Attributes("id") IsNot Nothing Then
                            nodeList.Add(d.Attributes("id").Value)
                        End If
                    Next

                Next
                Return nodeList
            Else
                BLCommon.LogException(New Exception("catalog Manager - GetShowPriceList xml failed as:" & result.ExceptionMessage & " - " & result.ExceptionStackTrace), Enumerations.ExceptionSeverity.Warning)
                Return Nothing
            End If
        Catch ex As Exception
            Dim ape As New ApplicationException("catalog Manager - GetShowPriceList failed", ex)
            BLCommon.LogException(ape, Enumerations.ExceptionSeverity.Warning)
            Throw ape
        Finally
            c = Nothing


        End Try
    End Function
End Class
