' Keeps one shopper's product catalog, cart selections and undo history across web requests, and
' applies each cart change against the catalog's rules. Every public operation first reloads six
' persisted fields from the session entry "CatalogManager" through PopulateLocalVariables. It then
' changes the cart through AddItemToCart, RemoveItemFromCart, UpdateSelectedChoices and
' catalog.Refresh, and writes the fields back with SetSession. GetCatalog builds the catalog,
' either from content-provider lists for national accounts or from a remote offers query, and then
' derives featureList and serviceFeatureList. Later calls use those two to resolve feature IDs and
' to score which service plan best fits a set of selections. TV equipment is tracked as
' slot-numbered strings on a TV-numbers feature and mirrored onto per-TV features by
' UpdateTVOptions, while DynamicBundle swaps loose service plans for a matching bundle.
Option Explicit On
Imports System.Web
Imports DraviVio.CommonEntities.Library
Public Class BLCatalogManager
    Inherits CatalogClient

#Region "Variables"
    Private _FTAID As String
    ''' <summary>
    ''' Catalog whose Cart holds the shopper's selections. Most cart methods dereference catalog and
    ''' catalog.Cart with no null check, so GetCatalog must have stored a catalog in the session
    ''' before any add, remove or checkout call runs.
    ''' </summary>
    Private catalog As BLProductCatalog
    ''' <summary>
    ''' Leaf features and choice features keyed by ID, built once by PopulateFeatureList. Callers
    ''' pass IDs from this list to the add and remove methods, and RefreshFeatureList copies the
    ''' cart's availability and selection state onto these same objects after each change.
    ''' </summary>
    Private featureList As Dictionary(Of String, ISubCartItem)
    ''' <summary>
    ''' For each service plan ID, records that plan's leaf features (mapped to "0") and choice
    ''' features (mapped to their parent feature ID), plus each parent's min/max choice limits.
    ''' FindServicePlan scores plans against this map.
    ''' </summary>
    Private serviceFeatureList As Dictionary(Of String, ServicePlanFeatures)
    ''' <summary>
    ''' Rule set returned with the first-pass offers response. It supplies conflicting features,
    ''' priority plans, default choices and exceptional features. A resubmitted query does not
    ''' replace it, so it keeps whatever the session held.
    ''' </summary>
    Private rules As Rules
    ''' <summary>
    ''' Snapshots of removed items with the newest on top, popped by UndoRemove. Any add through
    ''' AddCartItem or the sub-item paths clears it, unless an undo replay is running.
    ''' </summary>
    Private UndoStack As Stack(Of Items)
    ''' <summary>
    ''' Promo codes keyed by themselves, so the same code is stored once however often it is
    ''' entered. Only the first-pass offers request sends them.
    ''' </summary>
    Private promoCode As Dictionary(Of String, String)
    ''' <summary>
    ''' Notification for the public call in progress. Helper methods such as AddSubItemToCart,
    ''' CheckForCategory, DynamicBundle and UpdateTVOptions add results to it, so the caller must
    ''' create it before they run. It is not part of the session snapshot, so it never outlives a
    ''' call on a fresh instance.
    ''' </summary>
    Private _message As Notification
    ''' <summary>
    ''' Set to True only while UndoRemove replays a snapshot, so that ClearUnDoStack, reached
    ''' through AddSubItemToCart, leaves the rest of the stack intact.
    ''' </summary>
    Private _undoremove As Boolean = False

    ''' <summary>
    ''' Maps equipment and TV feature IDs to receiver kinds. It is loaded from application state by
    ''' GenerateReceivers rather than from the session, so each instance reloads it on demand.
    ''' </summary>
    Private receivers As Dictionary(Of String, BLCommon.Receivers)

    Private configdata_content As Xml.XmlNode
    Private configdata_ebs As Xml.XmlNode
    Private configdata_member As Xml.XmlNode
    Private configdata_welravio As Xml.XmlNode


#End Region

    ''' <summary>
    ''' Leaves every field Nothing. State arrives later through PopulateLocalVariables or the
    ''' ProductCatalog property.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Rebuilds the six session fields from a dictionary written by ValuesForSetSession, so the key
    ''' names here must match that property exactly. A missing key or a Nothing value leaves the
    ''' field Nothing. A value of the wrong type makes CType throw InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal DictionaryOfVariables As Dictionary(Of String, Object))
        'set the variable values from the Dictionary of Variables

        If DictionaryOfVariables.ContainsKey("catalog") Then
            If DictionaryOfVariables("catalog") IsNot Nothing Then
                catalog = CType(DictionaryOfVariables("catalog"), BLProductCatalog)
            End If
        End If

        If DictionaryOfVariables.ContainsKey("featureList") Then
            If DictionaryOfVariables("featureList") IsNot Nothing Then
                featureList = CType(DictionaryOfVariables("featureList"), Dictionary(Of String, ISubCartItem))
            End If
        End If

        If DictionaryOfVariables.ContainsKey("serviceFeatureList") Then
            If DictionaryOfVariables("serviceFeatureList") IsNot Nothing Then
                serviceFeatureList = CType(DictionaryOfVariables("serviceFeatureList"), Dictionary(Of String, ServicePlanFeatures))
            End If
        End If

        If DictionaryOfVariables.ContainsKey("rules") Then
            If DictionaryOfVariables("rules") IsNot Nothing Then
                rules = CType(DictionaryOfVariables("rules"), Rules)
            End If
        End If

        If DictionaryOfVariables.ContainsKey("UndoStack") Then
            If DictionaryOfVariables("UndoStack") IsNot Nothing Then
                UndoStack = CType(DictionaryOfVariables("UndoStack"), Stack(Of Items))
            End If
        End If

        If DictionaryOfVariables.ContainsKey("promoCode") Then
            If DictionaryOfVariables("promoCode") IsNot Nothing Then
                promoCode = CType(DictionaryOfVariables("promoCode"), Dictionary(Of String, String))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Snapshot of the six fields saved under the session key. _message, receivers and _undoremove
    ''' are deliberately absent, so they do not survive between requests. The constructor above
    ''' reads this same shape back.
    ''' </summary>
    Public ReadOnly Property ValuesForSetSession As Dictionary(Of String, Object)
        Get
            Dim DictionaryOfVariables As New Dictionary(Of String, Object)

            DictionaryOfVariables.Add("catalog", catalog)
            DictionaryOfVariables.Add("featureList", featureList)
            DictionaryOfVariables.Add("serviceFeatureList", serviceFeatureList)
            DictionaryOfVariables.Add("rules", rules)
            DictionaryOfVariables.Add("UndoStack", UndoStack)
            DictionaryOfVariables.Add("promoCode", promoCode)

            Return DictionaryOfVariables
        End Get
    End Property


