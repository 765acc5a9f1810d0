' Keeps a visitor's account state across web requests by storing it in session under the
' "AccountManager" key as a string-keyed dictionary of objects. Methods that touch state first
' call PopulateLocalVariables, which rebuilds the fields from that dictionary through the
' dictionary constructor. They then act on the fields and write them back through SetSession with
' ValuesForSetSession. Registration and credential checks go to a member-services provider
' obtained with Activator.GetObject from an application-level URL, using CSR credentials reloaded
' from application state. On failure, a user-facing message is left in
' _LastCCOMDisplayFriendlyExceptionMessage for the default property to return. The SignIn
' overloads all funnel into SignIn_MyAccount_Sequence, each choosing the zip code, affiliate and
' Boolean flag it passes.
Option Strict On
Imports DraviVio.CommonEntities.Library
Imports System.Xml

Partial Public Class BLAccountManager
    Inherits AccountClient

#Region "Declarations"

    ''' <summary>
    ''' The session dictionary always carries this under "account", and the dictionary constructor
    ''' throws without that key. PopulateLocalVariables replaces it with a new BLAccount when there
    ''' is no session state or no tracking ID.
    ''' </summary>
    Friend account As BLAccount
    Friend gwyShoppingCart As CommonEntities.Library.ShoppingCart
    ''' <summary>
    ''' Stored in session as a boxed Integer and converted back with CType on reload.
    ''' </summary>
    Friend LocaleID As Integer ' storefrontid... can hold other stuff in the futurr
    Friend CookieID As String ' a piece of magic identification
    Private addresses As Dictionary(Of String, IAddress)
    ''' <summary>
    ''' Not saved in session; PopulateLocalVariables reloads this and CSRPASSWORD from
    ''' Application("CSR_LOGIN") and Application("CSR_PASSWORD") on every call, before any request
    ''' is built.
    ''' </summary>
    Private CSRLOGIN As String
    Private CSRPASSWORD As String
    Private PROVISIONID As String
    ''' <summary>
    ''' These configuration nodes and findServiceability are not among the values
    ''' ValuesForSetSession writes, so they do not travel through session.
    ''' </summary>
    Private configdata_content As System.Xml.XmlNode
    Private configdata_ebs As System.Xml.XmlNode
    Private configdata_member As XmlNode
    Private configdata_welravio As XmlNode
    Private findServiceability As Boolean = True
    Friend serviceabilityResults As EntityEBSServices.GetServiceabilityResponse
    '------- added for 1.1
    Private HouseRef As String
    Private EntityID As String
    Private _sysPrin As String

    ''' <summary>
    ''' Set by RegisterUser and ValidateMyAccountIDandPW_NO_SIGN_IN when the provider reports an
    ''' exception, and cleared by ClearCCOMDisplayFriendlyExceptionMessage. It is saved in session
    ''' so a later request can read it.
    ''' </summary>
    Private _LastCCOMDisplayFriendlyExceptionMessage As String

    ''' <summary>
    ''' Refilled in PopulateLocalVariables from MyAccountRetUNameAccount of the manager rebuilt from
    ''' session.
    ''' </summary>
    Private m_MyAccountRetUserName As BLRetUserNameAccount