#Region "Properties"
    Friend Property ProductCatalog() As BLProductCatalog
        Get
            Return catalog
        End Get
        Set(ByVal value As BLProductCatalog)
            catalog = value
        End Set
    End Property

    ''' <summary>
    ''' Typed view of the catalog's cart. Price updates, undo flags and feature lookups all go
    ''' through it. It throws when catalog is Nothing or when the cart is not a BLShoppingCart.
    ''' </summary>
    Private ReadOnly Property sCart() As BLShoppingCart
        Get
            Return CType(catalog.Cart, BLShoppingCart)
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Reloads all six fields from the session at the start of each public call. A Nothing
    ''' trackingID reloads nothing. A missing session entry keeps the current fields. A stored
    ''' Nothing overwrites the field: after ClearCatalog, for example, catalog comes back as
    ''' Nothing, which makes GetCatalog rebuild it.
    ''' </summary>
    Protected Overrides Sub PopulateLocalVariables(ByVal trackingID As String)
        Try
            If Not trackingID Is Nothing Then
                MyBase.TrackingID = trackingID

                ' The stored snapshot is decoded through the dictionary constructor, so the key
                ' handling lives in one place.
                Dim DictionaryOfVariables As Dictionary(Of String, Object) = CType(Me.Session("CatalogManager"), Dictionary(Of String, Object))

                If Not DictionaryOfVariables Is Nothing Then
                    'convert Dictionary(of string,object) to BLCatalogManager
                    Dim tempObjectConverted As BLCatalogManager = New BLCatalogManager(DictionaryOfVariables)

                    'use BLCatalogManager to set the variable values
                    catalog = tempObjectConverted.catalog
                    ' Every field is copied, including Nothing values, so the session entry fully
                    ' replaces what this instance held.
                    featureList = tempObjectConverted.featureList
                    serviceFeatureList = tempObjectConverted.serviceFeatureList
                    rules = tempObjectConverted.rules
                    UndoStack = tempObjectConverted.UndoStack
                    promoCode = tempObjectConverted.promoCode
                End If
            End If

        Catch ex As Exception
            'log exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.CriticalError)
            'throw ex
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' trackID is not used. Storing a Nothing catalog makes the next GetCatalog query a new one,
    ''' while featureList, serviceFeatureList, rules, the undo stack and promo codes stay in the
    ''' session as they are.
    ''' </summary>
    Public Sub ClearCatalog(ByVal trackID As String)
        Me.catalog = Nothing
        Me.SetSession("CatalogManager", Me.ValuesForSetSession)
    End Sub

    ''' <summary>
    ''' Returns the session's catalog, or builds one when none is stored. National accounts get a
    ''' price-free catalog assembled from content-provider lists. Other accounts query the remote
    ''' offers service by address, or resubmit using IDs from an earlier response. Any failed or
    ''' empty response returns Nothing without touching the session. Both managers are written back
    ''' on success.
    ''' </summary>
    Public Overrides Function GetCatalog(ByVal trackID As String) As ICatalog

        Try
            PopulateLocalVariables(trackID)
            ' A stored catalog skips the whole build, but the session is still rewritten below.
            If catalog Is Nothing Then
                ' The account manager is decoded from its own session entry. Changes made here to
                ' the account (TrackingID, MSOID, AuthQuestion, the cleared persisted cart) reach
                ' the session only through the write back at the end.
                Dim BLAccountManager As BLAccountManager = New BLAccountManager(CType(Session("AccountManager"), Dictionary(Of String, Object)))
                ' National accounts never call the offers service. Their plans and bundles carry
                ' zero prices and undefined categories, and their features come from the content
                ' provider.
                If BLAccountManager.account.UserType = Enumerations.UserType.NationalAccount Then
                    'Populating the Product List with the DELUXE CHOICE MUSIC ONLY (WELRAVIO ID 65821)
                    Dim ownerLSTServicePlan = GetCatalogList("SERVICEPLAN")
                    ' Each plan is keyed by its ID, so a duplicate ID in the SERVICEPLAN list
                    ' makes Add throw ArgumentException, which is wrapped as "Cannot get Product
                    ' Catalog".
                    Dim servicePlanList As New Dictionary(Of String, ServicePlan)
                    If ownerLSTServicePlan.m_OWNERDATA IsNot Nothing Then
                        For Each sp As OWNERDATA In ownerLSTServicePlan.m_OWNERDATA
                            servicePlanList.Add(sp.ID, New ServicePlan(sp.ID, sp.Name, sp.DESCRIPTION, Decimal.Zero, _
                                                                       Decimal.Zero, Enumerations.GWYCategory.UNDEFINED, _
                                                                       Decimal.Zero, String.Empty, String.Empty, _
                                                                       String.Empty, String.Empty, Enumerations.ServiceType.UNDEDINED, _
                                                                       New Dictionary(Of String, Feature)))
                        Next
                    End If
                    ' For each bundle, the BUNDLE-SERVICEPLAN list is requested with the bundle's
                    ' ID. Only plan IDs already in servicePlanList become children, so a bundle
                    ' naming an unknown plan just omits it.
                    Dim ownerLST = GetCatalogList("BUNDLE")
                    Dim spList As New Dictionary(Of String, ServicePlan)
                    Dim bundleList As New Dictionary(Of String, Bundle)
                    If ownerLST.m_OWNERDATA IsNot Nothing Then
                        For Each bu As OWNERDATA In ownerLST.m_OWNERDATA
                            Dim bnlLst = GetCatalogList("BUNDLE-SERVICEPLAN", bu.ID)
                            For Each sp As OWNERDATA In bnlLst.m_OWNERDATA

                                ' Filters against the plan list built above, so each bundle child
                                ' is the very ServicePlan object held in servicePlanList.
                                If servicePlanList.ContainsKey(sp.ID) Then
                                    spList.Add(sp.ID, servicePlanList(sp.ID))
                                End If
                            Next
                            bundleList.Add(bu.ID, New Bundle(bu.ID, bu.Name, bu.DESCRIPTION, _
                                                          Decimal.Zero, Decimal.Zero, _
                                                          Decimal.Zero, String.Empty, _
                                                          String.Empty, String.Empty, _
                                                          String.Empty, spList))
                            ' Replaced rather than cleared, so the dictionary handed to the
                            ' previous Bundle is not changed by the next bundle's pass.
                            spList = New Dictionary(Of String, ServicePlan)
                        Next
                    End If
                    Dim nationalCatalog As New ProductCatalog(bundleList, servicePlanList)
                    catalog = New BLProductCatalog(nationalCatalog)
                    ' Any non-Nothing argument selects the content-provider branch of
                    ' PopulateFeatureList. The string itself is not read anywhere else.
                    Me.PopulateFeatureList("NATIONAL")
                Else

                    'web
                    Dim ralmeTec As IRalmeTec = CType(Activator.GetObject(GetType(IRalmeTec), System.Web.HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)

                    Dim gOffersRequest As EntityWELRAVIOServices.WELRAVIOQueryOffersRequest
                    Dim gOffersResponse As EntityWELRAVIOServices.WELRAVIOQueryOffersResponse

                    Dim gOffersResubmitRequest As EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitRequest
                    Dim gOffersResubmitResponse As EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitResponse


                    ' Address converted once and used only by the first-pass request.
                    Dim gwyAddress As Address = BLCommon.ConvertBLAddressToGwyAddress(CType(BLAccountManager.account.Address, BLAddress))
                    Dim account As BLAccount
                    account = BLAccountManager.account
                    ' Only these three user statuses query offers. Any other status skips the
                    ' query entirely, so catalog stays Nothing, the session is still written, and
                    ' Nothing is returned.
                    If account.UserStatus = Enumerations.UserStatus.AccountCreationFirstPass OrElse account.UserStatus = Enumerations.UserStatus.ExistingCustomer OrElse account.UserStatus = Enumerations.UserStatus.AccountCreationSecondPass Then

                        ' With no AddressID the first-pass query goes by address. Once an
                        ' AddressID exists, the resubmit query reuses the TrackingID, MSOID and
                        ' AddressID kept on the account from an earlier response.
                        If account.AddressID Is Nothing OrElse account.AddressID = String.Empty Then
                            'Include AffliateID while building the Offers Request.
                            gOffersRequest = New EntityWELRAVIOServices.WELRAVIOQueryOffersRequest(gwyAddress, Nothing, account.AffliateID)
                            If Not account Is Nothing Then
                                gOffersRequest.RegionID = account.RegionID
                                gOffersRequest.KMAID = account.KMAID
                                gOffersRequest.BillingStationID = account.BillingCode
                                If Not account.FTA Is Nothing Then
                                    gOffersRequest.FTA = account.FTA
                                End If
                                ' Promo codes ride only on this first-pass request. The resubmit
                                ' request never carries them.
                                If Not promoCode Is Nothing Then
                                    gOffersRequest.PromotionCode = promoCode
                                End If
                            End If

                            ' The response is cast to the first-pass response type, so it must be
                            ' that type or the cast throws and the call fails with "Cannot get
                            ' Product Catalog".
                            gOffersResponse = CType(ralmeTec.QueryOffers(gOffersRequest), EntityWELRAVIOServices.WELRAVIOQueryOffersResponse)
                            If Not gOffersResponse Is Nothing Then
                                ' A response flagged as an exception is logged with the street and
                                ' zip, and Nothing is returned. The session is left unwritten, so
                                ' the next call retries.
                                If gOffersResponse.Exception Then
                                    'Cannot retrive Catalog for given address
                                    'Must tell the user cannot make offer
                                    'log exception
                                    BLCommon.LogException(New ApplicationException("Catalog Manager: Cannot retrive Catalog for Address : " + account.Address.Street1 + "," + account.Address.Street2 + "," + account.Address.Zip), Enumerations.ExceptionSeverity.CriticalError)
                                    'return nothing
                                    Return Nothing
                                Else
                                    'set the Tracking ID and MSOID in the account object
                                    account.TrackingID = gOffersResponse.TrackingID
                                    ' TrackingID and MSOID are kept on the account, which is saved
                                    ' at the end of this method, so a later resubmit request can
                                    ' send them back.
                                    account.MSOID = gOffersResponse.MSOID

                                    ' A response with no catalog also returns Nothing. rules and
                                    ' the question list stay unchanged.
                                    If gOffersResponse.ProductCatalog Is Nothing Then
                                        'Opps. product catalog is missing from here....
                                        'act according. We do not have a catalog at all.
                                        'For now like to return Nothing.
                                        Return Nothing
                                    Else
                                        catalog = New BLProductCatalog(gOffersResponse.ProductCatalog)
                                        ' Rules are replaced only on this path. A resubmit keeps
                                        ' the rule set loaded from the session.
                                        rules = gOffersResponse.Rules
                                    End If

                                    ' Questions are rebuilt only from first-pass responses,
                                    ' because only that response type is passed here.
                                    BuildGeneralQuestionList(gOffersResponse, account)

                                End If
                            Else
                                'log exception
                                BLCommon.LogException(New ApplicationException("Cannot retrive Catalog for Address : " + account.Address.Street1 + "," + account.Address.Street2 + "," + account.Address.Zip), Enumerations.ExceptionSeverity.CriticalError)
                                'return nothing
                                Return Nothing
                            End If
                        Else
                            ' Resubmit request built from IDs stored on the account by a previous
                            ' first-pass call. No address or promo codes are sent.
                            gOffersResubmitRequest = New EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitRequest(account.TrackingID, account.MSOID, account.AddressID, account.AffliateID)

                            If Not account Is Nothing Then

                                gOffersResubmitRequest.RegionID = account.RegionID
                                gOffersResubmitRequest.KMAID = account.KMAID
                                gOffersResubmitRequest.BillingStationID = account.BillingCode
                                If Not account.FTA Is Nothing Then
                                    gOffersResubmitRequest.FTA = account.FTA
                                End If
                            End If

                            ' Same failure handling as the first pass: an exception flag, a
                            ' Nothing response or a missing catalog returns Nothing and leaves the
                            ' session unwritten.
                            gOffersResubmitResponse = CType(ralmeTec.QueryOffersResubmit(gOffersResubmitRequest), EntityWELRAVIOServices.WELRAVIOQueryOffersResubmitResponse)
                            If Not gOffersResubmitResponse Is Nothing Then
                                If gOffersResubmitResponse.Exception Then
                                    'Cannot retrive Catalog for given address
                                    'Must tell the user cannot make offer
                                    'log exception
                                    BLCommon.LogException(New ApplicationException("Cannot retrive Catalog for Address : " + account.Address.Street1 + "," + account.Address.Street2 + "," + account.Address.Zip), Enumerations.ExceptionSeverity.CriticalError)
                                    'return nothing
                                    Return Nothing
                                Else
                                    If Not gOffersResubmitResponse.ProductCatalog Is Nothing Then
                                        catalog = New BLProductCatalog(gOffersResubmitResponse.ProductCatalog)
                                    Else
                                        'Opps. product catalog is missing from here....
                                        'act according. We do not have a catalog at all.
                                        'For now like to return Nothing.
                                        Return Nothing
                                    End If
                                End If
                            Else
                                'log exception
                                BLCommon.LogException(New ApplicationException("Cannot retrive Catalog for Address : " + account.Address.Street1 + "," + account.Address.Street2 + "," + account.Address.Zip), Enumerations.ExceptionSeverity.CriticalError)
                                'return nothing
                                Return Nothing
                            End If
                        End If

                        ' Removable flags are set on the catalog's own feature objects before
                        ' featureList is built. featureList holds those same objects, so the flags
                        ' are visible through it.
                        SetRemovableProperty()
                        ' With no argument, the feature list is built from the catalog's plans.
                        ' This happens only when featureList is still Nothing in the session.
                        PopulateFeatureList()
                        ' A returning user's persisted cart is replayed only after featureList
                        ' exists, because the replay resolves every feature through featureList.
                        If account.IsReturningUser Then
                            PopulateCartIfPersisted(BLAccountManager)
                        End If
                    End If
                End If
                ' Catalog state and account state are saved together, so the account's new
                ' tracking IDs and questions stay consistent with the catalog they came with.
                Me.SetSession("CatalogManager", Me.ValuesForSetSession)
                Me.SetSession("AccountManager", BLAccountManager.ValuesForSetSession)

            End If
            ' Either the catalog stored in the session or the one built above. It is Nothing when
            ' the user status matched none of the three query statuses.
            Return catalog


        Catch ae As ApplicationException
            'log exception
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            'throw ae
            Throw ae
        Catch ex As Exception
            'log exception
            Dim et As New ApplicationException("Cannot get Product Catalog", ex)
            ' Anything other than ApplicationException is wrapped with a fixed message before
            ' being logged and rethrown.
            BLCommon.LogException(et, Enumerations.ExceptionSeverity.CriticalError)
            'throw et
            Throw et
        End Try
    End Function

    ' Take Response (WELRAVIOQueryOffersResponse), and a Account object, 
    ' add to account.WELRAVIO_AuthQuestion a list of auth questions for the user to respond to
    Private Sub BuildGeneralQuestionList(ByVal providerResponse As EntityWELRAVIOServices.WELRAVIOQueryOffersResponse, ByVal account As BLAccount)

        ' new customers
        If Not providerResponse.CustomerAuthFieldDefinition.NewCustomer Is Nothing Then

            ' A fresh dictionary replaces any earlier questions whenever a new-customer list is
            ' present. The existing-customer block below only creates one if none exists, so both
            ' lists merge into one dictionary keyed by question ID, and the first entry seen for
            ' an ID wins.
            account.AuthQuestion = New Dictionary(Of String, IAccount.IAuthQuestion)
            Dim newAuthQ As BLG2BAuthQuestion

            ' provider sends back a list of ccmCustomerFieldInfo (on this node - NewCustomer)
            For z As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.NewCustomer.Count - 1

                ' for each ccmCustomerFieldInfo - look at a string array CustomAuth(), and for each string a new question ID
                ' CustomAuth is a LIST of strings receiving a LIST of QuestionIDs that are typeOf CustomerFieldName
                If Not providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth Is Nothing Then
                    ' Each CustomAuth entry becomes one CustomerFieldName question carrying the
                    ' provider's ID, description, length limit, boolean flag and masking flag.
                    For a As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth.Count - 1

                        ' A new object per entry, because each one is stored in the dictionary by
                        ' reference.
                        newAuthQ = New BLG2BAuthQuestion

                        '------------------------------------------------------------
                        newAuthQ.CustomerType = CustomerType.NewCustomer

                        ' This ID becomes the dictionary key below. An entry with no authFieldID
                        ' would reach ContainsKey with Nothing, which throws
                        ' ArgumentNullException.
                        newAuthQ.QuestionID = providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth(a).authFieldID

                        newAuthQ.IsBoolean = providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth(a).booleanField

                        newAuthQ.QuestionDescription = providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth(a).description

                        newAuthQ.MaxLen = providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth(a).maxLen

                        If Not providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth(a).name Is Nothing Then
                            ' Names are normalised to trimmed upper case. A Nothing name leaves
                            ' QuestionName unset instead of throwing.
                            newAuthQ.QuestionName = providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth(a).name.Trim.ToUpper
                        End If

                        newAuthQ.AuthQuestionType = eAuthQuestionType.CustomerFieldName
                        newAuthQ.IsMasked = providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).CustomAuth(a).privateField

                        ' The ID is trimmed before the comparison, so an ID of " 300 " also
                        ' matches. Only ExistingCustomer accounts get the answer filled in.
                        If Not newAuthQ.QuestionID Is Nothing Then
                            ' UserResponded = true for question 300 when the user is already an existing customer
                            If newAuthQ.QuestionID.Trim = "300" Then
                                If account.UserStatus = Enumerations.UserStatus.ExistingCustomer Then
                                    newAuthQ.UserResponded = True
                                    newAuthQ.AnswerFromUser = "true"
                                End If

                            End If
                        End If

                        ' A question already added keeps its first definition. Later duplicates
                        ' from other field-info nodes are ignored.
                        If Not account.AuthQuestion.ContainsKey(newAuthQ.QuestionID) Then
                            account.AuthQuestion.Add(newAuthQ.QuestionID, newAuthQ)
                        End If
                    Next
                End If

                If Not providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).StandardAuth Is Nothing Then
                    ' StandardAuth entries carry only a value. Its ToString supplies both the ID
                    ' and the upper-cased name, and CustomerType is left at the question object's
                    ' default.
                    For a As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).StandardAuth.Count - 1

                        newAuthQ = New BLG2BAuthQuestion

                        '------------------------------------------------------------
                        newAuthQ.QuestionID = providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).StandardAuth(a).ToString

                        ' used for UI (capitalized "left nav" strings)
                        newAuthQ.QuestionName = providerResponse.CustomerAuthFieldDefinition.NewCustomer(z).StandardAuth(a).ToString.Trim.ToUpper

                        ' standard auth is always subscriber answer
                        newAuthQ.AuthQuestionType = eAuthQuestionType.SubscriberAnswer

                        ' add to account
                        If Not account.AuthQuestion.ContainsKey(newAuthQ.QuestionID) Then
                            ' Same first-wins rule as the custom questions, so a standard question
                            ' whose ID matches a custom one is dropped.
                            account.AuthQuestion.Add(newAuthQ.QuestionID, newAuthQ)
                        End If

                    Next
                End If

            Next
        End If

        ' existing customers
        If Not providerResponse.CustomerAuthFieldDefinition.ExistingCustomer Is Nothing Then

            ' Keeps questions added by the new-customer block. A response with only an
            ' existing-customer list still gets a dictionary.
            If account.AuthQuestion Is Nothing Then
                account.AuthQuestion = New Dictionary(Of String, IAccount.IAuthQuestion)
            End If

            ' The existing-customer block mirrors the new-customer one, except that CustomerType
            ' is ExistingCustomer and the dictionary is reused rather than replaced.
            Dim newAuthQ As BLG2BAuthQuestion

            ' provider sends back a list of ccmCustomerFieldInfo (on this node - ExistingCustomer)
            For z As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.ExistingCustomer.Count - 1

                ' for each ccmCustomerFieldInfo - look at a string array CustomAuth(), and for each string a new question ID
                ' CustomAuth is a LIST of strings receiving a LIST of QuestionIDs that are typeOf CustomerFieldName
                If Not providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth Is Nothing Then
                    ' Custom fields for existing customers, handled exactly as above, including
                    ' the "300" pre-answer.
                    For a As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth.Count - 1

                        newAuthQ = New BLG2BAuthQuestion

                        '------------------------------------------------------------
                        newAuthQ.CustomerType = CustomerType.ExistingCustomer

                        ' Must not be Nothing, for the same ContainsKey reason as in the
                        ' new-customer block.
                        newAuthQ.QuestionID = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth(a).authFieldID

                        newAuthQ.IsBoolean = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth(a).booleanField

                        newAuthQ.QuestionDescription = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth(a).description

                        newAuthQ.MaxLen = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth(a).maxLen

                        If Not providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth(a).name Is Nothing Then
                            If Not providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth(a).name Is Nothing Then
                                newAuthQ.QuestionName = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth(a).name.Trim.ToUpper
                            End If
                        End If

                        newAuthQ.AuthQuestionType = eAuthQuestionType.CustomerFieldName
                        newAuthQ.IsMasked = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).CustomAuth(a).privateField

                        ' UserResponded = true for question 300 when the user is already an existing customer
                        If Not newAuthQ.QuestionID Is Nothing Then

                            If newAuthQ.QuestionID.Trim = "300" Then
                                If account.UserStatus = Enumerations.UserStatus.ExistingCustomer Then
                                    newAuthQ.UserResponded = True
                                    newAuthQ.AnswerFromUser = "true"
                                End If

                            End If

                        End If

                        ' A question ID already defined by the new-customer list keeps that
                        ' definition, including its CustomerType.
                        If Not account.AuthQuestion.ContainsKey(newAuthQ.QuestionID) Then
                            account.AuthQuestion.Add(newAuthQ.QuestionID, newAuthQ)
                        End If
                    Next
                End If

                If Not providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).StandardAuth Is Nothing Then
                    ' Standard questions for existing customers, added only when their ID is not
                    ' yet present.
                    For a As Integer = 0 To providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).StandardAuth.Count - 1

                        newAuthQ = New BLG2BAuthQuestion

                        '------------------------------------------------------------
                        newAuthQ.QuestionID = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).StandardAuth(a).ToString

                        ' used for UI (capitalized "left nav")
                        newAuthQ.QuestionName = providerResponse.CustomerAuthFieldDefinition.ExistingCustomer(z).StandardAuth(a).ToString.Trim.ToUpper

                        ' standard is always subscriber answer
                        newAuthQ.AuthQuestionType = eAuthQuestionType.SubscriberAnswer

                        ' add to global account dictionary
                        If Not account.AuthQuestion.ContainsKey(newAuthQ.QuestionID) Then
                            ' The account object is shared with the caller, so these questions
                            ' reach the session when GetCatalog saves the account manager.
                            account.AuthQuestion.Add(newAuthQ.QuestionID, newAuthQ)
                        End If


                    Next
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Reloads the session and builds featureList only if it is still missing. A missing catalog at
    ''' that point throws inside PopulateFeatureList and surfaces as "Cannot get Features".
    ''' </summary>
    Public Overrides Function GetFeatures(ByVal trackID As String) As Generic.Dictionary(Of String, ISubCartItem)
        Try
            PopulateLocalVariables(trackID)
            ' With no argument the list comes from the catalog's plans, the same path GetCatalog
            ' takes for non-national accounts.
            PopulateFeatureList()
            Return featureList
        Catch ae As ApplicationException
            'log exception
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            'throw ae
            Throw ae
        Catch ex As Exception
            'log exception
            Dim et As New ApplicationException("Cannot get Features", ex)
            BLCommon.LogException(et, Enumerations.ExceptionSeverity.CriticalError)
            'throw et
            Throw et
        End Try
    End Function

    ''' <summary>
    ''' Fetches one XML list from the content provider and deserialises it into an OWNERLIST. The
    ''' XML root element must be named OWNERLIST.
    ''' </summary>
    Private Function GetCatalogList(ByVal Code As String, Optional ByVal PlayBookID As String = Nothing) As OWNERLIST
        Dim root As New Xml.Serialization.XmlRootAttribute("OWNERLIST")
        Dim dic As Dictionary(Of Integer, String)
        Try
            Dim xml As String
            Dim serializer As Xml.Serialization.XmlSerializer
            Dim stringReader As System.IO.StringReader
            Dim cp As IContentProvider = CType(Activator.GetObject(GetType(IContentProvider), System.Web.HttpContext.Current.Application("RemoteURL_ContentProvider")), IContentProvider)
            ' Code is matched case-insensitively. PlayBookID is used only by EPC and
            ' BUNDLE-SERVICEPLAN. Any other code leaves xml Nothing, and the StringReader
            ' constructor then throws ArgumentNullException.
            Select Case (Code.ToUpper)
                Case "SERVICEPLAN"
                    xml = cp.GetServicePlanList
                Case "BUNDLE"
                    xml = cp.GetBundleList
                Case "FEATURE"
                    xml = cp.GetFeatureList
                Case "EPC"
                    xml = cp.GetEPCIDList(PlayBookID)
                Case "BUNDLE-SERVICEPLAN"
                    xml = cp.GetServicePlanIDByBundleList(PlayBookID)
            End Select
            ' The content provider returns the XML as text, so it is read from memory rather than
            ' from a stream.
            stringReader = New System.IO.StringReader(xml)
            ' The root attribute is supplied explicitly, so the element name does not depend on
            ' how OWNERLIST is decorated.
            serializer = New Xml.Serialization.XmlSerializer(GetType(OWNERLIST), root)
            Return CType(serializer.Deserialize(stringReader), OWNERLIST)
        Catch ex As Exception
            ' Rethrows with the original stack trace. Callers such as GetCatalog do the logging
            ' and wrapping.
            Throw
        Finally
            dic = Nothing
            root = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds featureList once. Any non-Nothing argument loads a flat, price-free list from the
    ''' content provider. Nothing derives the list, and serviceFeatureList, from the catalog's
    ''' plans. A list already present is kept even when the catalog has since been rebuilt.
    ''' </summary>
    Private Sub PopulateFeatureList(Optional ByVal providerFactory As String = Nothing)
        Try
            ' Reloaded lists from the session are reused, so this build runs at most once per
            ' session until featureList is cleared.
            If featureList Is Nothing Then
                ' Content-provider branch used for national accounts. It fills featureList only,
                ' so serviceFeatureList, and with it FindServicePlan, gets nothing from this path.
                If Not providerFactory Is Nothing Then
                    featureList = New Dictionary(Of String, ISubCartItem)

                    ' Every FEATURE entry becomes a childless BLFeature with zero prices and
                    ' undefined categories, so none of them can serve as a parent in later choice
                    ' lookups.
                    Dim ownerList = GetCatalogList("FEATURE")
                    If ownerList.m_OWNERDATA IsNot Nothing Then
                        For Each ow As OWNERDATA In ownerList.m_OWNERDATA
                            Dim feature As New BLFeature(New Feature(ow.ID, ow.Name, ow.DESCRIPTION, _
                                                                  Enumerations.GWYCategory.UNDEFINED, _
                                                                  Enumerations.ServiceType.UNDEDINED, _
                                                                  Enumerations.FeatureCategory.UNDEFINED, _
                                                                  Enumerations.GWYFeatureType.UNDEFINED, _
                                                                  Decimal.Zero, Decimal.Zero, Enumerations.PriceFrequency.RECURRING, _
                                                                  True, New Dictionary(Of String, Feature), 0, 0, 0, 0, String.Empty, 0, Enumerations.GwyCustomizationInputType.UNDEFINED, Nothing))
                            ' Keyed by feature ID, so a duplicate ID in the content-provider list
                            ' throws ArgumentException.
                            featureList.Add(feature.ID, feature)
                        Next
                    End If
                Else
                    ' Catalog branch: walks every plan's top-level features and their children.
                    featureList = New Dictionary(Of String, ISubCartItem)
                    ' Only catalog.ServicePlans is walked. Plans reachable only through a bundle
                    ' contribute nothing unless they are also in this collection.
                    For Each sp As BLServicePlan In catalog.ServicePlans.Values
                        For Each f As ISubCartItem In sp.Features.Values
                            AddToServiceFeatures(f, sp.ID)
                            ' Only childless features are kept by AddToFeatureList. A parent
                            ' feature with choices is represented only by its children.
                            AddToFeatureList(f)
                            ' Children are the selectable choices. They are added so that callers
                            ' can pass a choice ID directly.
                            For Each c As ISubCartItem In f.Children.Values
                                AddToFeatureList(c)
                            Next
                        Next
                    Next
                End If
                ' The new list is stored at once, so a failure later in the same request does not
                ' force a rebuild.
                Me.SetSession("CatalogManager", Me.ValuesForSetSession)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Function ServiceAvailable(ByVal type As Enumerations.ServiceType) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Marks every feature in the catalog as removable or not, for plans inside bundles and for
    ''' standalone plans alike. featuresByCategory caches each category's base-feature list, so it
    ''' is computed once per category.
    ''' </summary>
    Private Sub SetRemovableProperty()
        Try
            ' Starts as Nothing. The callee takes it ByVal and reassigns it, so only
            ' featuresByCategory carries results from one plan to the next.
            Dim basefeatures As List(Of String)
            Dim featuresByCategory As New Dictionary(Of Enumerations.Category, List(Of String))
            ' Bundle children are visited before the standalone plans. A plan present in both
            ' simply gets the same flags twice.
            For Each bundle As BLBundle In catalog.Bundles.Values
                For Each sp As BLServicePlan In bundle.Children.Values
                    SetRemovableForServicePlan(sp, basefeatures, featuresByCategory)
                Next
            Next
            ' Standalone catalog plans reuse the per-category cache filled by the bundle pass.
            For Each sp As BLServicePlan In catalog.ServicePlans.Values

                SetRemovableForServicePlan(sp, basefeatures, featuresByCategory)
            Next
        Catch ex As Exception
            Throw New ApplicationException("Exception setting removable property for features", ex)
        End Try
    End Sub

    ' Promo codes received from the user are stored here
    ' and sent with the offers request
    '
    ' & only save a promo code if not already in the dictionary
    Public Sub PopulatePromoCodes(ByVal pc As String)
        If promoCode Is Nothing Then
            promoCode = New Dictionary(Of String, String)
        End If

        If Not promoCode.ContainsKey(pc) Then
            promoCode.Add(pc, pc)
        End If
    End Sub


    ''' <summary>
    ''' A childless feature is non-removable when its ID is in its category's base list. A feature
    ''' with children is non-removable while every child is removable. For example, with base list
    ''' {A, B}, leaf A is fixed, leaf C is removable, and parent P with children x and y is fixed
    ''' while x and y are removable.
    ''' </summary>
    Private Sub SetRemovableForServicePlan(ByVal sp As BLServicePlan, ByVal basefeatures As List(Of String), ByVal featuresByCategory As Dictionary(Of Enumerations.Category, List(Of String)))
        ' The cache is keyed by the plan's category, so plans sharing a category share one base
        ' list.
        If featuresByCategory.ContainsKey(sp.Category) Then
            basefeatures = featuresByCategory(sp.Category)
        Else
            basefeatures = GetBasePlanFeaturesForCategory(sp.Category)
            featuresByCategory.Add(sp.Category, basefeatures)
        End If
        ' Every feature value is cast to BLFeature, so a plan holding another ISubCartItem type
        ' throws and is wrapped by SetRemovableProperty.
        For Each f As BLFeature In sp.Features.Values
            ' A feature with no children or an empty child set is treated as a leaf.
            If f.Children Is Nothing OrElse f.Children.Count = 0 Then
                If basefeatures.Contains(f.ID) Then
                    f.ISRemovable = False
                Else
                    f.ISRemovable = True
                End If
            Else
                ' A parent stays fixed, but its individual choices can always be removed.
                f.ISRemovable = False
                For Each c As BLFeature In f.Children.Values
                    c.ISRemovable = True
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the childless feature IDs that count as base for a category. For DigitalCable, this
    ''' is the union of leaves across all DigitalCable plans, duplicates included. Every other
    ''' category gets the leaves of the single Video plan that the rules rank first.
    ''' </summary>
    Private Function GetBasePlanFeaturesForCategory(ByVal category As Enumerations.Category) As List(Of String)
        Dim features As New List(Of String)
        ' Equals on the enum compares values, the same as =.
        If category.Equals(Enumerations.Category.DigitalCable) Then
            For Each sp As BLServicePlan In catalog.ServicePlans.Values
                If sp.Category.Equals(Enumerations.Category.DigitalCable) Then
                    For Each f As BLFeature In sp.Features.Values
                        If f.Children Is Nothing OrElse f.Children.Count = 0 Then
                            features.Add(f.ID)
                        End If
                    Next
                End If
            Next
        Else
            ' Only Video plans are candidates, whichever category was requested.
            Dim ids As New List(Of String)
            For Each sp As ISubCartItem In catalog.ServicePlans.Values
                If sp.Category = Enumerations.Category.Video Then
                    ids.Add(sp.ID)
                End If
            Next
            ' The rules choose one plan from the candidate IDs.
            Dim basedefault As String = rules.GetPriorityServicePlan(ids)
            ' If the chosen ID is not in the catalog, the list stays empty, so every leaf of plans
            ' in that category becomes removable.
            If catalog.ServicePlans.ContainsKey(basedefault) Then
                Dim sp As BLServicePlan = CType(catalog.ServicePlans(basedefault), BLServicePlan)
                For Each f As BLFeature In sp.Features.Values
                    If f.Children Is Nothing OrElse f.Children.Count = 0 Then
                        features.Add(f.ID)
                    End If
                Next
            End If
        End If
        Return features
    End Function

    Private Function GetFeatureCategory(ByVal c As Enumerations.GWYCategory) As Enumerations.FeatureCategory
        Select Case c
            Case Enumerations.GWYCategory.UNDEFINED
                Return Enumerations.FeatureCategory.UNDEFINED
            Case Enumerations.GWYCategory.Video
                Return Enumerations.FeatureCategory.Video
            Case Enumerations.GWYCategory.Phone
                Return Enumerations.FeatureCategory.PhoneEquipment
            Case Else
                Return Enumerations.FeatureCategory.Other
        End Select
    End Function


#Region "Add/Remove Cart Item"

    ''' <summary>
    ''' trackingID is not used. The cart is emptied and featureList is refreshed, so no feature
    ''' still reports selections from the old cart.
    ''' </summary>
    Friend Sub ClearShoppingCart(ByVal trackingID As String)
        Try
            ' The cart object itself is cleared in place, so sCart and catalog.Cart keep pointing
            ' at the same, now empty, cart.
            catalog.ClearCart()
            ' Without this refresh, featureList would keep the old cart's selected flags.
            RefreshFeatureList()
        Catch e As Exception
            Dim ae As New ApplicationException("Cannot Clear cart", e)
            ' Logged as Warning, not CriticalError, before the wrapped exception is rethrown to
            ' the add methods that called it.
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.Warning)
            Throw ae
        End Try
    End Sub

    ''' <summary>
    ''' Adds a bundle or a standalone service plan by ID. Bundle IDs are checked first. Adding a
    ''' bundle replaces any bundle already in the cart, carrying over matching plan choices. An ID
    ''' in neither collection adds nothing and returns whatever _message held.
    ''' </summary>
    Public Overrides Function AddCartItem(ByVal trackID As String, ByVal itemID As String) As INotification
        Try
            PopulateLocalVariables(trackID)
            ' An order already submitted is cleared before the new selection, so a fresh order
            ' starts from an empty cart.
            If catalog.Cart.Submitted Then
                ClearShoppingCart(trackID)
                CType(catalog.Cart, BLShoppingCart).OrderSubmitted = False
            End If
            ' Bundles take precedence: an ID present in both collections is handled as a bundle.
            If catalog.Bundles.ContainsKey(itemID) Then
                Dim b As ICartItem = catalog.Bundles(itemID)
                _message = New Notification(Enumerations.NotificationAction.Add, b.Name, Enumerations.NotificationCode.SelectedBundle)
                ' Only the first bundle in the cart is replaced, since the cart allows one bundle
                ' at a time through this path.
                If Not catalog.Cart.CartItems Is Nothing Then
                    For Each i As ICartItem In catalog.Cart.CartItems.Values
                        If i.Type = Enumerations.ItemType.Bundle Then
                            For Each sp As BLServicePlan In i.Children.Values
                                For Each b_sp As ISubCartItem In b.Children.Values
                                    If sp.ID = b_sp.ID Then
                                        ' Choices from the old bundle's plan move to the new
                                        ' bundle's plan with the same ID, so the shopper's picks
                                        ' survive the swap.
                                        UpdateSelectedChoices(sp, CType(b_sp, ICartItem))
                                        Exit For
                                    End If
                                Next
                            Next
                            'remove bundle
                            Me.RemoveCartItem(trackID, i.ID)
                            ' RemoveCartItem has just changed the collection being enumerated, so
                            ' the loop must stop here.
                            Exit For
                        End If
                    Next
                End If
                ' Each plan is added on its own with bundling enabled, so DynamicBundle can fold
                ' the plans into the best-matching bundle. A plan ID that is not in
                ' catalog.ServicePlans throws KeyNotFoundException here.
                For Each asp As ISubCartItem In b.Children.Values
                    AddItemToCart(catalog.ServicePlans(asp.ID), Nothing, True)
                Next
            ElseIf catalog.ServicePlans.ContainsKey(itemID) Then
                ' Standalone plans go through the same AddItemToCart path, which removes another
                ' plan of the same category first.
                Dim b As ICartItem = catalog.ServicePlans(itemID)
                _message = New Notification(Enumerations.NotificationAction.Add, b.Name, Enumerations.NotificationCode.SelectedBundle)
                ' No explicit selections are passed, so AddItemToCart snapshots the current cart
                ' itself.
                AddItemToCart(b, Nothing, True)
            End If
            ' Any add discards undo history, including the removal RemoveCartItem pushed during a
            ' bundle swap.
            ClearUnDoStack()
            Me.RefreshFeatureList()
            ' Prices are recomputed after the feature refresh, so they reflect the final cart.
            sCart.UpdateCartItemsPrice()
            Me.SetSession("CatalogManager", Me.ValuesForSetSession)
            Return _message
        Catch e As ApplicationException
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw
        Catch ex As Exception
            Dim e As New ApplicationException("Cannot add item to cart", ex)
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw e
        End Try
    End Function

    ''' <summary>
    ''' Core add: takes a selection snapshot, marks the item selected, removes a same-category plan,
    ''' puts the item in the cart and refreshes the catalog. It then optionally bundles.
    ''' doDynamicBundle is False when the item being added is itself the bundle DynamicBundle chose,
    ''' which stops it from bundling again.
    ''' </summary>
    Private Sub AddItemToCart(ByVal item As ICartItem, Optional ByVal userSelectionList As Dictionary(Of String, CartSelections) = Nothing, Optional ByVal doDynamicBundle As Boolean = True)
        Dim userSelections As Dictionary(Of String, CartSelections)
        ' Callers that already adjusted selections pass them in. Others get a fresh snapshot of
        ' the cart.
        If userSelectionList Is Nothing Then
            userSelections = GetCartItemsWithcategory()
        Else
            userSelections = userSelectionList
        End If
        ' The item's own entry is always typed ServicePlan, even when the item is a bundle.
        If Not userSelections.ContainsKey(item.ID) Then
            Dim selection As New CartSelections
            selection.Category = item.Category
            selection.FeatureType = Enumerations.FeatureType.ServicePlan
            userSelections.Add(item.ID, selection)
        End If
        ' A first item in an empty cart has nothing to conflict with.
        If Not catalog.Cart.CartItems Is Nothing Then
            If item.Type = Enumerations.ItemType.ServicePlan Then
                CheckForCategory(userSelections, item)
            End If
        End If
        ' The item enters the cart before Refresh, so the refresh sees it in place.
        sCart.AddCartItem(item)
        ' The flags passed to Refresh mean add, not remove, with the selection map deciding which
        ' features end up selected.
        catalog.Refresh(item, False, True, userSelections)
        ' Runs after the refresh so Bundled sees the updated selections, including the item just
        ' added.
        If doDynamicBundle Then
            DynamicBundle(item, userSelections)
        End If
    End Sub

    ''' <summary>
    ''' Adds a feature by ID, optionally under a parent. TV equipment whose parent is a TV slot
    ''' takes the slot path. Every other item takes either the plan-matching path (no parent) or the
    ''' in-cart plan path (with a parent). An itemID missing from featureList returns Nothing.
    ''' </summary>
    Public Overrides Function AddSubCartItemWithParent(ByVal trackID As String, ByVal itemID As String, ByVal ParentID As String) As INotification

        Dim ISubItem As ISubCartItem
        Dim IsHDTVReceiver As Boolean = False
        ' Loaded once per instance. UpdateSelectedChoices reloads it on every add or remove
        ' anyway.
        If receivers Is Nothing Then
            receivers = (GenerateReceivers)
        End If
        Try
            ' No parent, or a parent that is not a receiver key, means an ordinary feature.
            If ParentID Is Nothing Then
                IsHDTVReceiver = False
            ElseIf Not receivers.ContainsKey(ParentID) Then
                IsHDTVReceiver = False
            Else
                ' Parents of kind HDTV_TIER or HDTV_OR_DVR_SERVICE are service features, not TV
                ' slots, so their children take the ordinary path.
                Select Case receivers(ParentID)
                    Case BLCommon.Receivers.HDTV_TIER, BLCommon.Receivers.HDTV_OR_DVR_SERVICE
                        IsHDTVReceiver = False
                    Case Else
                        ' Multi-room boxes and their companion equipment are ordinary even under a
                        ' TV slot. For example, a TV_2 parent with an HD item takes the slot path,
                        ' while a TV_2 parent with DVR_MULTI does not. In this branch itemID must
                        ' itself be a receivers key, or the lookup throws.
                        Select Case receivers(itemID)
                            Case BLCommon.Receivers.DVR_MULTI, BLCommon.Receivers.HD_MULTI, BLCommon.Receivers.EQUIP_2, BLCommon.Receivers.HD_EQUIP_2
                                IsHDTVReceiver = False
                            Case Else
                                IsHDTVReceiver = True
                        End Select
                End Select

            End If

            ' Only the ordinary path clears a submitted order first.
            If IsHDTVReceiver = False Then
                PopulateLocalVariables(trackID)
                If catalog.Cart.Submitted Then
                    ClearShoppingCart(trackID)
                    CType(catalog.Cart, BLShoppingCart).OrderSubmitted = False
                End If
                ' itemID must be a featureList entry. Otherwise the method falls through and
                ' returns Nothing.
                If featureList.TryGetValue(itemID, ISubItem) Then
                    _message = New Notification(Enumerations.NotificationAction.Add, ISubItem.Name, Enumerations.NotificationCode.SelectedBundle)
                    ' Without a parent, the best plan is chosen by scoring. With a parent, the
                    ' plan already in the cart for the item's category is used.
                    If ParentID Is Nothing Then
                        AddSubItemToCart(ISubItem)
                    Else
                        AddSubItemToCart_Checkout(ISubItem)
                    End If
                    Return _message
                End If
            Else
                ' Slot path: the parent ID names the TV slot that receives the item.
                PopulateLocalVariables(trackID)
                If featureList.TryGetValue(itemID, ISubItem) Then
                    _message = New Notification(Enumerations.NotificationAction.Add, ISubItem.Name, Enumerations.NotificationCode.SelectedBundle)
                    AddSubItemToCart(ISubItem, ParentID)
                    Return _message
                End If
            End If
        Catch ae As ApplicationException
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        Catch ex As Exception
            Dim e As New ApplicationException("Cannot add feature to Cart")
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw e
        End Try
        ' Reached when itemID is not in featureList.
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds a choice or leaf feature by choosing the plan that best fits all selections of the
    ''' item's category. Along the way it drops one conflicting selection and deselects that
    ''' conflict in its parent, selects the new choice, then re-adds the plan so bundling and prices
    ''' follow.
    ''' </summary>
    Private Sub AddSubItemToCart(ByVal item As ISubCartItem)
        If Not item Is Nothing Then
            ' A fresh snapshot, so the edits below do not touch the cart until AddItemToCart
            ' applies them.
            Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If userSelections Is Nothing Then
                userSelections = New Dictionary(Of String, CartSelections)
            End If
            Dim selection As New CartSelections
            selection.Category = item.Category
            selection.FeatureType = item.FeatureType
            If Not userSelections.ContainsKey(item.ID) Then
                userSelections.Add(item.ID, selection)
            End If
            ' Conflicts are dropped before scoring, so a conflicting feature cannot pull the
            ' choice toward its own plan.
            Dim conflictItemID As String = RemoveConflictingFeatures(item.ID, userSelections)
            ' Scored against the selections of the item's category only.
            Dim sp As BLServicePlan = FindServicePlan(item.Category, userSelections)
            ' If the winning plan is not yet in the cart, the notification names it, because
            ' adding the feature also switches plans.
            If Not CType(catalog.Cart, BLShoppingCart).ContainsThisKey(sp.ID) Then
                _message.SetMessageResult(String.Empty, sp.Name, Enumerations.NotificationCode.SelectedBundleServicePlan, Enumerations.NotificationSeverity.IsMessage)
            End If
            ' Only one conflicting ID is handled, the first one RemoveConflictingFeatures found.
            If Not conflictItemID Is Nothing AndAlso Not sp Is Nothing Then
                Dim oldObjFeature As BLFeature = FindOption(sp.ID, conflictItemID)
                If Not oldObjFeature Is Nothing Then
                    UpdateSelectedChoices(oldObjFeature, conflictItemID, False, userSelections, Nothing)
                End If
            End If

            ' FindOption returns the parent feature that lists the item as a child. A top-level
            ' feature returns Nothing, and then only the plan is re-added.
            Dim objFeature As BLFeature = FindOption(sp.ID, item.ID)

            If Not objFeature Is Nothing Then
                ' May return a companion choice, such as the second-room equipment of a multi-room
                ' box, that must also be selected.
                Dim UpdatedItemChoice As String = UpdateSelectedChoices(objFeature, item.ID, True, userSelections, sp)

                'for addition from the selected services page
                Dim sel As CartSelections = userSelections(item.ID)
                ' CartSelections behaves as a structure here, so the value read from the
                ' dictionary is a copy and has to be written back after the change.
                sel.FeatureType = Enumerations.FeatureType.Option
                userSelections(item.ID) = sel


                ' A companion choice returned by UpdateSelectedChoices, such as EQUIP_2 with
                ' DVR_MULTI, is selected with the same category and type unless it is already
                ' selected. The plan is then added again through AddItemToCart with these
                ' selections.
                If Not UpdatedItemChoice Is Nothing AndAlso Not userSelections.ContainsKey(UpdatedItemChoice) Then
                    userSelections.Add(UpdatedItemChoice, sel)
                End If

            End If



            ' Re-adding the plan with the edited selections applies them through Refresh, swaps
            ' out any same-category plan, and lets DynamicBundle re-bundle.
            AddItemToCart(sp, userSelections, True)

            ' Refreshes featureList and prices after the plan is re-added.
            RefreshFeatureList()
            sCart.UpdateCartItemsPrice()
            ' A successful add invalidates undo history, unless UndoRemove is replaying.
            ClearUnDoStack()
            Me.SetSession("CatalogManager", Me.ValuesForSetSession)
        End If

    End Sub
    ''' <summary>
    ''' Checkout variant: adds the choice inside the plan already in the cart for the item's
    ''' category. There is no scoring, no conflict removal and no re-add, only a Refresh of that
    ''' plan. The cart must already hold a plan of that category.
    ''' </summary>
    Private Sub AddSubItemToCart_Checkout(ByVal item As ISubCartItem)
        If Not item Is Nothing Then
            Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If userSelections Is Nothing Then
                userSelections = New Dictionary(Of String, CartSelections)
            End If
            Dim selection As New CartSelections
            selection.Category = item.Category
            selection.FeatureType = item.FeatureType
            If Not userSelections.ContainsKey(item.ID) Then
                userSelections.Add(item.ID, selection)
            End If
            ' Searched first among bundle children, then among standalone plans, by matching
            ' category.
            Dim sp As BLServicePlan = Nothing
            For Each i As ICartItem In catalog.Cart.CartItems.Values
                If i.Type = Enumerations.ItemType.Bundle Then
                    For Each element As ISubCartItem In i.Children.Values
                        If element.Category = item.Category Then
                            sp = CType(element, BLServicePlan)
                            Exit For
                        End If
                    Next
                Else
                    If i.Category = item.Category Then
                        sp = CType(i, BLServicePlan)
                        Exit For
                    End If
                End If

            Next
            ' Parent lookup as in AddSubItemToCart. A top-level feature gets no choice update,
            ' only the refresh.
            Dim objFeature As BLFeature = FindOption(sp.ID, item.ID)
            If Not objFeature Is Nothing Then
                Dim updatedItemChoice As String = UpdateSelectedChoices(objFeature, item.ID, True, userSelections, sp)
                Dim sel As CartSelections = userSelections(item.ID)
                sel.FeatureType = Enumerations.FeatureType.Option
                userSelections(item.ID) = sel
                If Not updatedItemChoice Is Nothing AndAlso Not userSelections.ContainsKey(updatedItemChoice) Then
                    userSelections.Add(updatedItemChoice, sel)
                End If
            End If

            'Catalog features are added as part of catalog changes
            catalog.Refresh(CType(sp, ICartItem), False, True, userSelections)

            ' Same bookkeeping as the other add paths: feature flags, prices, the undo stack and
            ' the session.
            RefreshFeatureList()
            sCart.UpdateCartItemsPrice()
            ClearUnDoStack()
            Me.SetSession("CatalogManager", Me.ValuesForSetSession)
        End If

    End Sub
    ''' <summary>
    ''' TV slot path: writes the item into the slot named by parentID on the plan's TV-numbers
    ''' feature, then refreshes the plan. If the plan has no TV-numbers feature, nothing changes and
    ''' the session is not written.
    ''' </summary>
    Private Sub AddSubItemToCart(ByVal item As ISubCartItem, ByVal parentID As String)
        If Not item Is Nothing Then
            Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If userSelections Is Nothing Then
                userSelections = New Dictionary(Of String, CartSelections)
            End If
            Dim selection As New CartSelections
            selection.Category = item.Category
            selection.FeatureType = item.FeatureType
            If Not userSelections.ContainsKey(item.ID) Then
                userSelections.Add(item.ID, selection)
            End If
            ' The plan is found by category among cart items, exactly as in the checkout path.
            Dim sp As BLServicePlan = Nothing
            For Each i As ICartItem In catalog.Cart.CartItems.Values
                If i.Type = Enumerations.ItemType.Bundle Then
                    For Each element As ISubCartItem In i.Children.Values
                        If element.Category = item.Category Then
                            sp = CType(element, BLServicePlan)
                            Exit For
                        End If
                    Next
                Else
                    If i.Category = item.Category Then
                        sp = CType(i, BLServicePlan)
                        Exit For
                    End If
                End If

            Next

            Dim tvFeature As ISubCartItem

            ' The TV-numbers feature holds the ordered slot strings that UpdateTVOptions rewrites.
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, receivers), tvFeature) Then

                Dim objTVFeature As BLFeature = CType(tvFeature, BLFeature)

                ' Passing parentID makes UpdateTVOptions place itemID into that TV's slot before
                ' it mirrors the slots onto the per-TV features.
                Dim updatedItemChoice As String = Me.UpdateTVOptions(sp, receivers, objTVFeature.SelectedChoices, parentID, item.ID)

                Dim sel As CartSelections = userSelections(item.ID)
                sel.FeatureType = Enumerations.FeatureType.Option
                userSelections(item.ID) = sel

                If Not updatedItemChoice Is Nothing AndAlso Not userSelections.ContainsKey(updatedItemChoice) Then
                    userSelections.Add(updatedItemChoice, sel)
                End If

                ' The TV-numbers feature itself must be in the selections while any slot is
                ' filled, or the refresh would deselect it.
                If objTVFeature.SelectedChoices.Count > 0 Then
                    Dim seltv As CartSelections
                    seltv.Category = objTVFeature.Category
                    seltv.FeatureType = objTVFeature.FeatureType
                    If Not userSelections.ContainsKey(objTVFeature.ID) Then
                        userSelections.Add(objTVFeature.ID, seltv)
                    End If
                End If
                ' The refresh is applied to the plan as a whole, so every TV feature picks up its
                ' new choice.
                catalog.Refresh(CType(sp, ICartItem), False, True, userSelections)

                RefreshFeatureList()
                sCart.UpdateCartItemsPrice()
                ClearUnDoStack()
                Me.SetSession("CatalogManager", Me.ValuesForSetSession)
            Else
                ' Exit Sub skips the refresh and the session write, leaving the cart as it was.
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Clears the Option-type selections of the item being removed, so they do not come back if it
    ''' is added again. For a bundle, each child plan's features are cleared. For a plan, its own
    ''' features are cleared.
    ''' </summary>
    Private Sub UpdateSelectedChoices(ByVal itemID As String)
        Dim item As ICartItem
        'find the item
        For Each c As ICartItem In catalog.Cart.CartItems.Values
            If c.ID = itemID Then
                'this is a bundle
                item = c
                Exit For
            ElseIf c.Children.ContainsKey(itemID) Then
                'service plan inside a bundle
                item = CType(c.Children(itemID), BLServicePlan)
            End If
        Next

        ' A bundle's children are plans, whose features hold the choices.
        If item.Type = Enumerations.ItemType.Bundle Then
            'in this case we need to clear the selections of the child children
            For Each sp As BLServicePlan In item.Children.Values
                For Each objFeature As BLFeature In sp.Features.Values
                    If objFeature.FeatureType = Enumerations.FeatureType.Option AndAlso Not objFeature.SelectedChoices Is Nothing Then
                        objFeature.SelectedChoices.Clear()
                    End If
                Next
            Next
        Else
            ' A plan's children are its features.
            For Each objFeature As BLFeature In item.Children.Values
                If objFeature.FeatureType = Enumerations.FeatureType.Option AndAlso Not objFeature.SelectedChoices Is Nothing Then
                    objFeature.SelectedChoices.Clear()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds or removes one choice on a feature and returns a companion choice ID the caller must
    ''' also select, or Nothing. Non-receiver choices respect MaxChoiceSelection. Receiver choices
    ''' edit the ordered slot list on the plan's TV-numbers feature: each entry is a slot digit
    ''' followed by a feature ID, for example "1" plus the INCLUDED key. After any change,
    ''' UpdateTVOptions mirrors the slots and UpdateHDTV_DVR_Service adds the required service
    ''' choices.
    ''' </summary>
    Private Function UpdateSelectedChoices(ByVal objFeature As BLFeature, ByVal choiceID As String, ByVal Add As Boolean, ByRef cartitems As Dictionary(Of String, CartSelections), Optional ByVal sp As BLServicePlan = Nothing) As String
        Dim _choice As String
        Try
            ' The add branch handles plain choices first, then receiver equipment.
            If Add Then
                receivers = (GenerateReceivers)
                ' Plain choice. With MaxChoiceSelection 1 and ["A"] selected, adding "B" gives
                ' ["B"]. With a maximum of 2 and ["A","B"], adding "C" leaves the list unchanged
                ' and reports TvOptionsExceeded.
                If Not receivers.ContainsKey(choiceID) Then
                    'Not one of the receiver
                    'Default max selection is 1
                    'Set condition of max selection =1
                    If objFeature.SelectedChoices.Count < objFeature.MaxChoiceSelection Then
                        ' Below the limit the choice is simply appended.
                        objFeature.SelectedChoices.Add(choiceID)
                    Else
                        ' A single-choice feature swaps its current choice for the new one instead
                        ' of refusing.
                        If objFeature.MaxChoiceSelection = 1 Then
                            'add, remove then add
                            objFeature.SelectedChoices.RemoveAt(0)
                            objFeature.SelectedChoices.Add(choiceID)
                        Else
                            ' A multi-choice feature at its limit keeps its selections. The error
                            ' goes to the caller's notification.
                            _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.TvOptionsExceeded, Enumerations.NotificationSeverity.IsError)
                        End If
                    End If

                    ' Picking the HDTV tier may require the HDTV service choice, which
                    ' UpdateHDTV_DVR_Service adds.
                    If objFeature.ID = BLCommon.GetKey(BLCommon.Receivers.HDTV_TIER, receivers) Then
                        UpdateHDTV_DVR_Service(sp)

                    End If
                Else
                    ' Receiver equipment: the plan must have a TV-numbers feature. Otherwise only
                    ' the service update below runs.
                    Dim tvfeature As ISubCartItem
                    'the selection is the tv equip feature
                    If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, receivers), tvfeature) Then
                        Dim objFeatureTV As BLFeature = CType(tvfeature, BLFeature)
                        ' index is the number of filled slots, from 0 to 4.
                        Dim index As Integer = objFeatureTV.SelectedChoices.Count

                        ' Slot rules per receiver kind. INCLUDED and RECEIVER fill the next slot.
                        ' HD is limited to one box in slots 1 to 3. Single-room DVR or HD takes
                        ' slot 1. A multi-room box takes slots 1 and 2 with its companion.
                        Select Case receivers(choiceID)
                            Case BLCommon.Receivers.INCLUDED
                                ' The first TV gets the included receiver, and INCLUDED is
                                ' returned as the companion to select. Later TVs get a plain
                                ' RECEIVER: with two slots filled, "3" plus the RECEIVER key is
                                ' appended.
                                Select Case index
                                    Case 0
                                        objFeatureTV.SelectedChoices.Add("1" & BLCommon.GetKey(BLCommon.Receivers.INCLUDED, receivers))
                                        _choice = BLCommon.GetKey(BLCommon.Receivers.INCLUDED, receivers)
                                    Case 4
                                        _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.TvOptionsExceeded, Enumerations.NotificationSeverity.IsError)
                                    Case Else
                                        ' The slot number is index + 1, written as its digit in
                                        ' front of the key.
                                        objFeatureTV.SelectedChoices.Add(CType(index + 1, String) & BLCommon.GetKey(BLCommon.Receivers.RECEIVER, receivers))
                                End Select
                                ' Mirrors the new slot list onto the TV_1 to TV_4 features and
                                ' rebuilds the TV-numbers list.
                                UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)

                            ' Only one HD box is allowed in slots 1 to 3. A second one is refused
                            ' with TvOptionsExceeded and nothing changes.
                            Case BLCommon.Receivers.HD
                                If objFeatureTV.SelectedChoices.Contains("1" & BLCommon.GetKey(BLCommon.Receivers.HD, receivers)) Or objFeatureTV.SelectedChoices.Contains("2" & BLCommon.GetKey(BLCommon.Receivers.HD, receivers)) Or objFeatureTV.SelectedChoices.Contains("3" & BLCommon.GetKey(BLCommon.Receivers.HD, receivers)) Then
                                    _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.TvOptionsExceeded, Enumerations.NotificationSeverity.IsError)
                                    Exit Function
                                Else
                                    ' With 0 to 2 slots filled, HD takes the next slot. With four
                                    ' it is refused.
                                    Select Case index
                                        Case 0, 1, 2
                                            objFeatureTV.SelectedChoices.Add(CType(index + 1, String) & BLCommon.GetKey(BLCommon.Receivers.HD, receivers))
                                        Case 4
                                            _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.TvOptionsExceeded, Enumerations.NotificationSeverity.IsError)
                                        Case Else
                                            ' With exactly three slots filled, HD is inserted at
                                            ' position 2, ahead of the existing third entry.
                                            objFeatureTV.SelectedChoices.Insert(2, "3" + BLCommon.GetKey(BLCommon.Receivers.HD, receivers))
                                    End Select
                                    UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)
                                End If

                            ' A single-room DVR or HD box always occupies slot 1.
                            Case BLCommon.Receivers.DVR_1, BLCommon.Receivers.HD_1
                                ' A multi-room box in slot 1 leaves two entries (the box and its
                                ' slot-2 companion). A single box leaves one. For example,
                                ' ["1"+DVR_MULTI, "2"+EQUIP_2, "3"+X] becomes ["3"+X] before the
                                ' insert.
                                If index > 0 Then
                                    If objFeatureTV.SelectedChoices(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, receivers) Or objFeatureTV.SelectedChoices(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, receivers) Then
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                    ElseIf objFeatureTV.SelectedChoices(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.HD_1, receivers) Or objFeatureTV.SelectedChoices(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_1, receivers) Then
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                    End If
                                End If
                                ' The count is recomputed after the removals to decide between
                                ' appending and inserting at the front.
                                index = objFeatureTV.SelectedChoices.Count
                                Select Case index
                                    Case 0
                                        objFeatureTV.SelectedChoices.Add("1" & BLCommon.GetKey(receivers(choiceID), receivers))
                                    Case Else
                                        objFeatureTV.SelectedChoices.Insert(0, "1" & BLCommon.GetKey(receivers(choiceID), receivers))
                                End Select
                                UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)

                            ' A multi-room DVR occupies slot 1, with EQUIP_2 as its companion in
                            ' slot 2.
                            Case BLCommon.Receivers.DVR_MULTI
                                If index > 0 Then
                                    'check if the user has selected dvr as the initial option
                                    If objFeatureTV.SelectedChoices.Contains("1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, receivers)) Then
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                    Else
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                    End If
                                End If
                                ' If a third-slot HD entry exists, it is kept at position 2 after
                                ' the DVR pair is inserted. Otherwise the pair is just put in
                                ' front.
                                index = objFeatureTV.SelectedChoices.Count
                                ' Removes the entry at position 1 first, so that the HD entry
                                ' lands at position 2 once the pair is in front.
                                If objFeatureTV.SelectedChoices.Contains("3" & BLCommon.GetKey(BLCommon.Receivers.HD, receivers)) Then
                                    objFeatureTV.SelectedChoices.RemoveAt(1)
                                    objFeatureTV.SelectedChoices.Insert(0, "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, receivers))
                                    objFeatureTV.SelectedChoices.Insert(1, "2" & BLCommon.GetKey(BLCommon.Receivers.EQUIP_2, receivers))
                                    objFeatureTV.SelectedChoices.Insert(2, "3" & BLCommon.GetKey(BLCommon.Receivers.HD, receivers))
                                Else
                                    objFeatureTV.SelectedChoices.Insert(0, "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, receivers))
                                    objFeatureTV.SelectedChoices.Insert(1, "2" & BLCommon.GetKey(BLCommon.Receivers.EQUIP_2, receivers))

                                End If
                                ' EQUIP_2 is returned so the caller also marks the companion
                                ' equipment as selected.
                                _choice = BLCommon.GetKey(BLCommon.Receivers.EQUIP_2, receivers)
                                UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)

                            ' Same layout as DVR_MULTI, but with HD_EQUIP_2 as the slot-2
                            ' companion. It displaces an existing DVR_MULTI pair or a single
                            ' slot-1 box.
                            Case BLCommon.Receivers.HD_MULTI
                                If index > 0 Then


                                    'check if the user has selected dvr as the initial option
                                    If objFeatureTV.SelectedChoices(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, receivers) Then
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                    Else
                                        objFeatureTV.SelectedChoices.RemoveAt(0)
                                    End If
                                End If
                                ' With up to two entries left, the pair simply goes in front. With
                                ' more, an HD_1 entry in slot 3 is kept at position 2.
                                index = objFeatureTV.SelectedChoices.Count
                                Select Case index
                                    Case 0, 1, 2
                                        objFeatureTV.SelectedChoices.Insert(0, "1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, receivers))
                                        objFeatureTV.SelectedChoices.Insert(1, "2" & BLCommon.GetKey(BLCommon.Receivers.HD_EQUIP_2, receivers))
                                    Case Else
                                        ' Mirrors the DVR_MULTI case, with HD_1 as the entry kept
                                        ' at position 2.
                                        If objFeatureTV.SelectedChoices.Contains("3" & BLCommon.GetKey(BLCommon.Receivers.HD_1, receivers)) Then
                                            objFeatureTV.SelectedChoices.RemoveAt(1)
                                            objFeatureTV.SelectedChoices.Insert(0, "1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, receivers))
                                            objFeatureTV.SelectedChoices.Insert(1, "2" & BLCommon.GetKey(BLCommon.Receivers.HD_EQUIP_2, receivers))
                                            objFeatureTV.SelectedChoices.Insert(2, "3" & BLCommon.GetKey(BLCommon.Receivers.HD_1, receivers))
                                        Else
                                            objFeatureTV.SelectedChoices.Insert(0, "1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, receivers))
                                            objFeatureTV.SelectedChoices.Insert(1, "2" & BLCommon.GetKey(BLCommon.Receivers.HD_EQUIP_2, receivers))

                                        End If
                                End Select
                                ' The companion returned is HD_EQUIP_2, for the caller to select.
                                _choice = BLCommon.GetKey(BLCommon.Receivers.HD_EQUIP_2, receivers)
                                UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)
                            ' Companion equipment is only ever placed by its multi-room box, so
                            ' choosing it directly changes no slot.
                            Case BLCommon.Receivers.EQUIP_2, BLCommon.Receivers.HD_EQUIP_2
                                ' Not a number choice for equipment
                                ' let the options added to numbers

                            Case BLCommon.Receivers.RECEIVER
                                ' A plain receiver follows the INCLUDED rules: the first TV still
                                ' gets INCLUDED.
                                Select Case index
                                    Case 0
                                        objFeatureTV.SelectedChoices.Add("1" & BLCommon.GetKey(BLCommon.Receivers.INCLUDED, receivers))
                                        _choice = BLCommon.GetKey(BLCommon.Receivers.INCLUDED, receivers)
                                    Case 4
                                        _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.TvOptionsExceeded, Enumerations.NotificationSeverity.IsError)
                                    Case Else
                                        objFeatureTV.SelectedChoices.Add(CType(index + 1, String) & BLCommon.GetKey(BLCommon.Receivers.RECEIVER, receivers))
                                End Select
                                UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)

                            ' Other receiver keys fall back to the plain max-selection rule on the
                            ' feature itself.
                            Case Else
                                If objFeature.SelectedChoices.Count < objFeature.MaxChoiceSelection Then
                                    objFeature.SelectedChoices.Add(choiceID)
                                Else
                                    If objFeature.MaxChoiceSelection = 1 Then
                                        objFeature.SelectedChoices.RemoveAt(0)
                                        objFeature.SelectedChoices.Add(choiceID)
                                    Else
                                        _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.TvOptionsExceeded, Enumerations.NotificationSeverity.IsError)
                                    End If
                                End If
                        End Select

                        ' While any slot is filled, the TV-numbers feature is put into the
                        ' caller's selections. cartitems is ByRef, so the caller sees the entry.
                        If objFeatureTV.SelectedChoices.Count > 0 Then
                            Dim seltv As CartSelections
                            seltv.Category = objFeatureTV.Category
                            seltv.FeatureType = objFeatureTV.FeatureType
                            If Not cartitems.ContainsKey(objFeatureTV.ID) Then
                                cartitems.Add(objFeatureTV.ID, seltv)
                            End If
                        End If


                    End If
                    ' Runs after every receiver change, so HD or DVR equipment pulls in its
                    ' service choice.
                    UpdateHDTV_DVR_Service(sp)

                End If
            Else
                ' The remove branch reloads receivers the same way the add branch does.
                receivers = (GenerateReceivers)
                If receivers.ContainsKey(choiceID) Then

                    ' HDTV and DVR service choices are removed directly. UpdateHDTV_DVR_Service
                    ' then adds one back if the tier or the equipment still needs it.
                    If receivers(choiceID) = BLCommon.Receivers.HDTV_SERVICE Or receivers(choiceID) = BLCommon.Receivers.DVR_SERVICE Then
                        If objFeature.SelectedChoices.Contains(choiceID) Then
                            objFeature.SelectedChoices.Remove(choiceID)
                        End If
                        ' The service recheck always follows the direct removal.
                        UpdateHDTV_DVR_Service(sp)
                    Else
                        Dim tvfeature As ISubCartItem
                        'the selection is the tv equip feature
                        Dim objFeatureTV As BLFeature
                        ' Without a TV-numbers feature there are no slots to edit, and Nothing is
                        ' returned.
                        If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, receivers), tvfeature) Then
                            objFeatureTV = CType(tvfeature, BLFeature)
                        Else
                            Exit Function
                        End If


                        ' The slot is found by the digit prefix. Only slots 1 to 4 are looked for.
                        If objFeatureTV.SelectedChoices.Contains("1" & choiceID) Then
                            'This is the case where hd is added and removed
                            If choiceID = BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, receivers) Or choiceID = BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, receivers) Then
                                ' A multi-room box in slot 1 drags its slot-2 companion out with
                                ' it.
                                objFeatureTV.SelectedChoices.RemoveAt(0)
                                objFeatureTV.SelectedChoices.RemoveAt(0)
                                ' The companion returned by UpdateTVOptions (INCLUDED or RECEIVER)
                                ' becomes the return value.
                                _choice = UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)
                                UpdateHDTV_DVR_Service(sp)

                                If objFeatureTV.SelectedChoices.Count > 0 Then
                                    Dim seltv As CartSelections
                                    seltv.Category = objFeatureTV.Category
                                    seltv.FeatureType = objFeatureTV.FeatureType
                                    If Not cartitems.ContainsKey(objFeatureTV.ID) Then
                                        cartitems.Add(objFeatureTV.ID, seltv)
                                    End If
                                End If


                            Else
                                ' A single box in slot 1 is removed and the rest shift up. For
                                ' example, the old slot-2 entry moves to position 0 with its "2"
                                ' prefix unchanged.
                                objFeatureTV.SelectedChoices.RemoveAt(0)
                                _choice = UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)
                                UpdateHDTV_DVR_Service(sp)

                                If objFeatureTV.SelectedChoices.Count > 0 Then
                                    Dim seltv As CartSelections
                                    seltv.Category = objFeatureTV.Category
                                    seltv.FeatureType = objFeatureTV.FeatureType
                                    If Not cartitems.ContainsKey(objFeatureTV.ID) Then
                                        cartitems.Add(objFeatureTV.ID, seltv)
                                    End If
                                End If

                            End If

                        ElseIf objFeatureTV.SelectedChoices.Contains("2" & choiceID) Then
                            ' Slots 2 to 4 are removed by position, and the companion from
                            ' UpdateTVOptions is not returned.
                            objFeatureTV.SelectedChoices.RemoveAt(1)
                            UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)

                            UpdateHDTV_DVR_Service(sp)
                            If objFeatureTV.SelectedChoices.Count > 0 Then
                                Dim seltv As CartSelections
                                seltv.Category = objFeatureTV.Category
                                seltv.FeatureType = objFeatureTV.FeatureType
                                If Not cartitems.ContainsKey(objFeatureTV.ID) Then
                                    cartitems.Add(objFeatureTV.ID, seltv)
                                End If
                            End If
                        ElseIf objFeatureTV.SelectedChoices.Contains("3" & choiceID) Then
                            ' Removing slot 3 leaves slots 1 and 2 untouched.
                            objFeatureTV.SelectedChoices.RemoveAt(2)
                            UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)
                            UpdateHDTV_DVR_Service(sp)
                            If objFeatureTV.SelectedChoices.Count > 0 Then
                                Dim seltv As CartSelections
                                seltv.Category = objFeatureTV.Category
                                seltv.FeatureType = objFeatureTV.FeatureType
                                If Not cartitems.ContainsKey(objFeatureTV.ID) Then
                                    cartitems.Add(objFeatureTV.ID, seltv)
                                End If
                            End If

                        ElseIf objFeatureTV.SelectedChoices.Contains("4" & choiceID) Then
                            ' The fourth slot is the last one, so nothing shifts after it.
                            objFeatureTV.SelectedChoices.RemoveAt(3)
                            UpdateTVOptions(sp, receivers, objFeatureTV.SelectedChoices)
                            UpdateHDTV_DVR_Service(sp)
                            If objFeatureTV.SelectedChoices.Count > 0 Then
                                Dim seltv As CartSelections
                                seltv.Category = objFeatureTV.Category
                                seltv.FeatureType = objFeatureTV.FeatureType
                                If Not cartitems.ContainsKey(objFeatureTV.ID) Then
                                    cartitems.Add(objFeatureTV.ID, seltv)
                                End If
                            End If

                        End If
                    End If
                Else
                    ' Plain choice removal. Only the HDTV tier feature triggers a service recheck.
                    If objFeature.SelectedChoices.Contains(choiceID) Then
                        objFeature.SelectedChoices.Remove(choiceID)
                    End If
                    ' Removing the tier triggers the recheck, which never removes the HDTV service
                    ' choice.
                    If objFeature.ID = BLCommon.GetKey(BLCommon.Receivers.HDTV_TIER, receivers) Then
                        UpdateHDTV_DVR_Service(sp)

                    End If
                End If
            End If
        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.CriticalError)
            Throw ex
        End Try
        ' Nothing unless a branch above set a companion ID.
        Return _choice
    End Function
    ''' <summary>
    ''' Adds HDTV_SERVICE to the plan's HDTV_OR_DVR_SERVICE feature when the HDTV tier has any
    ''' selection or any TV slot holds HD equipment. It adds DVR_SERVICE when any slot holds DVR
    ''' equipment. It only adds, never removes, and does nothing when the plan lacks the service
    ''' feature. receivers must already be loaded.
    ''' </summary>
    Private Function UpdateHDTV_DVR_Service(ByRef sp As BLServicePlan) As Boolean
        Try


            'PrimevalHDTV and Premium HDTV and DVR needs threatment
            'If HDTV SP is selected or DVr is selected, then adding appropriate service
            ' first check for HDTV FOR DVR ELIGIBILITY, THEN FOR HDTV SERVICE, AND FINALLY FOR DVR SERVICE


            Dim _hdtvdvr_service As String = BLCommon.GetKey(BLCommon.Receivers.HDTV_OR_DVR_SERVICE, receivers)
            ' All three keys come from the same receivers map that the slot strings were built
            ' with.
            Dim _tvNumbers As String = BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, receivers)
            Dim _hdtvTier As String = BLCommon.GetKey(BLCommon.Receivers.HDTV_TIER, receivers)

            Dim hdfeature As ISubCartItem
            Dim tvFeature As ISubCartItem
            Dim hdTierFeature As ISubCartItem

            ' The service feature is the target of every addition below.
            If sp.Features.TryGetValue(_hdtvdvr_service, hdfeature) Then
                'HD features
                Dim obj_hd As BLFeature = CType(hdfeature, BLFeature)

                'Primeval HDTV
                If sp.Features.TryGetValue(_hdtvTier, hdTierFeature) Then
                    Dim obj_hdTier As BLFeature = CType(hdTierFeature, BLFeature)

                    ' Any tier selection at all counts.
                    If obj_hdTier.SelectedChoices.Count > 0 Then
                        If obj_hd.SelectedChoices.Contains(BLCommon.GetKey(BLCommon.Receivers.HDTV_SERVICE, receivers)) Then

                        Else
                            obj_hd.SelectedChoices.Add(BLCommon.GetKey(BLCommon.Receivers.HDTV_SERVICE, receivers))
                        End If
                    End If

                End If

                'Equipment features
                If sp.Features.TryGetValue(_tvNumbers, tvFeature) Then

                    Dim obj_tv As BLFeature = CType(tvFeature, BLFeature)

                    ' An empty slot list needs no service.
                    If obj_tv.SelectedChoices.Count > 0 Then

                        ' IsHDTV and IsDVR test each slot string by containment, because every
                        ' entry carries a slot-digit prefix.
                        If obj_tv.SelectedChoices.Exists(AddressOf Me.IsHDTV) Then
                            If obj_hd.SelectedChoices.Contains(BLCommon.GetKey(BLCommon.Receivers.HDTV_SERVICE, receivers)) Then

                            Else
                                obj_hd.SelectedChoices.Add(BLCommon.GetKey(BLCommon.Receivers.HDTV_SERVICE, receivers))
                            End If

                        End If

                        'DVR
                        If obj_tv.SelectedChoices.Exists(AddressOf Me.IsDVR) Then
                            ' The DVR service is added once, however many DVR boxes are present.
                            If obj_hd.SelectedChoices.Contains(BLCommon.GetKey(BLCommon.Receivers.DVR_SERVICE, receivers)) Then

                            Else
                                obj_hd.SelectedChoices.Add(BLCommon.GetKey(BLCommon.Receivers.DVR_SERVICE, receivers))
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
    ''' True when a slot string contains the HD or HD_MULTI key. Containment rather than equality is
    ''' used because the string starts with a slot digit. For example, "2" followed by the HD key
    ''' counts. Any failure, such as receivers being Nothing, yields False.
    ''' </summary>
    Private Function IsHDTV(ByVal s As String) As Boolean
        Try
            ' HD_1 is not counted here; IsDVR counts it.
            If InStr(s, BLCommon.GetKey(BLCommon.Receivers.HD, receivers)) > 0 Or InStr(s, BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, receivers)) > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' DVR_1, DVR_MULTI and HD_1 all count as DVR equipment, so an HD_1 box adds the DVR service.
    ''' Failures yield False.
    ''' </summary>
    Private Function IsDVR(ByVal s As String) As Boolean
        Try
            If InStr(s, BLCommon.GetKey(BLCommon.Receivers.DVR_1, receivers)) > 0 Or InStr(s, BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, receivers)) > 0 Or InStr(s, BLCommon.GetKey(BLCommon.Receivers.HD_1, receivers)) > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns the application-wide receivers map, or Nothing when it is not loaded. Among its
    ''' callers, only RemoveSubCartItem checks for Nothing before use.
    ''' </summary>
    Private Function GenerateReceivers() As Dictionary(Of String, BLCommon.Receivers)
        Try

            ' Read from application state, so every session shares one map.
            If HttpContext.Current.Application("Receivers") Is Nothing Then
                Return Nothing
            Else
                Return (CType(HttpContext.Current.Application("Receivers"), Dictionary(Of String, BLCommon.Receivers)))
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' In two phases. First, when ParentID is given, choiceID is written into the slot that the
    ''' parent's TV kind names. Then the slots are mirrored onto the TV_1 to TV_4 features, and the
    ''' TV-numbers list is rebuilt from what was mirrored. The result is INCLUDED or RECEIVER when
    ''' the first phase swapped one for the other, otherwise Nothing.
    ''' </summary>
    Private Function UpdateTVOptions(ByRef sp As BLServicePlan, ByVal dict As Dictionary(Of String, BLCommon.Receivers), ByRef selections As List(Of String), Optional ByVal ParentID As String = Nothing, Optional ByVal choiceID As String = Nothing) As String
        Try
            Dim _tvRemoved As List(Of String)

            ' Collects the normalised slot entries. It becomes the TV-numbers list at the end, so
            ' slots whose TV feature is missing from the plan are dropped.
            _tvRemoved = New List(Of String)
            ' Callers without a parent skip straight to mirroring the existing slots.
            If Not ParentID Is Nothing Then
                Select Case (dict(ParentID))
                    ' TV 1 overwrites slot 1. If slot 1 held a multi-room box, its slot-2
                    ' companion is dropped as well.
                    Case BLCommon.Receivers.TV_1
                        If selections.Count = 0 Then
                            selections.Add("1" & choiceID)
                        Else
                            ' Count > 1 guards the index: a multi-room box always comes with a
                            ' second entry.
                            If selections.Count > 1 AndAlso (selections(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, dict) Or selections(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, dict)) Then
                                selections(0) = "1" & choiceID
                                selections.RemoveAt(1)
                            Else
                                selections(0) = "1" & choiceID
                            End If

                        End If

                    ' TV 2 cannot take a box while a multi-room box in slot 1 uses slot 2 for its
                    ' companion. That is refused with TvOptionsExceeded.
                    Case BLCommon.Receivers.TV_2
                        ' Refused before any change, and Nothing is returned.
                        If selections.Count > 1 AndAlso (selections(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.DVR_MULTI, dict) Or selections(0) = "1" & BLCommon.GetKey(BLCommon.Receivers.HD_MULTI, dict)) Then
                            _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.TvOptionsExceeded, Enumerations.NotificationSeverity.IsError)
                            Return Nothing
                        ElseIf selections.Count = 1 Then
                            selections.Add("2" & choiceID)
                        Else
                            selections(1) = "2" & choiceID
                        End If

                    Case BLCommon.Receivers.TV_3
                        ' TV 3 is appended only when exactly two slots are filled. With more,
                        ' position 2 is overwritten. With fewer, nothing changes and the
                        ' notice says so. TV 4 appends with three and otherwise writes position 3.
                        If selections.Count = 2 Then
                            selections.Add("3" & choiceID)
                        ElseIf selections.Count > 2 Then
                            selections(2) = "3" & choiceID
                        Else
                            _message.SetMessageResult(String.Empty, String.Empty, Enumerations.NotificationCode.TvOptionsExceeded, Enumerations.NotificationSeverity.IsError)
                            Return Nothing
                        End If
                    ' TV 4 appends when three slots are filled. Otherwise it overwrites position
                    ' 3.
                    Case BLCommon.Receivers.TV_4
                        If selections.Count = 3 Then
                            selections.Add("4" & choiceID)
                        Else
                            selections(3) = ("4" & choiceID)
                        End If
                End Select
            End If

            Dim tvfeature As ISubCartItem
            Dim objTVFeature As BLFeature

            'TV 1
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_1, dict), tvfeature) Then
                ' Each TV feature is cleared and then given at most the one choice from its slot.
                objTVFeature = CType(tvfeature, BLFeature)
                objTVFeature.SelectedChoices.Clear()
                If selections.Count > 0 Then
                    ' The slot number is a single leading digit, so dropping one character yields
                    ' the feature ID.
                    Dim temp As String = Right(selections(0), selections(0).Length - 1)
                    ' A plain RECEIVER in slot 1 becomes INCLUDED, both on TV_1 and in the rebuilt
                    ' list, and INCLUDED is returned. For example, ["1"+RECEIVER, "2"+HD] gives
                    ' TV_1 = INCLUDED, TV_2 = HD, a list of ["1"+INCLUDED, "2"+HD] and a quantity
                    ' of 2.
                    If temp = BLCommon.GetKey(BLCommon.Receivers.RECEIVER, dict) Then
                        Dim _temp As String = BLCommon.GetKey(BLCommon.Receivers.INCLUDED, dict)
                        objTVFeature.SelectedChoices.Add(_temp)
                        _tvRemoved.Add("1" & _temp)
                        UpdateTVOptions = _temp
                    Else
                        objTVFeature.SelectedChoices.Add(Right(selections(0), selections(0).Length - 1))
                        _tvRemoved.Add("1" & Right(selections(0), selections(0).Length - 1))
                    End If
                End If
            End If

            'TV 2
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_2, dict), tvfeature) Then
                objTVFeature = CType(tvfeature, BLFeature)
                objTVFeature.SelectedChoices.Clear()
                If selections.Count > 1 Then
                    Dim temp As String = Right(selections(1), selections(1).Length - 1)
                    ' Companion equipment in slot 2 is locked as non-removable on TV_2's child, so
                    ' it leaves only together with its multi-room box.
                    If temp = BLCommon.GetKey(BLCommon.Receivers.HD_EQUIP_2, dict) Or temp = BLCommon.GetKey(BLCommon.Receivers.EQUIP_2, dict) Then
                        Dim tempFTR As ISubCartItem

                        If objTVFeature.Children.TryGetValue(temp, tempFTR) Then
                            Dim hd_objTVFeature As BLFeature = CType(tempFTR, BLFeature)
                            hd_objTVFeature.ISRemovable = False
                        End If
                    End If
                    ' Only the first TV may carry INCLUDED, so slot 2 turns it into RECEIVER and
                    ' returns RECEIVER.
                    If temp = BLCommon.GetKey(BLCommon.Receivers.INCLUDED, dict) Then
                        Dim _temp As String = BLCommon.GetKey(BLCommon.Receivers.RECEIVER, dict)
                        objTVFeature.SelectedChoices.Add(_temp)
                        _tvRemoved.Add("2" & _temp)
                        UpdateTVOptions = _temp
                    Else
                        objTVFeature.SelectedChoices.Add(temp)
                        _tvRemoved.Add("2" & temp)
                    End If
                End If
            End If

            'TV 3
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_3, dict), tvfeature) Then
                objTVFeature = CType(tvfeature, BLFeature)
                objTVFeature.SelectedChoices.Clear()
                ' Slots 3 and 4 are copied without any substitution.
                If selections.Count > 2 Then
                    objTVFeature.SelectedChoices.Add(Right(selections(2), selections(2).Length - 1))
                    _tvRemoved.Add("3" & Right(selections(2), selections(2).Length - 1))
                End If
            End If

            'TV 4
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_4, dict), tvfeature) Then
                objTVFeature = CType(tvfeature, BLFeature)
                objTVFeature.SelectedChoices.Clear()
                If selections.Count > 3 Then
                    objTVFeature.SelectedChoices.Add(Right(selections(3), selections(3).Length - 1))
                    _tvRemoved.Add("4" & Right(selections(3), selections(3).Length - 1))
                End If
            End If

            'TV NUMBERS
            If sp.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, dict), tvfeature) Then
                ' The TV-numbers feature is rebuilt last. The selections list is often this
                ' feature's own SelectedChoices, so it must not be cleared before the per-TV pass
                ' has read it.
                objTVFeature = CType(tvfeature, BLFeature)
                ' Replaced from _tvRemoved, a separate list, so the clear does not erase the data
                ' being copied.
                objTVFeature.SelectedChoices.Clear()
                objTVFeature.SelectedChoices.AddRange(_tvRemoved)
                ' Only calls without a parent set the quantity to the slot count. The slot path
                ' leaves QuantitySelected as it was.
                If ParentID Is Nothing Then
                    objTVFeature.QuantitySelected = _tvRemoved.Count
                End If
                'Add ISSelected flag for Tv Number becuase Validation rule fires based on the Quanity which depeneds on the number of options selected for TV Numbers.
                If _tvRemoved.Count > 0 Then
                    'Then only we need to set the ISSelected flag to true.
                    objTVFeature.ISSelected = True
                End If
            End If

        Catch ex As Exception
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.CriticalError)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Moves selected choices and QuantitySelected from each feature of the old plan to the same-ID
    ''' feature of the new item, and clears the old one. A plan's choices follow the shopper when a
    ''' same-category plan or bundle replaces it.
    ''' </summary>
    Private Sub UpdateSelectedChoices(ByVal oldSP As BLServicePlan, ByVal newSP As ICartItem)
        For Each objFeature As BLFeature In newSP.Children.Values
            If oldSP.Features.ContainsKey(objFeature.ID) Then
                Dim oldFeature As BLFeature = CType(oldSP.Features(objFeature.ID), BLFeature)
                ' Features with nothing selected are left alone on both sides.
                If oldFeature.SelectedChoices Is Nothing OrElse Not oldFeature.SelectedChoices.Count > 0 Then
                    Continue For
                Else
                    Dim selectedChoices As String() = oldFeature.SelectedChoices.ToArray()
                    objFeature.SelectedChoices.AddRange(selectedChoices)
                    ' The old plan is cleared, so the choices are not left on the plan that is
                    ' going away.
                    oldFeature.SelectedChoices.Clear()
                    objFeature.QuantitySelected = (CType(oldSP.Features(objFeature.ID), BLFeature)).QuantitySelected
                    oldFeature.QuantitySelected = 0
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the top-level feature of plan spID that lists itemID as a child, or Nothing. The
    ''' plan is looked for as a cart item, then inside cart bundles, then in the catalog. A matching
    ''' top-level feature ID returns Nothing, because such a feature is not a choice.
    ''' </summary>
    Private Function FindOption(ByVal spID As String, ByVal itemID As String) As BLFeature
        Dim oldObjFeature As BLFeature

        Dim oldObjFeatureSP As BLServicePlan
        If catalog.Cart Is Nothing Then
            Return Nothing
        Else
            ' A standalone plan in the cart is found directly by key.
            If catalog.Cart.CartItems.ContainsKey(spID) Then
                oldObjFeatureSP = CType(catalog.Cart.CartItems(spID), BLServicePlan)
            Else
                For Each c As ICartItem In catalog.Cart.CartItems.Values
                    If c.Type = Enumerations.ItemType.Bundle AndAlso c.Children.ContainsKey(spID) Then
                        oldObjFeatureSP = CType(c.Children(spID), BLServicePlan)

                    End If
                Next
            End If

            ' A plan not in the cart is read from the catalog, so the parent is still found before
            ' the plan is added.
            If oldObjFeatureSP Is Nothing Then
                oldObjFeatureSP = CType(catalog.ServicePlans(spID), BLServicePlan)
            End If
            Dim existingFeature As ISubCartItem
            For Each _feature As BLFeature In oldObjFeatureSP.Features.Values

                ' Matching the feature itself returns Nothing, which tells callers to skip choice
                ' handling.
                If _feature.ID = itemID Then
                    Return Nothing
                ElseIf Not _feature.Children Is Nothing AndAlso _feature.Children.Count > 0 AndAlso _feature.Children.TryGetValue(itemID, existingFeature) Then
                    oldObjFeature = _feature
                    Exit For
                End If
            Next
        End If
        Return oldObjFeature
    End Function
#End Region

#Region "Remove Cart Item"
    ''' <summary>
    ''' Removes a bundle or plan by ID, first pushing an undo snapshot of its selected choices. A
    ''' plan inside a bundle is also accepted, and removing it breaks the bundle up.
    ''' </summary>
    Public Overrides Function RemoveCartItem(ByVal trackID As String, ByVal itemID As String) As INotification
        Try
            PopulateLocalVariables(trackID)
            Dim itemName As String
            ' A top-level cart item is snapshotted directly.
            If catalog.Cart.CartItems.ContainsKey(itemID) Then
                itemName = catalog.Cart.CartItems(itemID).Name
                PushToUnDoStack(CreateUnDoStackItem(catalog.Cart.CartItems(itemID)))
            Else
                ' Otherwise the ID is looked for among bundle children, and that plan alone is
                ' snapshotted.
                For Each c As ICartItem In catalog.Cart.CartItems.Values
                    If c.Type = Enumerations.ItemType.Bundle Then
                        For Each sp As BLServicePlan In c.Children.Values
                            If sp.ID = itemID Then
                                itemName = sp.Name
                                PushToUnDoStack(CreateUnDoStackItem(CType(sp, ICartItem)))
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If

            ' itemName stays Nothing when the ID is nowhere in the cart, and the removal below
            ' then changes nothing.
            _message = New Notification(Enumerations.NotificationAction.Remove, itemName, Enumerations.NotificationCode.SelectedBundle)
            ' Nothing for the selections makes RemoveItemFromCart take a fresh snapshot and clear
            ' the item's Option choices.
            RemoveItemFromCart(itemID, Nothing)
            RefreshFeatureList()
            sCart.UpdateCartItemsPrice()
            Me.SetSession("CatalogManager", Me.ValuesForSetSession)
            Return _message
        Catch ae As ApplicationException
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        Catch ex As Exception
            Dim e As New ApplicationException("Cannot remove from cart", ex)
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw e
        End Try
    End Function

    ''' <summary>
    ''' Removes a top-level item from the cart, or breaks up the bundle holding a given plan, and
    ''' then refreshes the catalog. With no selections passed, it takes a snapshot and clears the
    ''' item's Option choices. Callers passing selections, such as DynamicBundle and RemoveBundle,
    ''' keep the choices because they move into a replacement.
    ''' </summary>
    Private Sub RemoveItemFromCart(ByVal itemID As String, ByVal userSelections As Dictionary(Of String, CartSelections))
        Dim item As ICartItem
        Dim featureToBeRemoved As ISubCartItem
        ' Top-level match first. A plan found inside a bundle is handled as a bundle child below.
        If catalog.Cart.CartItems.ContainsKey(itemID) Then
            item = catalog.Cart.CartItems(itemID)
        Else
            ' The last bundle containing the ID wins if several do.
            For Each i As ICartItem In catalog.Cart.CartItems.Values
                If i.Type = Enumerations.ItemType.Bundle Then
                    If i.Children.ContainsKey(itemID) Then
                        featureToBeRemoved = i.Children(itemID)
                    End If
                End If
            Next
        End If

        ' Fresh snapshot and choice clearing happen only for direct removals.
        If userSelections Is Nothing Then
            userSelections = GetCartItemsWithcategory()
            UpdateSelectedChoices(itemID)
        End If
        ' The ID leaves the selections first, so the refresh deselects it and RemoveBundle does
        ' not re-add it.
        userSelections.Remove(itemID)
        ' A top-level item is dropped from the cart before the refresh, mirroring the add order.
        If Not item Is Nothing Then
            sCart.RemoveCartItem(item.ID)
            catalog.Refresh(item, True, False, userSelections)
        ElseIf Not featureToBeRemoved Is Nothing Then
            ' Breaking the bundle re-adds its other plans that are still selected. The removed
            ' plan is then refreshed out.
            RemoveBundle(userSelections, True)
            catalog.Refresh(catalog.ServicePlans(featureToBeRemoved.ID), True, False, userSelections)
        End If
    End Sub

    ''' <summary>
    ''' Removes a feature by ID. Without a parent, it deselects the choice, rescoring the best plan
    ''' for the remaining selections and re-adding it. With a parent, it deselects the choice in the
    ''' parent feature the cart reports and, for a TV parent, also drops that TV's slot. The removal
    ''' is pushed onto the undo stack.
    ''' </summary>
    Public Overrides Function RemoveSubCartItem(ByVal trackID As String, ByVal itemID As String, ByVal parentid As String) As INotification
        Try
            PopulateLocalVariables(trackID)
            ' IDs missing from featureList fall through and return Nothing.
            If featureList.ContainsKey(itemID) Then
                Dim item As BLFeature = CType(featureList(itemID), BLFeature)
                Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
                Dim selection As CartSelections
                ' The removed selection is kept, so a companion returned below can reuse its
                ' category and type.
                If userSelections.ContainsKey(itemID) Then
                    selection = userSelections(itemID)
                    userSelections.Remove(itemID)
                End If
                _message = New Notification(Enumerations.NotificationAction.Remove, item.Name, Enumerations.NotificationCode.SelectedBundle)
                ' No parent means the choice belongs to the plan that covers its category.
                If parentid Is Nothing Then
                    ' The cart's plan for the category locates the parent feature. The scored plan
                    ' below may be a different one.
                    Dim spID As String = FindServicePlanInCartByCategory(item.Category)
                    Dim objFeature As BLFeature = FindOption(spID, itemID)
                    ' Scored after the removal, so the remaining selections can move the shopper
                    ' to a better-fitting plan.
                    Dim sp As BLServicePlan = FindServicePlan(item.Category, userSelections)
                    If Not objFeature Is Nothing Then
                        ' The Add flag is False, so receivers are taken out of their slots and
                        ' plain choices out of their parent.
                        Dim updateitemChoice As String = UpdateSelectedChoices(objFeature, itemID, False, userSelections, sp)
                        ' A companion swapped in by the slot rewrite must stay selected.
                        If Not updateitemChoice Is Nothing Then
                            userSelections.Add(updateitemChoice, selection)
                        End If
                    End If

                    ' If the plan changes, the notification names the new one.
                    If Not (CType(catalog.Cart, BLShoppingCart).ContainsThisKey(sp.ID)) Then ' If sp isn't already in the cart, notify user
                        _message.SetMessageResult(String.Empty, sp.Name, Enumerations.NotificationCode.SelectedBundleServicePlan, Enumerations.NotificationSeverity.IsMessage)
                    End If
                    ' Re-adding applies the selections through Refresh, with conflicting-plan
                    ' removal and bundling.
                    AddItemToCart(sp, userSelections, True)
                    sCart.UpdateCartItemsPrice()
                Else
                    ' The cart resolves the parent of itemID under parentid.
                    Dim _objFeature As BLFeature = CType(CType(catalog.Cart, BLShoppingCart).GetParentFeature(itemID, parentid), BLFeature)
                    If Not _objFeature Is Nothing Then
                        If _objFeature.SelectedChoices.Contains(itemID) Then
                            _objFeature.SelectedChoices.Remove(itemID)
                        End If
                        ' TV number options must also be updated where a TV option is the parent
                        receivers = (GenerateReceivers)
                        ' Only parents that are receiver keys (TV features) have a slot in the
                        ' TV-numbers list.
                        If Not receivers Is Nothing AndAlso receivers.ContainsKey(_objFeature.ID) Then
                            Dim TempSP As BLServicePlan
                            For Each i As ICartItem In catalog.Cart.CartItems.Values
                                If i.Type = Enumerations.ItemType.Bundle Then
                                    For Each element As ISubCartItem In i.Children.Values
                                        If element.Category = _objFeature.Category Then
                                            TempSP = CType(element, BLServicePlan)
                                            Exit For
                                        End If
                                    Next
                                Else
                                    If i.Category = _objFeature.Category Then
                                        TempSP = CType(i, BLServicePlan)
                                        Exit For
                                    End If
                                End If
                            Next
                            Dim TVFeature As ISubCartItem

                            If TempSP.Features.TryGetValue(BLCommon.GetKey(BLCommon.Receivers.TV_NUMBERS, receivers), TVFeature) Then
                                Dim objTVFeature As BLFeature = CType(TVFeature, BLFeature)

                                ' TV_n drops the entry at position n-1, when that many entries
                                ' exist.
                                Select Case receivers(_objFeature.ID)
                                    Case BLCommon.Receivers.TV_1
                                        If objTVFeature.SelectedChoices.Count > 0 Then
                                            objTVFeature.SelectedChoices.RemoveAt(0)
                                            If parentid Is Nothing Then
                                                objTVFeature.QuantitySelected = objTVFeature.QuantitySelected - 1
                                            End If
                                        End If
                                    Case BLCommon.Receivers.TV_2
                                        If objTVFeature.SelectedChoices.Count > 1 Then
                                            objTVFeature.SelectedChoices.RemoveAt(1)
                                            If parentid Is Nothing Then
                                                objTVFeature.QuantitySelected = objTVFeature.QuantitySelected - 1
                                            End If
                                        End If
                                    Case BLCommon.Receivers.TV_3
                                        If objTVFeature.SelectedChoices.Count > 2 Then
                                            objTVFeature.SelectedChoices.RemoveAt(2)
                                            If parentid Is Nothing Then
                                                objTVFeature.QuantitySelected = objTVFeature.QuantitySelected - 1
                                            End If
                                        End If

                                    Case BLCommon.Receivers.TV_4
                                        If objTVFeature.SelectedChoices.Count > 3 Then
                                            objTVFeature.SelectedChoices.RemoveAt(3)
                                            If parentid Is Nothing Then
                                                objTVFeature.QuantitySelected = objTVFeature.QuantitySelected - 1
                                            End If
                                        End If
                                End Select
                            End If
                        End If


                        ' Refreshes only the parent feature, not the whole plan.
                        catalog.RefreshFeature(_objFeature, False, True, userSelections)

                    End If
                End If
                RefreshFeatureList()
                ' Snapshotted after the removal as a plain option, so UndoRemove re-adds it
                ' through AddSubItemToCart.
                PushToUnDoStack(CreateUnDoStackItem(CType(featureList(itemID), BLFeature)))
                Me.SetSession("CatalogManager", Me.ValuesForSetSession)
                Return _message
            End If
        Catch ae As ApplicationException
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        Catch ex As Exception
            Dim e As New ApplicationException("Cannot remove feature from cart", ex)
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw e
        End Try
        Return Nothing
    End Function