#End Region

    ''' <summary>
    ''' Leaves every field at its default, so account stays Nothing here, unlike New(Nothing), which
    ''' creates a BLAccount.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Rebuilds a manager from a dictionary made by ValuesForSetSession. Key lookups are exact, so
    ''' "entityid" and "houseref" must stay lowercase on both sides.
    ''' </summary>
    Public Sub New(ByVal DictionaryOfVariables As Dictionary(Of String, Object))
        If DictionaryOfVariables IsNot Nothing Then

            ' Every other key is read only inside this branch. A present key with a Nothing value
            ' leaves the field at its default.
            If DictionaryOfVariables.ContainsKey("account") Then
                If DictionaryOfVariables("account") IsNot Nothing Then
                    account = CType(DictionaryOfVariables("account"), BLAccount)
                End If

                If DictionaryOfVariables.ContainsKey("gwyShoppingCart") Then
                    If DictionaryOfVariables("gwyShoppingCart") IsNot Nothing Then
                        gwyShoppingCart = CType(DictionaryOfVariables("gwyShoppingCart"), CommonEntities.Library.ShoppingCart)
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("LocaleID") Then
                    If DictionaryOfVariables("LocaleID") IsNot Nothing Then
                        ' ValuesForSetSession always stores an Integer under this key.
                        LocaleID = CType(DictionaryOfVariables("LocaleID"), Integer)
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("CookieID") Then
                    If DictionaryOfVariables("CookieID") IsNot Nothing Then
                        CookieID = CType(DictionaryOfVariables("CookieID"), String)
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("addresses") Then
                    If DictionaryOfVariables("addresses") IsNot Nothing Then
                        addresses = CType(DictionaryOfVariables("addresses"), Dictionary(Of String, IAddress))
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("serviceabilityResults") Then
                    If DictionaryOfVariables("serviceabilityResults") IsNot Nothing Then
                        serviceabilityResults = CType(DictionaryOfVariables("serviceabilityResults"), EntityEBSServices.GetServiceabilityResponse)
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("entityid") Then
                    If DictionaryOfVariables("entityid") IsNot Nothing Then
                        EntityID = CType(DictionaryOfVariables("entityid"), String)
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("_sysPrin") Then
                    If DictionaryOfVariables("_sysPrin") IsNot Nothing Then
                        _sysPrin = CType(DictionaryOfVariables("_sysPrin"), String)
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("houseref") Then
                    If DictionaryOfVariables("houseref") IsNot Nothing Then
                        HouseRef = CType(DictionaryOfVariables("houseref"), String)
                    End If
                End If
                '------- added for 1.1 

                If DictionaryOfVariables.ContainsKey("PROVISIONID") Then
                    If DictionaryOfVariables("PROVISIONID") IsNot Nothing Then
                        PROVISIONID = CType(DictionaryOfVariables("PROVISIONID"), String)
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("_LastCCOMDisplayFriendlyExceptionMessage") Then
                    If DictionaryOfVariables("_LastCCOMDisplayFriendlyExceptionMessage") IsNot Nothing Then
                        _LastCCOMDisplayFriendlyExceptionMessage = CType(DictionaryOfVariables("_LastCCOMDisplayFriendlyExceptionMessage"), String)
                    End If
                End If

                If DictionaryOfVariables.ContainsKey("MyAccountRetUNameAccount") Then
                    If DictionaryOfVariables("MyAccountRetUNameAccount") IsNot Nothing Then
                        MyAccountRetUNameAccount = CType(DictionaryOfVariables("MyAccountRetUNameAccount"), BLRetUserNameAccount)
                    End If
                End If

            Else
                ' Reached when a non-null dictionary has no "account" key. PopulateLocalVariables
                ' does not catch it, so the caller sees this exception.
                Throw New ApplicationException("Accountmanager key does not have account")
            End If
        Else
            ' A Nothing dictionary gives an empty manager that still has an account object.
            account = New BLAccount()
        End If

    End Sub

    ''' <summary>
    ''' Marks the visitor as NotRegisteredNotValidated whatever the restored status was, keeps the
    ''' other restored fields, then saves the whole state.
    ''' </summary>
    Public Overrides Sub SetVisitorID(ByVal trackingid As String, ByVal value As String)

        Try

            ' populate the always there small lovely variables
            Me.PopulateLocalVariables(trackingid)

            ' if there account is not there then create one.
            If Me.account Is Nothing Then
                Me.account = New BLAccount()
            End If

            Me.account.UserStatus = Enumerations.UserStatus.NotRegisteredNotValidated

            ' put the small babies into a diddy
            Me.SetSession("AccountManager", Me.ValuesForSetSession)

        Catch ex As Exception
            ' Logged at low severity, then rethrown to the caller.
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Low)
            Throw ex
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new dictionary on each read holding all twelve keys the dictionary constructor
    ''' understands, including keys whose values are Nothing.
    ''' </summary>
    Public ReadOnly Property ValuesForSetSession() As Dictionary(Of String, Object)
        Get
            Try
                'Assemble dictionaries for this method use.
                '-----------------------------------------------
                Dim MyNewDictionary As New Dictionary(Of String, Object)

                ' "account" is added even when Nothing so that the dictionary constructor finds
                ' the key on reload.
                MyNewDictionary.Add("account", Me.account)
                MyNewDictionary.Add("gwyShoppingCart", Me.gwyShoppingCart)
                MyNewDictionary.Add("LocaleID", Me.LocaleID)
                MyNewDictionary.Add("CookieID", Me.CookieID)
                MyNewDictionary.Add("addresses", Me.addresses)
                MyNewDictionary.Add("serviceabilityResults", Me.serviceabilityResults)
                MyNewDictionary.Add("entityid", Me.EntityID)
                MyNewDictionary.Add("houseref", Me.HouseRef)
                MyNewDictionary.Add("_sysPrin", Me._sysPrin)
                MyNewDictionary.Add("PROVISIONID", Me.PROVISIONID)
                MyNewDictionary.Add("_LastCCOMDisplayFriendlyExceptionMessage", Me._LastCCOMDisplayFriendlyExceptionMessage)
                MyNewDictionary.Add("MyAccountRetUNameAccount", Me.MyAccountRetUNameAccount)

                ValuesForSetSession = MyNewDictionary
                '-----------------------------------------------
            Catch ex As Exception
                Throw
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Loading must come before the clear. Otherwise SetSession would overwrite the session with
    ''' whatever this instance happened to hold.
    ''' </summary>
    Public Overrides Sub ClearCCOMDisplayFriendlyExceptionMessage(ByVal trackingID As String)
        Try
            PopulateLocalVariables(trackingID)
            _LastCCOMDisplayFriendlyExceptionMessage = Nothing
            SetSession("AccountManager", ValuesForSetSession)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the fields from session, so any in-memory change made before this call is lost.
    ''' Callers load first, then change fields, then save.
    ''' </summary>
    Protected Overrides Sub PopulateLocalVariables(ByVal trackingID As String)
        Try

            Dim MyNewBLAccountMgr As BLAccountManager
            Dim Value As Object

            ' Only a non-null tracking ID updates the base TrackingID and reads the session.
            If trackingID IsNot Nothing Then
                ' book code    
                MyBase.TrackingID = trackingID

                MyNewBLAccountMgr = New BLAccountManager
                Value = Session("AccountManager")

                If Not (Value Is Nothing) Then
                    ' A session value that is not a Dictionary(Of String, Object) fails this cast.
                    ' One without "account" makes the constructor throw. Both failures propagate.
                    MyNewBLAccountMgr = New BLAccountManager(CType(Value, Dictionary(Of String, Object)))

                    'assign the local vars here.
                    'There are no WF bindable variables at this time.

                    Me.account = MyNewBLAccountMgr.account
                    Me.gwyShoppingCart = MyNewBLAccountMgr.gwyShoppingCart
                    Me.LocaleID = MyNewBLAccountMgr.LocaleID
                    Me.CookieID = MyNewBLAccountMgr.CookieID
                    Me.addresses = MyNewBLAccountMgr.addresses
                    Me.serviceabilityResults = MyNewBLAccountMgr.serviceabilityResults
                    Me.EntityID = MyNewBLAccountMgr.EntityID
                    Me.HouseRef = MyNewBLAccountMgr.HouseRef
                    Me._sysPrin = MyNewBLAccountMgr._sysPrin
                    Me.PROVISIONID = MyNewBLAccountMgr.PROVISIONID
                    Me._LastCCOMDisplayFriendlyExceptionMessage = MyNewBLAccountMgr._LastCCOMDisplayFriendlyExceptionMessage
                    Me.m_MyAccountRetUserName = MyNewBLAccountMgr.MyAccountRetUNameAccount
                Else

                    ' With no saved state only account is reset, and the remaining fields keep
                    ' their current values.
                    MyNewBLAccountMgr = New BLAccountManager()
                    Me.account = New BLAccount()
                End If

            Else

                ' With a Nothing tracking ID the session is never read, and the manager works on a
                ' fresh account.
                Dim MyNewBLStorefront As New BLAccountManager
                MyNewBLStorefront = New BLAccountManager()
                Me.account = New BLAccount()

            End If

            ' Runs on every path and needs HttpContext.Current, so this method only works inside a
            ' web request.
            Me.CSRLOGIN = CStr(System.Web.HttpContext.Current.Application("CSR_LOGIN"))
            Me.CSRPASSWORD = CStr(System.Web.HttpContext.Current.Application("CSR_PASSWORD"))

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Read as manager(trackingID), loading state first so the message saved by an earlier request
    ''' is returned.
    ''' </summary>
    Public Default ReadOnly Property LastCCOMDisplayFriendlyExceptionMessage(ByVal trackingID As String) As String
        Get
            Try
                PopulateLocalVariables(trackingID)
                ' If loading throws, the exception is swallowed and the property returns Nothing.
                LastCCOMDisplayFriendlyExceptionMessage = _LastCCOMDisplayFriendlyExceptionMessage
            Catch
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns True when the provider reports no exception. Otherwise it saves a friendly message,
    ''' logs the provider's ExceptionMessage and returns False.
    ''' </summary>
    Public Overrides Function RegisterUser(ByVal trackingid As String, ByVal username As String, ByVal accountnumber As String, ByVal password As String, ByVal securityquestion As String, ByVal securityanswer As String, ByVal contactemailaddress As String) As Boolean

        Dim MyCreateMemberServiceRequest As New EntityMemberServices.CreateMemberServiceRequest()
        Dim MyTheCommonResponse As New EntityMemberServices.TheCommonResponse()
        Dim MyMemberServicesProvider As IMemberServicesProvider

        Try

            Me.PopulateLocalVariables(trackingid)

            MyCreateMemberServiceRequest.accountNumber = accountnumber
            MyCreateMemberServiceRequest.csrlogin = Me.CSRLOGIN
            MyCreateMemberServiceRequest.csrpassword = Me.CSRPASSWORD
            MyCreateMemberServiceRequest.userName = username
            MyCreateMemberServiceRequest.password = password
            MyCreateMemberServiceRequest.securityQuestion = securityquestion
            MyCreateMemberServiceRequest.securityAnswer = securityanswer
            MyCreateMemberServiceRequest.preferedEmailId = contactemailaddress

            ' Phone and zip come from the restored account when present; otherwise the request
            ' keeps its defaults for them.
            If Not (Me.account Is Nothing) Then
                MyCreateMemberServiceRequest.phone = Me.account.Phone
                If Not (Me.account.Address Is Nothing) Then
                    MyCreateMemberServiceRequest.zipCode = Me.account.Address.Zip
                End If
            End If

            ' Do the work
            MyMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), CStr(System.Web.HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))), IMemberServicesProvider)
            ' The provider is a remote object reached through Activator.GetObject at the URL held
            ' in Application("RemoteURL_MemberServicesProvider").
            MyTheCommonResponse = CType(MyMemberServicesProvider.CreateMemberService(MyCreateMemberServiceRequest), EntityMemberServices.TheCommonResponse)

            ' Success returns at once, so session is not written and nothing is logged.
            If MyTheCommonResponse.Exception = False Then
                Return True
            Else
                If (MyTheCommonResponse.DraviVio_Friendly_Messages Is Nothing) = False Then
                    _LastCCOMDisplayFriendlyExceptionMessage = MyTheCommonResponse.DraviVio_Friendly_Messages
                Else
                    ' Used when the provider flags an exception but supplies no friendly text.
                    _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                End If
                ' Saved so a later request can show the message through the default property.
                Me.SetSession("AccountManager", ValuesForSetSession)
            End If

            ' Handles the case where registration failed.

            BLCommon.LogException(New Exception("Account Manager - Register User failed with  reason as:" + MyTheCommonResponse.ExceptionMessage), Enumerations.ExceptionSeverity.Medium)

            ' Only the failure branch reaches this point, after logging at medium severity.
            Return False

        Catch ex As Exception
            ' Covers errors from loading state and from the remote call, including a Nothing
            ' response reaching the Exception check. All are logged at medium severity and
            ' rethrown.
            BLCommon.LogException(ex, Enumerations.ExceptionSeverity.Medium)
            Throw ex
        Finally
            MyCreateMemberServiceRequest = Nothing
            MyTheCommonResponse = Nothing
            MyMemberServicesProvider = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Checks a user name and password against the provider without changing account or sign-in
    ''' state. It returns the AccountID on success and Nothing on failure.
    ''' </summary>
    Public Overrides Function ValidateMyAccountIDandPW_NO_SIGN_IN(ByVal trackingid As String, ByVal userName As String, ByVal password As String) As String
        Try
            Dim MyMemberServicesProvider As IMemberServicesProvider
            Dim MyAuthenticateRequest As EntityMemberServices.AuthenticateRequest
            Dim MyAuthenticateResponse As EntityMemberServices.AuthenticateResponse
            Try
                ' Must always, always, always always run this!

                Me.PopulateLocalVariables(trackingid)
                MyAuthenticateRequest = New EntityMemberServices.AuthenticateRequest()
                MyAuthenticateResponse = New EntityMemberServices.AuthenticateResponse()

                MyAuthenticateRequest.csrLogin = Me.CSRLOGIN
                MyAuthenticateRequest.csrPassword = Me.CSRPASSWORD
                MyAuthenticateRequest.Login = userName
                MyAuthenticateRequest.Password = password

                MyMemberServicesProvider = CType(Activator.GetObject(GetType(IMemberServicesProvider), CStr(System.Web.HttpContext.Current.Application("RemoteURL_MemberServicesProvider"))), IMemberServicesProvider)

                MyAuthenticateResponse = CType(MyMemberServicesProvider.Authenticate(MyAuthenticateRequest), EntityMemberServices.AuthenticateResponse)

                ' A Nothing response returns Nothing without setting a message.
                If Not (MyAuthenticateResponse Is Nothing) Then
                    If MyAuthenticateResponse.Exception = False Then
                        ' Success writes nothing to session, so the restored state stays as it
                        ' was.
                        Return MyAuthenticateResponse.AccountID
                    Else
                        ' A provider-flagged failure stores the friendly message, or the default
                        ' text, and saves it before returning Nothing.
                        If (MyAuthenticateResponse.DraviVio_Friendly_Messages Is Nothing) = False Then
                            _LastCCOMDisplayFriendlyExceptionMessage = MyAuthenticateResponse.DraviVio_Friendly_Messages
                        Else
                            _LastCCOMDisplayFriendlyExceptionMessage = "Sorry, we're unable to take your request at this time."
                        End If
                        Me.SetSession("AccountManager", ValuesForSetSession)
                        Return Nothing
                    End If
                Else
                    'MyAccount.aspx.vb calls this and shows the correct error message. 
                    Return Nothing
                End If

            Catch ex As Exception
                ' Logged at high severity through Common.LogException, unlike RegisterUser, which
                ' uses BLCommon.
                Common.LogException(ex, Enumerations.ExceptionSeverity.High)
                Throw ex
            End Try
        Finally
        End Try
    End Function

#Region "SignIn"

    ''' <summary>
    ''' The literal 0 is an Integer, so this call binds to the SignIn_MyAccount overload that takes
    ''' an AffiliateID. The sequence then receives no zip code, affiliate 0 and flag False.
    ''' </summary>
    Public Overrides Function SignIn(ByVal trackingid As String, ByVal userName As String, ByVal password As String, ByVal Optional IsContentAuthor As Boolean = False) As Boolean
        '--  Hitting enter or clicking submit real fast on BASIC sign in from the My Account page
        '--  may set BASIC sign in variables but fail sign in
        '--  and clear the BASIC sign in variables..
        Return SignIn_MyAccount(trackingid, userName, password, 0, IsContentAuthor) ' MyAccount UName & PW sign in
    End Function

    ''' <summary>
    ''' Six arguments bind to the zip-code overload of SignIn_MyAccount.
    ''' </summary>
    Public Overrides Function SignIn(ByVal trackingid As String, ByVal userName As String, ByVal password As String, ByVal zipCode As String, ByVal Optional IsContentAuthor As Boolean = False) As Boolean
        Return SignIn_MyAccount(trackingid, userName, password, zipCode, 0, IsContentAuthor)
    End Function

    ''' <summary>
    ''' Passes the caller's AffiliateID through the non-zip path, so the sequence receives no zip
    ''' code and flag False.
    ''' </summary>
    Public Overrides Function SignIn(ByVal trackingid As String, ByVal userName As String, ByVal password As String, ByVal AffiliateID As Integer, ByVal Optional IsContentAuthor As Boolean = False) As Boolean
        Return SignIn_MyAccount(trackingid, userName, password, AffiliateID, IsContentAuthor)
    End Function

    Private Function SignIn_MyAccount(ByVal trackingid As String, ByVal userName As String, ByVal password As String, ByVal zipCode As String, ByVal AffiliateID As Integer, ByVal Optional IsContentAuthor As Boolean = False) As Boolean
        ' From this path the sequence always receives affiliate 0 and flag True, whatever
        ' AffiliateID was given.
        Return SignIn_MyAccount_Sequence(trackingid, userName, password, zipCode, 0, True, IsContentAuthor)
    End Function

    Private Function SignIn_MyAccount(ByVal trackingid As String, ByVal userName As String, ByVal password As String, ByVal AffiliateID As Integer, ByVal Optional IsContentAuthor As Boolean = False) As Boolean
        ' Passes Nothing for the zip code with flag False, so every zip-less sign-in goes through
        ' here.
        Return SignIn_MyAccount_Sequence(trackingid, userName, password, Nothing, AffiliateID, False, IsContentAuthor)
    End Function

#End Region


End Class