#End Region

#Region "Get Persisted Cart Item"
    ''' <summary>
    ''' Replays a cart stored for a returning user, resolving each stored ID with the prefix the
    ''' catalog keys use: "2" for plans, "1" for bundles, "4" for features. Failures are logged and
    ''' swallowed, so GetCatalog still returns the catalog. The stored cart is cleared afterwards,
    ''' so the replay happens once.
    ''' </summary>
    Private Sub PopulateCartIfPersisted(ByVal am As BLAccountManager)
        Try
            Dim sc As ShoppingCart = am.gwyShoppingCart

            ' No stored cart means only the feature refresh and the clear below run.
            If Not sc Is Nothing Then

                'for all the items in cart  create a shopping cart list
                For Each ito As Items In sc.Offers.Values
                    Dim sf As ISubCartItem
                    Dim bf As ISubCartItem
                    ' Stored plans and stored bundles are replayed differently.
                    If ito.Type = Enumerations.GwyItemType.ServicePlan Then
                        'for each item in pcart.itemlist add it to shopping cart 
                        If catalog.ServicePlans.ContainsKey("2" & ito.ID) Then
                            ' The plan is added first, so the feature adds below find it in the
                            ' cart.
                            AddItemToCart(catalog.ServicePlans("2" & ito.ID), Nothing, True)
                            If Not ito.SubItems Is Nothing Then
                                For Each it As Items In ito.SubItems.Values
                                    If Not it.SubItems Is Nothing Then
                                        For Each subItem As Items In it.SubItems.Values
                                            ' A nonzero Number is a quantity and goes through
                                            ' AddSubCartItem with a Nothing tracking ID, so the
                                            ' session is not reloaded mid-replay. Zero means a
                                            ' plain choice, added to the plan already in the cart.
                                            If Not subItem.Number = 0 Then
                                                If featureList.TryGetValue("4" & subItem.ID, sf) Then
                                                    AddSubCartItem(Nothing, "4" & subItem.ID, subItem.Number)
                                                End If
                                            Else
                                                If featureList.TryGetValue("4" & subItem.ID, sf) Then
                                                    AddSubItemToCart_Checkout(sf)
                                                End If
                                            End If
                                        Next
                                    Else
                                        ' Second-level items without children are replayed only
                                        ' when they carry a quantity.
                                        If Not it.Number = 0 Then
                                            If featureList.TryGetValue("4" & it.ID, bf) Then
                                                AddSubCartItem(Nothing, "4" & it.ID, it.Number)
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Else
                        ' A bundle is added whole. Its choices sit three levels down and are added
                        ' to the bundle's plans.
                        If catalog.Bundles.ContainsKey("1" & ito.ID) Then
                            AddItemToCart(catalog.Bundles("1" & ito.ID), Nothing, True)
                            If Not ito.SubItems Is Nothing Then
                                For Each it As Items In ito.SubItems.Values
                                    If Not it.SubItems Is Nothing Then
                                        ' Each level's SubItems may be Nothing, so each is checked
                                        ' before it is walked.
                                        For Each subFeature As Items In it.SubItems.Values
                                            If Not subFeature.SubItems Is Nothing Then
                                                Dim sf1 As ISubCartItem
                                                For Each s As Items In subFeature.SubItems.Values
                                                    If featureList.TryGetValue("4" & s.ID, sf1) Then
                                                        AddSubItemToCart_Checkout(sf1)
                                                    End If
                                                Next
                                            End If
                                        Next
                                    End If
                                Next
                            End If

                        End If
                    End If
                Next
            End If
            ' Feature flags are refreshed once after the whole replay.
            RefreshFeatureList()
            ' Cleared on the account manager, which GetCatalog then saves, so later calls do not
            ' replay again.
            am.gwyShoppingCart = Nothing
        Catch ex As Exception
            ' Only logged. The catalog is still returned with whatever part of the cart was
            ' replayed.
            BLCommon.LogException(New ApplicationException("Cannot build cart from persisted items", ex), Enumerations.ExceptionSeverity.CriticalError)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the current cart, with the account's address and cookie ID, to the content provider
    ''' for storage. Any failure is logged as Warning and swallowed, so the caller is never
    ''' interrupted.
    ''' </summary>
    Public Overrides Sub PersistShoppingcart(ByVal trackid As String)
        Try
            PopulateLocalVariables(trackid)

            'build the provider call in orderto write persisted cart status to db.
            Dim cp As IContentProvider = CType(Activator.GetObject(GetType(IContentProvider), System.Web.HttpContext.Current.Application("RemoteURL_ContentProvider")), IContentProvider)
            ' The request carries the address, the cookie GUID and the converted cart.
            Dim ccmPayload As New DraviVio.CommonEntities.Library.EntityContent.PersistCartRequest
            Dim am As BLAccountManager = New BLAccountManager(CType(Session("AccountManager"), Dictionary(Of String, Object)))
            ccmPayload.aAddress = BLCommon.ConvertBLAddressToGwyAddress(CType(am.account.Address, BLAddress))
            ccmPayload.GUID = am.CookieID

            'convert the catalog object to cart object.
            Dim gwyShoppingCart As ShoppingCart = BLCommon.PopulateGWYShoppingCart(catalog.Cart)
            ' The cart is converted from the catalog's cart objects into the stored-cart form
            ' before it is sent.
            ccmPayload.sShoppingCart = gwyShoppingCart
            cp.PersistCart(ccmPayload)


        Catch ex As Exception
            ' The same message as the replay failure is reused here.
            Dim ae As New ApplicationException("Cannot build cart from persisted items", ex)
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.Warning)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Pops the newest removal snapshot and re-adds it. Bundles and plans return with their
    ''' selected choices as placeholders. Options go back through AddSubItemToCart. _undoremove
    ''' stays True during the replay, so the rest of the stack is kept. An empty or missing stack
    ''' returns _message unchanged.
    ''' </summary>
    Public Overrides Function UndoRemove(ByVal trackID As String) As INotification
        Try
            PopulateLocalVariables(trackID)
            ' Nothing to undo leaves the cart and session untouched.
            If Not UndoStack Is Nothing Then
                If UndoStack.Count > 0 Then
                    ' Last in, first out: the most recent removal is undone first.
                    Dim undoItem As Items = UndoStack.Pop
                    ' Stops ClearUnDoStack, reached through AddSubItemToCart, from wiping the
                    ' remaining snapshots.
                    Me._undoremove = True
                    ' m_undo tells the cart whether further undo steps remain after this one.
                    If UndoStack.Count > 0 Then
                        'Set this Boolean variable to true if Undo stack count has more items.
                        'This helps manupulate the undo stack cart summary
                        sCart.m_undo = True
                    Else
                        sCart.m_undo = False
                    End If
                    _message = New Notification(Enumerations.NotificationAction.Add, undoItem.Description, Enumerations.NotificationCode.SelectedBundle)
                    ' Bundle and plan snapshots restore their choices one by one. An option
                    ' snapshot re-adds the single feature.
                    Select Case undoItem.Type
                        Case Enumerations.GwyItemType.Bundle
                            ' A bundle no longer in the catalog is silently skipped.
                            If catalog.Bundles.ContainsKey(undoItem.ID) Then
                                AddItemToCart(catalog.Bundles(undoItem.ID), Nothing, True)
                                ' A snapshot taken after the re-add, so the restored choices are
                                ' added on top of it.
                                Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
                                For Each it As Items In undoItem.SubItems.Values
                                    Dim selction As CartSelections
                                    selction.Category = featureList(it.ID).Category
                                    ' Restored choices are marked Placeholder. Each snapshot ID
                                    ' must be in featureList, and must not already be in the
                                    ' snapshot, or the lookup or Add throws.
                                    selction.FeatureType = Enumerations.FeatureType.Placeholder
                                    userSelections.Add(it.ID, selction)
                                    ' The cart locates the feature holding this choice. The choice
                                    ' is selected there and that feature refreshed.
                                    Dim placeHolder As BLFeature = CType(catalog.Cart, BLShoppingCart).FindPlaceholder(it.ID)
                                    placeHolder.SelectedChoices.Add(it.ID)
                                    catalog.RefreshFeature(placeHolder, False, True, userSelections)
                                Next
                            End If
                            Exit Select
                        Case Enumerations.GwyItemType.ServicePlan
                            If catalog.ServicePlans.ContainsKey(undoItem.ID) Then
                                AddItemToCart(catalog.ServicePlans(undoItem.ID), Nothing, True)
                                Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
                                For Each it As Items In undoItem.SubItems.Values
                                    Dim selction As CartSelections
                                    selction.Category = featureList(it.ID).Category
                                    selction.FeatureType = Enumerations.FeatureType.Placeholder
                                    userSelections.Add(it.ID, selction)
                                    Dim placeHolder As BLFeature = CType(catalog.Cart, BLShoppingCart).FindPlaceholder(it.ID)
                                    placeHolder.SelectedChoices.Add(it.ID)
                                    catalog.RefreshFeature(placeHolder, False, True, userSelections)
                                Next
                            End If
                        ' Options come back through the scored add path, which picks the best plan
                        ' again.
                        Case Enumerations.GwyItemType.Option
                            AddSubItemToCart(featureList(undoItem.ID))
                            Exit Select
                        Case Else
                            'following exception is not expected
                            Throw New ApplicationException("This type is not Acceptable")
                    End Select
                    ' Reset only after a successful replay. The session is then saved with the
                    ' shortened stack.
                    _undoremove = False
                    Me.SetSession("CatalogManager", Me.ValuesForSetSession)
                End If

            End If
            Return _message
        Catch ae As ApplicationException
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        Catch ex As Exception
            Dim e As New ApplicationException("Cannot un-do previous removal", ex)
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw e
        End Try

    End Function

#Region "Temp Catalog Manager"

    ''' <summary>
    ''' Adds childless features only, and only the first object seen for an ID. A choice shared by
    ''' several plans therefore maps to the object of the first plan walked.
    ''' </summary>
    Private Sub AddToFeatureList(ByVal item As ISubCartItem)
        Dim fc As Enumerations.FeatureCategory = (CType(item, BLFeature)).FeatureCategory
        ' Parents with children are left out. Their children are added separately by
        ' PopulateFeatureList.
        If item.Children Is Nothing OrElse item.Children.Count = 0 Then
            If Not featureList.ContainsKey(item.ID) Then
                featureList.Add(item.ID, item)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records a feature in serviceFeatureList under its plan. A leaf maps to "0". A parent gets a
    ''' Parent entry holding its min/max selections twice (current and allowed), and each child maps
    ''' to the parent's ID. For example, a parent P with min 1, max 2 and children c1 and c2 gives P
    ''' as (1, 2, 1, 2), c1 mapped to P and c2 mapped to P.
    ''' </summary>
    Private Sub AddToServiceFeatures(ByVal feature As ISubCartItem, ByVal serviceID As String)
        Try
            If serviceFeatureList Is Nothing Then
                serviceFeatureList = New Dictionary(Of String, ServicePlanFeatures)
            End If
            ' The "0" marker is what FindServicePlan treats as a base-plan feature.
            If feature.Children Is Nothing OrElse feature.Children.Count = 0 Then
                If Not serviceFeatureList.ContainsKey(serviceID) Then
                    serviceFeatureList.Add(serviceID, New ServicePlanFeatures)
                End If
                serviceFeatureList(serviceID).AddFeature(feature.ID, "0")
            Else
                If Not serviceFeatureList.ContainsKey(serviceID) Then
                    serviceFeatureList.Add(serviceID, New ServicePlanFeatures)
                End If
                ' The first definition of a parent per plan is kept.
                If Not serviceFeatureList(serviceID).ParentList.ContainsKey(feature.ID) Then
                    Dim _p As Parent = New Parent(CType(feature, BLFeature).MinChoiceSelection, CType(feature, BLFeature).MaxChoiceSelection, CType(feature, BLFeature).MinChoiceSelection, CType(feature, BLFeature).MaxChoiceSelection)
                    serviceFeatureList(serviceID).AddParent(feature.ID, _p)
                End If
                ' A child already mapped for this plan keeps its first parent.
                For Each child As BLFeature In feature.Children.Values
                    If Not serviceFeatureList(serviceID).FeatureList.ContainsKey(child.ID) Then
                        serviceFeatureList(serviceID).AddFeature(child.ID, feature.ID)
                    End If
                Next
            End If
        Catch ex As Exception
            Throw New ApplicationException("Cannot build service plan feature object required to find a service plan")
        End Try
    End Sub
    Private Sub AddToServiceCustomizations(ByVal feature As ISubCartItem, ByVal serviceID As String)


    End Sub
    ''' <summary>
    ''' Builds a fresh snapshot of what the cart has selected: bundle IDs, selected plans, selected
    ''' leaf features, and selected choices under their parent's category and type. It is a new
    ''' dictionary each call, so callers may edit it without touching the cart.
    ''' </summary>
    Private Function GetCartItemsWithcategory() As Dictionary(Of String, CartSelections)
        Dim itemswithCategory As New Dictionary(Of String, CartSelections)
        For Each c As ICartItem In catalog.Cart.CartItems.Values
            ' Bundles are entered as ServicePlan-type selections, and their child plans are walked
            ' as well.
            If c.Type = Enumerations.ItemType.Bundle Then
                Dim userSelection As CartSelections
                userSelection.Category = c.Category
                userSelection.FeatureType = Enumerations.FeatureType.ServicePlan
                itemswithCategory.Add(c.ID, userSelection)
                ' Bundle children are recorded exactly like standalone plans.
                For Each sp As BLServicePlan In c.Children.Values
                    AddSelectedServicePlan(sp, itemswithCategory)
                Next
            ElseIf c.Type = Enumerations.ItemType.ServicePlan Then
                Dim sp As BLServicePlan = CType(c, BLServicePlan)
                AddSelectedServicePlan(sp, itemswithCategory)
            End If
        Next
        Return itemswithCategory
    End Function

    ''' <summary>
    ''' Adds a plan and its selected features to the map. A plan that is not selected itself still
    ''' contributes its selected features.
    ''' </summary>
    Private Sub AddSelectedServicePlan(ByVal sp As BLServicePlan, ByVal list As Dictionary(Of String, CartSelections))
        Dim userSelection As CartSelections
        ' Only a plan marked as selected gets its own entry.
        If sp.IsSelected Then
            userSelection.Category = sp.Category
            userSelection.FeatureType = Enumerations.FeatureType.ServicePlan
            list.Add(sp.ID, userSelection)
        End If
        ' Each feature's category and type are staged first and reused for its children.
        For Each f As ISubCartItem In sp.Features.Values
            userSelection.Category = f.Category
            userSelection.FeatureType = f.FeatureType
            If f.Children Is Nothing OrElse f.Children.Count = 0 Then
                If f.IsSelected Then
                    list.Add(f.ID, userSelection)
                End If
            End If
            ' Choices are recorded under the parent's category and type, so FindServicePlan groups
            ' them with the parent's category. A choice already present is not added again.
            For Each c As ISubCartItem In f.Children.Values
                If c.IsSelected Then
                    userSelection.Category = f.Category
                    userSelection.FeatureType = f.FeatureType
                    If Not list.ContainsKey(c.ID) Then
                        list.Add(c.ID, userSelection)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Removes from the selections the first ID that the rules list as conflicting with featureID,
    ''' and returns it. The remaining conflicts are left as they are. Nothing means no conflict was
    ''' selected.
    ''' </summary>
    Private Function RemoveConflictingFeatures(ByVal featureID As String, ByVal userSelectionList As Dictionary(Of String, CartSelections)) As String
        Try
            Dim conflictingFeatures As List(Of String) = rules.GetConflictingFeatures(featureID)
            If Not conflictingFeatures Is Nothing Then
                ' The rules' order decides which conflict is found first.
                For Each id As String In conflictingFeatures
                    If userSelectionList.ContainsKey(id) Then
                        'Other approach would be to return list of confilicting and raise questions to user or follow some business rules even further
                        userSelectionList.Remove(id)
                        ' Returns right after the first removal, so at most one selection changes
                        ' per call.
                        Return id
                    End If
                Next
            End If
            Return Nothing
        Catch ex As Exception
            Throw New ApplicationException("Cannot perform conflicting features operation", ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the ID of the first cart plan, standalone or inside a bundle, whose category
    ''' matches, in cart order, or Nothing when none does.
    ''' </summary>
    Private Function FindServicePlanInCartByCategory(ByVal category As Enumerations.Category) As String
        For Each i As ICartItem In catalog.Cart.CartItems.Values
            If i.Type = Enumerations.ItemType.Bundle Then
                For Each sp As BLServicePlan In i.Children.Values
                    If sp.Category = category Then
                        Return sp.ID
                    End If
                Next
            ElseIf i.Type = Enumerations.ItemType.ServicePlan Then
                If i.Category = category Then
                    Return i.ID
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies availability and selection from the cart onto each featureList entry, so feature
    ''' lists read from featureList reflect the cart. Features the cart does not hold are marked
    ''' available, and their selected flag is left unchanged.
    ''' </summary>
    Private Sub RefreshFeatureList()
        Try
            ' Before GetCatalog has built the list there is nothing to refresh.
            If featureList Is Nothing Then
                Exit Sub
            End If
            ' The cart reports its own copy of the feature by ID, or Nothing.
            For Each f As BLFeature In featureList.Values
                Dim cf As ISubCartItem = CType(catalog.Cart, BLShoppingCart).ContainsThisFeature(f.ID)
                If Not cf Is Nothing Then
                    If Not receivers Is Nothing Then
                        ' RECEIVER and HD stay available whatever the cart copy says, and their
                        ' selected flag is not copied.
                        If (cf.ID = BLCommon.GetKey(BLCommon.Receivers.RECEIVER, receivers) Or cf.ID = BLCommon.GetKey(BLCommon.Receivers.HD, receivers)) Then
                            f.IsAvailable = True
                        Else
                            f.IsAvailable = cf.IsAvailable
                            f.ISSelected = cf.IsSelected
                        End If
                    Else
                        f.IsAvailable = cf.IsAvailable
                        f.ISSelected = cf.IsSelected
                    End If
                Else
                    ' Not in the cart means it can be chosen.
                    f.IsAvailable = True
                End If
            Next
        Catch ex As Exception
            Throw New ApplicationException("cannot refresh feature list", ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Public wrapper that reloads the session and then adds an option to the parent feature the
    ''' cart reports for itemID.
    ''' </summary>
    Public Overrides Sub AddOption(ByVal trackID As String, ByVal itemID As String, Optional ByVal Quantity As Integer = 0)
        Try
            PopulateLocalVariables(trackID)
            AddAnOption(itemID, Quantity)
        Catch ae As ApplicationException
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        Catch ex As Exception
            Dim ae As New ApplicationException("Cannot add an option at this time", ex)
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        End Try
    End Sub

    ''' <summary>
    ''' Adds itemID under the cart feature that owns it. Quantity 0 selects it as a choice. A
    ''' nonzero quantity on a parent with children only sets QuantitySelected. An itemID whose
    ''' parent the cart cannot find changes nothing, not even the session.
    ''' </summary>
    Private Sub AddAnOption(ByVal itemID As String, Optional ByVal Quantity As Integer = 0)
        Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
        If userSelections Is Nothing Then
            userSelections = New Dictionary(Of String, CartSelections)
        End If
        ' The cart resolves the owning feature. Nothing means the option does not belong to
        ' anything in the cart.
        Dim objFeature As ISubCartItem = CType(catalog.Cart, BLShoppingCart).GetParentFeature(itemID, Nothing)
        If objFeature Is Nothing Then
            Exit Sub
        End If
        Dim selection As CartSelections
        selection.Category = objFeature.Category
        selection.FeatureType = objFeature.FeatureType
        If Not userSelections.ContainsKey(itemID) Then
            userSelections.Add(itemID, selection)
        End If
        ' No quantity: the ordinary choice rules apply, including the receiver slots.
        If Quantity = 0 Then
            UpdateSelectedChoices(CType(objFeature, BLFeature), itemID, True, userSelections)
        Else
            ' A parent with children counts a quantity instead of recording the choice.
            If Not objFeature.Children Is Nothing AndAlso objFeature.Children.Count > 0 Then
                CType(objFeature, BLFeature).QuantitySelected = Quantity
            Else
                UpdateSelectedChoices(CType(objFeature, BLFeature), itemID, True, userSelections)
            End If
        End If
        ' Only the owning feature is refreshed. Prices and the session follow.
        catalog.RefreshFeature(CType(objFeature, BLFeature), False, True, userSelections)
        sCart.UpdateCartItemsPrice()
        Me.SetSession("CatalogManager", Me.ValuesForSetSession)
    End Sub

    ' CATALOGMANAGER.AddSubCartItem
    Public Overrides Function AddSubCartItem(ByVal trackingid As String, ByVal itemID As String, ByVal Quantity As Integer) As INotification
        ' Sets a quantity on a feature of the plan in the cart for the item's category, and
        ' Quantity 0 deselects it. itemID must be in featureList, because its category picks
        ' the plan; one that is not gives Item Not Found. trackingid Nothing uses the current
        ' fields without reloading.
        Try
            ' A Nothing tracking ID, as used by the persisted-cart replay, keeps the fields
            ' already in memory.
            If Not trackingid Is Nothing Then
                PopulateLocalVariables(trackingid)
            End If
            ' Clearing a submitted order uses the same tracking ID, which ClearShoppingCart
            ' ignores.
            If catalog.Cart.Submitted Then
                ClearShoppingCart(trackingid)
                CType(catalog.Cart, BLShoppingCart).OrderSubmitted = False
            End If
            Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If userSelections Is Nothing Then
                userSelections = New Dictionary(Of String, CartSelections)
            End If
            Dim item As ISubCartItem
            Dim selection As CartSelections


            Dim sp As BLServicePlan = Nothing

            ' featureList supplies the category that picks the plan.
            If Not featureList.TryGetValue(itemID, item) Then
                Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.TvOptionsExceeded)
            End If

            ' The first cart plan matching the category is used. A standalone plan ends the search
            ' at once.
            For Each i As ICartItem In catalog.Cart.CartItems.Values


                If i.Type = Enumerations.ItemType.Bundle Then
                    For Each element As ISubCartItem In i.Children.Values

                        If element.Category = item.Category Then
                            sp = CType(element, BLServicePlan)
                            Exit For
                        End If
                    Next
                Else
                    If i.Category = item.Category Then
                        sp = CType(i, BLServicePlan)
                        Exit For
                    End If
                End If
            Next


            ' The item must be a top-level feature of that plan. A choice nested under a parent
            ' gives Item Not Found.
            If Not sp Is Nothing AndAlso sp.Features.ContainsKey(itemID) Then
                Dim objFeature As BLFeature = CType(sp.Features(itemID), BLFeature)
                If objFeature Is Nothing Then
                    Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.TvOptionsExceeded)
                End If
                selection.Category = objFeature.Category
                selection.FeatureType = objFeature.FeatureType
                _message = New Notification(Enumerations.NotificationAction.Add, objFeature.Name, Enumerations.NotificationCode.SelectedBundle)
                ' The quantity is stored before the refresh, so the refresh and the price update
                ' read it.
                objFeature.QuantitySelected = Quantity
                ' Zero removes the selection and refreshes with the remove flag. Any other value
                ' keeps or adds the selection.
                If Quantity = 0 Then
                    userSelections.Remove(itemID)
                    catalog.RefreshFeature(objFeature, True, False, userSelections)
                Else
                    If Not userSelections.ContainsKey(itemID) Then
                        userSelections.Add(itemID, selection)
                    End If
                    catalog.RefreshFeature(objFeature, False, True, userSelections)
                End If

                RefreshFeatureList()
                sCart.UpdateCartItemsPrice()

            Else
                Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.TvOptionsExceeded)
            End If
            ' Reached only when the feature was found. The Item Not Found returns skip the session
            ' write.
            Me.SetSession("CatalogManager", Me.ValuesForSetSession)
            Return _message
        Catch ae As ApplicationException
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        Catch ex As Exception
            Dim e As New ApplicationException("Cannot add feature with quantity to cart", ex)
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw e
        End Try
    End Function

    ' CATALOGMANAGER.AddSubCartItem
    Public Overrides Function AddSubCartItem(ByVal trackingid As String, ByVal itemID As String, ByVal TextEntry As String) As INotification
        Try
            ' Same lookup and plan search as the quantity overload, but it stores text instead of
            ' a quantity.
            If Not trackingid Is Nothing Then
                PopulateLocalVariables(trackingid)
            End If
            If catalog.Cart.Submitted Then
                ClearShoppingCart(trackingid)
                CType(catalog.Cart, BLShoppingCart).OrderSubmitted = False
            End If
            Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If userSelections Is Nothing Then
                userSelections = New Dictionary(Of String, CartSelections)
            End If
            Dim item As ISubCartItem
            Dim selection As CartSelections


            Dim sp As BLServicePlan = Nothing

            ' An unknown ID gives Item Not Found, with the TvOptionsExceeded code, and the session
            ' is left untouched.
            If Not featureList.TryGetValue(itemID, item) Then
                Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.TvOptionsExceeded)
            End If


            For Each i As ICartItem In catalog.Cart.CartItems.Values


                If i.Type = Enumerations.ItemType.Bundle Then
                    For Each element As ISubCartItem In i.Children.Values

                        If element.Category = item.Category Then
                            sp = CType(element, BLServicePlan)
                            Exit For
                        End If
                    Next
                Else
                    If i.Category = item.Category Then
                        sp = CType(i, BLServicePlan)
                        Exit For
                    End If
                End If
            Next


            ' As in the quantity overload, the feature must be a top-level feature of the matched
            ' plan.
            If Not sp Is Nothing AndAlso sp.Features.ContainsKey(itemID) Then
                Dim objFeature As BLFeature = CType(sp.Features(itemID), BLFeature)
                If objFeature Is Nothing Then
                    Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.TvOptionsExceeded)
                End If
                selection.Category = objFeature.Category
                selection.FeatureType = objFeature.FeatureType
                _message = New Notification(Enumerations.NotificationAction.Add, objFeature.Name, Enumerations.NotificationCode.SelectedBundle)

                If objFeature Is Nothing Then
                    Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.TvOptionsExceeded)
                End If
                ' The selection and the message are overwritten with the featureList item's
                ' values, so these are the ones used below.
                selection.Category = item.Category
                selection.FeatureType = item.FeatureType
                _message = New Notification(Enumerations.NotificationAction.Add, item.Name, Enumerations.NotificationCode.SelectedBundle)


                ' The text is stored on the plan's feature before the refresh reads it.
                objFeature.Text = TextEntry


                ' TextEntry must not be Nothing, since Equals is called on it. An empty string
                ' deselects the feature.
                If TextEntry.Equals(String.Empty) Then
                    If userSelections.ContainsKey(itemID) Then
                        userSelections.Remove(itemID)
                    End If
                    catalog.RefreshFeature(objFeature, True, False, userSelections)
                Else
                    If Not userSelections.ContainsKey(itemID) Then
                        userSelections.Add(itemID, selection)
                    End If
                    catalog.RefreshFeature(objFeature, False, True, userSelections)
                End If

                RefreshFeatureList()
                sCart.UpdateCartItemsPrice()

            Else
                Return New Notification(Enumerations.NotificationAction.Add, "Item Not Found", Enumerations.NotificationCode.TvOptionsExceeded)
            End If
            Me.SetSession("CatalogManager", Me.ValuesForSetSession)
            Return _message
        Catch ae As ApplicationException
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        Catch ex As Exception
            Dim e As New ApplicationException("Cannot add feature with text entry to cart", ex)
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw e
        End Try
    End Function

    ''' <summary>
    ''' Removes a choice from the cart feature that owns it: it drops the selection, updates the
    ''' choice lists and receiver slots, and refreshes that feature with the remove flag. An ID the
    ''' cart cannot place changes nothing.
    ''' </summary>
    Public Overrides Sub RemoveOption(ByVal trackID As String, ByVal itemID As String)
        Try
            PopulateLocalVariables(trackID)
            ' A fresh snapshot. itemID is taken out before the refresh so the refresh deselects
            ' it.
            Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
            If userSelections.ContainsKey(itemID) Then
                userSelections.Remove(itemID)
            End If
            ' The same owner lookup as AddAnOption.
            Dim objFeature As ISubCartItem = CType(catalog.Cart, BLShoppingCart).GetParentFeature(itemID, Nothing)
            If objFeature Is Nothing Then
                Exit Sub
            End If
            ' Add is False, so receiver slots are rewritten and plain choices removed.
            UpdateSelectedChoices(CType(objFeature, BLFeature), itemID, False, userSelections)
            ' Unlike the scored remove path, the plan is not re-added or rescored.
            catalog.RefreshFeature(CType(objFeature, BLFeature), True, False, userSelections)
            sCart.UpdateCartItemsPrice()
            Me.SetSession("CatalogManager", Me.ValuesForSetSession)
        Catch ae As ApplicationException
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.CriticalError)
            Throw ae
        Catch ex As Exception
            Dim e As New ApplicationException("Cannot remove a feature from Cart", ex)
            BLCommon.LogException(e, Enumerations.ExceptionSeverity.CriticalError)
            Throw e
        End Try
    End Sub

#Region "Undo Stack"
    ''' <summary>
    ''' Empties the undo stack and the cart's undo flag after a fresh add. During UndoRemove nothing
    ''' is cleared.
    ''' </summary>
    Private Sub ClearUnDoStack()
        ' The guard that keeps the remaining snapshots during a replay.
        If Not _undoremove Then
            Me.sCart.m_undo = False
            If UndoStack Is Nothing Then
                UndoStack = New Stack(Of Items)
            End If
            UndoStack.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Builds an undo snapshot of a bundle or plan listing each selected choice as an Option
    ''' sub-item. For bundles, a choice selected in more than one plan gets a Number counting its
    ''' occurrences: 0 the first time, then 2, then 3. For example, a choice selected in three plans
    ''' ends with Number 3.
    ''' </summary>
    Private Function CreateUnDoStackItem(ByVal cartItem As ICartItem) As Items
        'there are two categories 
        ' bundles contain features as their children and service plan feature are child of service plan like bundles
        ' handle both cases
        Dim subItems As New Dictionary(Of String, Items)
        Dim iType As Enumerations.GwyItemType
        Try
            ' Bundle children are plans, and their features' children are the choices.
            If cartItem.Type = Enumerations.ItemType.Bundle Then
                For Each sp As BLServicePlan In cartItem.Children.Values
                    For Each bf As BLFeature In sp.Features.Values
                        For Each cf As BLFeature In bf.Children.Values
                            If cf.ISSelected Then
                                Dim selection As Integer
                                ' A repeated choice across plans is counted rather than added
                                ' twice.
                                If subItems.ContainsKey(cf.ID) Then
                                    selection = subItems(cf.ID).Number
                                    ' The first repeat jumps from 0 to 2, counting both the stored
                                    ' and the new occurrence.
                                    If selection = 0 Then
                                        selection = 2
                                    Else
                                        selection += 1
                                    End If
                                    subItems(cf.ID).Number = selection
                                Else
                                    Dim itm As New Items(cf.ID, cf.Description, Enumerations.GwyItemType.Option, 0, Nothing, Nothing, "GWY")
                                    subItems.Add(itm.ID, itm)
                                End If
                            End If
                        Next
                    Next
                Next
            Else
                ' For a plan, its features' children are the choices.
                For Each cf As BLFeature In cartItem.Children.Values
                    For Each q As BLFeature In cf.Children.Values
                        If q.ISSelected Then
                            Dim l As New Items(q.ID, q.Description, Enumerations.GwyItemType.Option, 0, Nothing, Nothing, "GWY")
                            subItems.Add(l.ID, l)
                        End If
                    Next
                Next
            End If
            ' Only two snapshot types are produced here. Options come from the overload below.
            If cartItem.Type = Enumerations.ItemType.Bundle Then
                iType = Enumerations.GwyItemType.Bundle
            Else
                iType = Enumerations.GwyItemType.ServicePlan
            End If
            ' UndoRemove uses the type to choose between bundle, plan and option replay.
            Return New Items(cartItem.ID, cartItem.Description, iType, 0, Nothing, subItems, "GWY")
        Catch ex As Exception
            Throw New ApplicationException("Error creating undo stack", ex)
        End Try
    End Function

    ''' <summary>
    ''' An option snapshot carries no sub-items.
    ''' </summary>
    Private Function CreateUnDoStackItem(ByVal f As BLFeature) As Items
        Return New Items(f.ID, f.Description, Enumerations.GwyItemType.Option, 0, Nothing, Nothing, "GWY")
    End Function

    ''' <summary>
    ''' Marks the cart as having undo available and creates the stack if the session held none.
    ''' </summary>
    Private Sub PushToUnDoStack(ByVal item As Items)
        Me.sCart.m_undo = True

        If UndoStack Is Nothing Then
            UndoStack = New Stack(Of Items)
        End If
        UndoStack.Push(item)
    End Sub

#End Region

#Region "BundleItem"

    ''' <summary>
    ''' Keeps one plan per category: the first other selection of the new plan's category whose key
    ''' starts with "2" (the plan prefix) is replaced. Its choices move to the new plan, and it is
    ''' removed from the cart if it is a top-level item. It is dropped from the selections and the
    ''' notification names the swap.
    ''' </summary>
    Private Sub CheckForCategory(ByVal list As Dictionary(Of String, CartSelections), ByVal item As ICartItem)
        Try
            ' At most one plan is replaced per call, because of the Exit For below.
            For Each k As String In list.Keys
                If list(k).Category = item.Category Then
                    ' Keys are tested by their first character, so only plan keys qualify and the
                    ' new plan's own key is skipped.
                    If Not k = item.ID AndAlso CInt(Left(k, 1)) = 2 Then
                        'Remove service plan from cart
                        Dim sp As BLServicePlan
                        ' A plan that is not top-level is taken from the first bundle in the cart.
                        If Not catalog.Cart.CartItems.ContainsKey(k) Then
                            For Each i As ICartItem In catalog.Cart.CartItems.Values
                                If i.Type = Enumerations.ItemType.Bundle Then
                                    sp = CType(i.Children(k), BLServicePlan)
                                    Exit For
                                End If
                            Next
                        Else
                            sp = CType(catalog.Cart.CartItems(k), BLServicePlan)
                        End If
                        'set own selected from previous one if exists
                        UpdateSelectedChoices(sp, item)
                        ' A plan inside a bundle is not removed from the cart here. Dropping it
                        ' from the selections lets the later refresh and DynamicBundle deal with
                        ' it.
                        If catalog.Cart.CartItems.ContainsKey(k) Then
                            RemoveItemFromCart(k, Nothing)
                        End If
                        ' The key must leave the selections, so the new plan's refresh does not
                        ' keep the old plan selected.
                        list.Remove(k)
                        _message.SetMessageResult(sp.Description, item.Name, Enumerations.NotificationCode.RemovedServicePlanDueToConflict, Enumerations.NotificationSeverity.IsMessage)
                        ' The key collection was just changed, so enumeration must stop here.
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            Throw New ApplicationException("Error removing service plan conflicting with added service plan", ex)
        End Try
    End Sub

    ''' <summary>
    ''' After a plan is added, looks for a bundle whose plans are all selected. If one is found, it
    ''' refreshes that bundle if it is already in the cart, or else removes its plans and adds the
    ''' bundle. If none is found, any bundle already in the cart is broken up. Bundles and empty
    ''' selections are ignored.
    ''' </summary>
    Private Sub DynamicBundle(ByVal item As ICartItem, ByVal userSelections As Dictionary(Of String, CartSelections))
        Try
            Dim cart As BLShoppingCart = sCart
            ' Only plan additions trigger bundling, so adding a bundle through AddItemToCart does
            ' not recurse.
            If item.Type = Enumerations.ItemType.ServicePlan Then
                If Not userSelections Is Nothing AndAlso userSelections.Values.Count > 0 Then
                    ' The bundle with the most plans, all of them selected, wins.
                    Dim bundleID As String = Bundled(item, userSelections)
                    If Not bundleID Is Nothing Then
                        Dim bundle As BLBundle = CType(catalog.Bundles(bundleID), BLBundle)
                        If Not bundle Is Nothing Then
                            ' The bundle is already in the cart, so only its choices need
                            ' refreshing.
                            If cart.CartItems.ContainsKey(bundleID) Then
                                catalog.Refresh(CType(bundle, ICartItem), False, True, userSelections)
                            Else
                                ' The loose plans are taken out with the selections kept, so their
                                ' choices carry into the bundle.
                                For Each sp As ICartItem In bundle.Children.Values
                                    If sp.Type = Enumerations.ItemType.ServicePlan And bundle.Children.ContainsKey(sp.ID) Then
                                        RemoveItemFromCart(sp.ID, userSelections)
                                    End If
                                Next
                                ' False stops the bundle add from bundling again.
                                AddItemToCart(CType(bundle, ICartItem), userSelections, False)
                                _message.SetMessageResult(String.Empty, bundle.Name, Enumerations.NotificationCode.UpdatedBundle, Enumerations.NotificationSeverity.IsMessage)

                            End If
                        End If
                    Else
                        ' With no matching bundle, any bundle in the cart is broken up and its
                        ' plans that are still selected come back as standalone plans.
                        If cart.CartItems.Count > 0 Then
                            RemoveBundle(userSelections, False)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Throw New ApplicationException("Cannot bundle service plans", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the ID of the bundle with the most child plans, among bundles whose child plan IDs
    ''' are all keys of the selections. For example, with p1, p2 and p3 selected, a bundle of {p1,
    ''' p2} scores 2 and a bundle of {p1, p2, p3} scores 3, so the second is returned.
    ''' </summary>
    Private Function Bundled(ByVal item As ICartItem, ByVal userSelections As Dictionary(Of String, CartSelections)) As String
        Dim bundleFound As Boolean = False
        Dim dictionaryOfServicePlans As New Dictionary(Of String, Integer)
        ' Every catalog bundle is checked.
        For Each b As ICartItem In catalog.Bundles.Values
            Dim count As Integer = 0
            For Each objServicePlan As ISubCartItem In b.Children.Values
                bundleFound = False
                ' A bundle child counts only when its ID is a selection key.
                For Each spID As String In userSelections.Keys
                    If spID = objServicePlan.ID Then
                        bundleFound = True
                        count += 1
                        Exit For
                    Else
                        bundleFound = False
                    End If
                Next
                ' One missing plan disqualifies the bundle.
                If Not bundleFound Then
                    Exit For
                End If
            Next
            ' Only fully covered bundles are scored, by their child count.
            If bundleFound Then
                dictionaryOfServicePlans.Add(b.ID, count)
            End If
        Next
        ' Nothing when no bundle qualifies.
        Return GetBundleCodeFromList(dictionaryOfServicePlans)

    End Function

    ''' <summary>
    ''' Breaks up the first bundle in the cart: removes it, notifies, and re-adds each of its plans
    ''' that is still selected. The bundle flag is passed on as doDynamicBundle. RemoveItemFromCart
    ''' passes True so the plans can re-bundle. DynamicBundle passes False, which stops a
    ''' remove-and-add loop.
    ''' </summary>
    Private Sub RemoveBundle(ByVal userSelections As Dictionary(Of String, CartSelections), ByVal bundle As Boolean)
        For Each i As ICartItem In catalog.Cart.CartItems.Values
            If i.Type = Enumerations.ItemType.Bundle Then
                ' The bundle leaves the cart with the current selections, so its plans' choices
                ' are kept.
                RemoveItemFromCart(i.ID, userSelections)
                _message.SetMessageResult(i.Description, String.Empty, Enumerations.NotificationCode.Dobule, Enumerations.NotificationSeverity.IsMessage)
                ' Plans the shopper deselected stay out.
                For Each element As ISubCartItem In i.Children.Values
                    If userSelections.ContainsKey(element.ID) Then
                        'Since user didn't change, add back
                        AddItemToCart(catalog.ServicePlans(element.ID), userSelections, bundle)
                    End If
                Next
                ' The cart was changed during enumeration, so only one bundle is handled.
                Exit For

            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the key with the highest count. Ties keep the first key seen, because the comparison
    ''' is strict. An empty list returns Nothing.
    ''' </summary>
    Private Function GetBundleCodeFromList(ByVal bundleList As Dictionary(Of String, Integer)) As String
        Dim topScore As Integer = 0
        If Not bundleList.Count = 0 Then
            Dim value As Integer
            For Each k As String In bundleList.Keys
                value = bundleList(k)
                ' Starting from 0, any qualifying bundle beats the initial score.
                If topScore < value Then
                    topScore = value
                    GetBundleCodeFromList = k
                End If
            Next
        End If
    End Function
#End Region

#Region "Find Service Plan"

    ''' <summary>
    ''' Scores each plan by how many selections of featureCategory it covers and returns the best
    ''' plan, or Nothing. A leaf match counts 1. A choice match counts 1 only while its parent still
    ''' has capacity, so a parent allowing one choice counts two selected children once. Parent
    ''' limits are reset after each plan.
    ''' </summary>
    Private Function FindServicePlan(ByVal featureCategory As Enumerations.Category, ByVal userSelectionList As Dictionary(Of String, CartSelections)) As BLServicePlan
        Try
            Dim matchedServicePlanFeatures As New Dictionary(Of String, Integer)
            Dim matchedServicePlanCustomizations As New Dictionary(Of String, Integer)
            Dim futureUse As New Dictionary(Of String, Enumerations.Category)
            ' Only selections of the requested category are scored.
            For Each f As String In userSelectionList.Keys
                If userSelectionList(f).Category.Equals(featureCategory) Then
                    If Not futureUse.ContainsKey(f) Then
                        futureUse.Add(f, featureCategory)
                    End If
                End If
            Next
            ' Each plan recorded by AddToServiceFeatures is a candidate.
            For Each key As String In serviceFeatureList.Keys
                For Each feature As String In futureUse.Keys
                    If serviceFeatureList(key).FeatureList.ContainsKey(feature) Then
                        ' The "0" marker means a leaf feature of this plan.
                        If serviceFeatureList(key).FeatureList(feature) = "0" Then
                            'baseplan feature
                            If Not matchedServicePlanFeatures.ContainsKey(key) Then
                                matchedServicePlanFeatures.Add(key, 1)
                            Else
                                matchedServicePlanFeatures(key) += 1
                            End If
                        Else
                            ' A choice uses its parent's remaining min/max as capacity.
                            Dim p As Parent = serviceFeatureList(key).ParentList(serviceFeatureList(key).FeatureList(feature))
                            ' Each counted choice uses up one unit of capacity.
                            If p.Min > 0 Then
                                p.Min -= 1
                                p.Max -= 1
                                If matchedServicePlanFeatures.ContainsKey(key) Then
                                    matchedServicePlanFeatures(key) += 1
                                Else
                                    matchedServicePlanFeatures.Add(key, 1)
                                End If
                            ElseIf p.Max > 0 Then
                                p.Min -= 1
                                p.Max -= 1
                                If matchedServicePlanFeatures.ContainsKey(key) Then
                                    matchedServicePlanFeatures(key) += 1
                                Else
                                    matchedServicePlanFeatures.Add(key, 1)
                                End If
                            End If
                        End If
                    End If
                Next
                ' Capacity is restored from the allowed values, so the next plan and the next call
                ' start fresh.
                For Each p As Parent In serviceFeatureList(key).ParentList.Values
                    p.Min = p.AllowedMin
                    p.Max = p.Allowedmax
                Next
            Next
            ' The customizations map is always empty here, so ties are settled by the rules.
            Dim match As Integer = GetServicePlanFromMatches(matchedServicePlanFeatures, matchedServicePlanCustomizations)
            ' For an Integer, Nothing is 0, so a plan ID of 0 would count as no match.
            If Not match = Nothing Then
                Return CType(catalog.ServicePlans(match), BLServicePlan)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New ApplicationException("Cannot find a service plan from selected features", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the numeric plan ID with the highest match count, or 0 when there are none. Plan IDs
    ''' must parse as integers. With the empty customizations map FindServicePlan passes, a tie
    ''' always goes to rules.PriorityServicePlan, called with the current leader and the newcomer.
    ''' </summary>
    Private Function GetServicePlanFromMatches(ByVal matchedServicePlanFeatures As Dictionary(Of String, Integer), ByVal matchedServicePlanCustomizations As Dictionary(Of String, Integer)) As Integer
        'Potential for multiple dimension
        Dim highCount As Integer = 0
        Dim matchPlan As Integer
        ' Dictionary order decides which plan is met first.
        For Each spID As String In matchedServicePlanFeatures.Keys
            If highCount < matchedServicePlanFeatures(spID) Then
                highCount = matchedServicePlanFeatures(spID)
                matchPlan = CType(spID, Integer)
            ElseIf highCount = matchedServicePlanFeatures(spID) Then
                Dim matchedSCount As Integer
                matchedServicePlanCustomizations.TryGetValue(spID, matchedSCount)
                matchedSCount += matchedServicePlanFeatures(spID)
                Dim prevMatchCount As Integer
                matchedServicePlanCustomizations.TryGetValue(CStr(matchPlan), matchedSCount)
                prevMatchCount += matchedServicePlanFeatures(CStr(matchPlan))

                If matchedSCount > prevMatchCount Then
                    matchPlan = CType(spID, Integer)
                Else
                    matchPlan = CType(rules.PriorityServicePlan(CStr(matchPlan), spID), Integer)
                End If
            End If
        Next
        ' 0 when no plan matched anything.
        Return matchPlan
    End Function

#End Region


    ''' <summary>
    ''' Applies the rules' default choices to every plan in the cart before checkout. It writes no
    ''' session itself.
    ''' </summary>
    Public Sub CheckOut(ByVal trackID As String)
        PopulateLocalVariables(trackID)

        Dim userSelections As Dictionary(Of String, CartSelections) = GetCartItemsWithcategory()
        SetDefaults(userSelections)
    End Sub

    ''' <summary>
    ''' Called without a plan, it walks every cart plan, including bundle children, and calls itself
    ''' for each one. With a plan, for each feature it selects the first child in the default list,
    ''' unless that child is already a selection. userSelections is shared, so a default picked for
    ''' one plan counts as selected for the plans after it.
    ''' </summary>
    Private Sub SetDefaults(ByRef userSelections As Dictionary(Of String, CartSelections), Optional ByVal sp As BLServicePlan = Nothing)
        Dim listOfDefaultChoices As List(Of String) = rules.GetDefaultChoices()
        Dim selection As CartSelections
        ' The top-level call only dispatches to the plans.
        If sp Is Nothing Then
            For Each i As ICartItem In catalog.Cart.CartItems.Values
                If i.Type = Enumerations.ItemType.Bundle Then
                    For Each bundledServicePlan As BLServicePlan In i.Children.Values
                        SetDefaults(userSelections, bundledServicePlan)
                    Next
                ElseIf i.Type = Enumerations.ItemType.ServicePlan Then
                    SetDefaults(userSelections, CType(i, BLServicePlan))
                End If
            Next
        Else

            ' Each feature's children are checked in order.
            For Each f As BLFeature In sp.Features.Values

                For Each c As BLFeature In f.Children.Values
                    ' For each feature, only the first of its choices found in the rule
                    ' defaults is selected; one already selected is left as it is.
                    If listOfDefaultChoices.Contains(c.ID) Then

                        ' An existing selection blocks the default for this feature.
                        If userSelections.ContainsKey(c.ID) Then Exit For
                        f.SelectedChoices.Add(c.ID)
                        selection.Category = c.Category
                        selection.FeatureType = Enumerations.FeatureType.Placeholder
                        userSelections.Add(c.ID, selection)
                        catalog.RefreshFeature(f, False, True, userSelections)
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub ConfigureOrderLevelFeatures()
        Dim behavior As Dictionary(Of String, Rules.ExceptionalBehavior) = rules.GetExceptionalFeatures()
        For Each e As Rules.ExceptionalBehavior In behavior.Values
            If e.Action = Enumerations.ExceptionalAction.Behavior Then
                'as of now no use case is defined for such features.
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the choose-options XML from the remote service as text, or Nothing when the service
    ''' flags an exception. Transport failures are wrapped and rethrown. The proxy reference is
    ''' dropped afterwards.
    ''' </summary>
    Public Overrides Function GetChooseOptionsXml(ByVal trackingid As String) As String
        PopulateLocalVariables(trackingid)
        Dim ralmeTec As IRalmeTec = _
                    CType(System.Activator.GetObject(GetType(IRalmeTec), System.Web.HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)
        Try
            Dim uiRulse As EntityWELRAVIOServices.EntityUIRules
            uiRulse = CType(ralmeTec.GetChooseOptionsXml, EntityWELRAVIOServices.EntityUIRules)

            ' The service's exception flag is reported and logged with its message and stack
            ' trace, not thrown.
            If Not uiRulse.Exception Then
                Return uiRulse.Data
            Else
                BLCommon.LogException(New Exception("catalog Manager - Get Choose options xml failed as:" & uiRulse.ExceptionMessage & " - " & uiRulse.ExceptionStackTrace), Enumerations.ExceptionSeverity.Error)
                Return Nothing
            End If

        Catch ex As Exception
            Dim ae As New ApplicationException("catalog Manager - Get Choose options xml failed", ex)
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.Error)
            Throw ae
        Finally
            ' The remoting proxy reference is released on every path.
            ralmeTec = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as GetChooseOptionsXml, for the build-your-own XML.
    ''' </summary>
    Public Overrides Function GetBuildYourOwnXml(ByVal trackingid As String) As String
        PopulateLocalVariables(trackingid)
        Dim ralmeTec As IRalmeTec = CType(System.Activator.GetObject(GetType(IRalmeTec), System.Web.HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)
        Try
            Dim uiRulse As EntityWELRAVIOServices.EntityUIRules
            uiRulse = CType(ralmeTec.GetBuildYourOwnXml, EntityWELRAVIOServices.EntityUIRules)
            If Not uiRulse.Exception Then
                Return uiRulse.Data
            Else
                BLCommon.LogException(New Exception("catalog Manager - Get Build Your Own xml failed as:" & uiRulse.ExceptionMessage & " - " & uiRulse.ExceptionStackTrace), Enumerations.ExceptionSeverity.Error)
                Return Nothing
            End If
        Catch ex As Exception
            Dim ae As New ApplicationException("catalog Manager - Get Build Your Own xml failed ", ex)
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.Error)
            Throw ae
        Finally
            ralmeTec = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the id attribute of each second-level node in the price-list XML from the remote
    ''' service. For example, a root with two children, one carrying an id attribute, gives a
    ''' one-item list. It returns Nothing when the service flags an exception.
    ''' </summary>
    Public Overrides Function GetShowPriceList(ByVal trackingid As String) As List(Of String)
        PopulateLocalVariables(trackingid)
        Dim ralmeTec As IRalmeTec = CType(System.Activator.GetObject(GetType(IRalmeTec), System.Web.HttpContext.Current.Application("RemoteURL_RalmeTec")), IRalmeTec)
        Try
            Dim uiRulse As EntityWELRAVIOServices.EntityUIRules
            uiRulse = CType(ralmeTec.GetShowPriceList, EntityWELRAVIOServices.EntityUIRules)
            If Not uiRulse.Exception Then
                Dim xmlDoc As New Xml.XmlDocument
                ' With no resolver, external DTDs and entities named in the XML are not fetched
                ' while it is parsed.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.LoadXml(uiRulse.Data.ToString)

                Dim spListIds As New List(Of String)
                ' Only the children of top-level nodes are read, and nodes without an id are
                ' skipped.
                For Each parentNode As Xml.XmlNode In xmlDoc.ChildNodes
                    For Each child As Xml.XmlNode In parentNode.ChildNodes
                        If child.Attributes("id") IsNot Nothing Then
                            spListIds.Add(child.Attributes("id").Value)
                        End If
                    Next
                Next
                Return spListIds
            Else
                BLCommon.LogException(New Exception("catalog Manager - GetShowPriceList xml failed as:" & uiRulse.ExceptionMessage & " - " & uiRulse.ExceptionStackTrace), Enumerations.ExceptionSeverity.Error)
                Return Nothing
            End If
        Catch ex As Exception
            Dim ae As New ApplicationException("catalog Manager - GetShowPriceList failed", ex)
            BLCommon.LogException(ae, Enumerations.ExceptionSeverity.Error)
            Throw ae
        Finally
            ralmeTec = Nothing
        End Try
    End Function




End Class
