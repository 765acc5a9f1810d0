Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Web
Imports System.Xml

''' <summary>
''' Provides the member-services operations over two back-end clients. The member-services web
''' service handles sign-in, accounts, mailboxes, web space and security data. The OSS client
''' handles login lookups and the encrypted auth string. Every public method catches its own
''' exceptions and reports them on the response it returns, so callers check Exception rather
''' than handling throws.
''' </summary>
Public Class ProviderManager
    Inherits DraviVio.CommonEntities.Library.IMemberServicesProvider

    Private _credentials As ICredentials
    ''' <summary>
    ''' Stays Nothing until MemberServicesWS first runs, so read it only through that property.
    ''' </summary>
    Private _ws As WSMemberServices.WSInterfaces
    ''' <summary>
    ''' Stays Nothing until OSSApiWS first runs, so read it only through that property.
    ''' </summary>
    Private _ossWs As OSSApiClient

    ''' <summary>
    ''' Builds the member-services proxy on first use and reuses it for the life of this
    ''' instance. The URL, authentication flag and credentials come from Application state, so
    ''' they must be loaded before the first call. An instance that has already built its proxy
    ''' does not pick up later changes.
    ''' </summary>
    Private ReadOnly Property MemberServicesWS() As WSMemberServices.WSInterfaces
        Get
            ' Only the first read on an instance enters this block. Later reads skip it and return
            ' the proxy cached in _ws, so Application state is read once per ProviderManager, not
            ' once per call.
            If (_ws Is Nothing) Then
                ' Needs a current HTTP request, since outside one HttpContext.Current is
                ' Nothing and this property throws. Every caller reaches it inside a Try, so
                ' the failure comes back as an error response.
                Dim theHttpContext As HttpContext = HttpContext.Current
                ' The proxy is created here and cached in _ws. The URL and, when required, the
                ' credentials below are applied to this same object, and every public method that
                ' later reads MemberServicesWS on this instance shares it.
                _ws = New WSMemberServices.WSInterfaces
                ' A missing or relative URL setting makes the Uri constructor throw here.
                ' AbsoluteUri is the normalized form handed to the proxy.
                Dim theUri As New Uri(theHttpContext.Application("MEMBERSERVICESPROVIDER_WEBSERVICE.URL"))
                ' The proxy gets the normalized string, not the raw setting, so the scheme and
                ' host reach it lower-cased even if the stored value used capitals.
                _ws.Url = theUri.AbsoluteUri
                ' The stored flag is converted to Boolean at run time, and a value that cannot
                ' be converted throws. When the flag is false, no credentials are assigned to
                ' the proxy.
                If (theHttpContext.Application("MEMBERSERVICESPROVIDER_WEBSERVICE.AUTHENTICATIONREQUIRED")) Then
                    ' The user and password settings are required whenever authentication is
                    ' on. A missing one throws on ToString.
                    Dim theCredentials As New NetworkCredential(theHttpContext.Application("MEMBERSERVICESPROVIDER_WEBSERVICE.USER").ToString, theHttpContext.Application("MEMBERSERVICESPROVIDER_WEBSERVICE.PASSWORD").ToString)
                    ' The credentials are requested for the Basic scheme against the
                    ' configured URL.
                    _ws.Credentials = theCredentials.GetCredential(theUri, "Basic")
                End If
            End If
            ' Returned on every read, whether it was built just now or cached earlier. All
            ' member-service calls on one ProviderManager therefore go through one proxy object
            ' and one set of credentials.
            Return _ws
        End Get
    End Property

    ''' <summary>
    ''' Same lazy pattern as MemberServicesWS, applied to the OSS client and driven by its own
    ''' OSSWEBSERVICE settings. The same preconditions on the request context, URL and
    ''' credentials apply.
    ''' </summary>
    Private ReadOnly Property OSSApiWS As OSSApiClient
        Get
            ' Only the first read of OSSApiWS on an instance reaches the settings below. After
            ' that, GetOSSAuthString, GetLoginID and GetLoginIDByUserName all share the cached
            ' client.
            If (_ossWs Is Nothing) Then
                ' Read from HttpContext.Current, as in MemberServicesWS, so the OSS client can
                ' only be built during an HTTP request. Outside one, theHttpContext is Nothing and
                ' the next line throws inside the caller's Try.
                Dim theHttpContext As HttpContext = HttpContext.Current
                ' The URL is parsed before the client is created. A missing or relative
                ' MEMBERSERVICESPROVIDER_OSSWEBSERVICE.URL therefore throws while _ossWs is still
                ' Nothing, and the next read of the property tries the settings again.
                Dim websvcUri As New Uri(theHttpContext.Application("MEMBERSERVICESPROVIDER_OSSWEBSERVICE.URL"))
                ' The OSS client takes its URL through the constructor instead of a Url
                ' property.
                _ossWs = New OSSApiClient(websvcUri.AbsoluteUri)
                ' The flag goes through the same run-time Boolean conversion as the
                ' member-services flag. When it is false, this code assigns no credentials to the
                ' OSS client.
                If (theHttpContext.Application("MEMBERSERVICESPROVIDER_OSSWEBSERVICE.AUTHENTICATIONREQUIRED")) Then
                    ' Both the OSS user and password settings must be present whenever this flag
                    ' is on. A missing one makes ToString throw here, and the calling method
                    ' reports it as an error response.
                    Dim theCredentials As New NetworkCredential( _
                         theHttpContext.Application("MEMBERSERVICESPROVIDER_OSSWEBSERVICE.USER").ToString, _
                         theHttpContext.Application("MEMBERSERVICESPROVIDER_OSSWEBSERVICE.PASSWORD").ToString)
                    ' NetworkCredential.GetCredential returns the credential object itself for
                    ' this URI and the "Basic" scheme, so the client ends up holding exactly this
                    ' user and password.
                    _ossWs.Credentials = theCredentials.GetCredential(websvcUri, "Basic")
                End If
            End If
            ' Returns the cached client. The URL and credentials fixed on the first read stay in
            ' force for the rest of this instance's life.
            Return _ossWs
        End Get
    End Property

    ''' <summary>
    ''' Registers certificate validation for outgoing HTTPS calls. The service clients
    ''' themselves are built lazily on first use, not here.
    ''' </summary>
    Sub New()
        Dim theHttpContext As HttpContext = HttpContext.Current
        Try
            ' ServicePointManager.ServerCertificateValidationCallback is process-wide. From
            ' the first construction onward, every HTTPS call in the application domain goes
            ' through this callback, not only these services. Each new ProviderManager assigns
            ' it again, replacing any callback set elsewhere.
            ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf ValidateCertificate)
        Catch ex As Exception
            ' Any failure while registering the callback surfaces as this generic exception,
            ' and construction fails.
            Throw New Exception("Incorrect coniguration of Serviceability Provider")
        End Try
    End Sub

    ''' <summary>
    ''' Once the constructor registers this method, it decides for every HTTPS connection in the
    ''' application domain. Returning False makes the connection fail. That failure surfaces as an
    ''' exception in whichever service call opened the connection, and that method's Catch reports
    ''' it on its response. The sender and chain arguments play no part in the decision.
    ''' </summary>
    Private Function ValidateCertificate(sender As Object, certificate As X509Certificate, chain As X509Chain, policyErrors As SslPolicyErrors) As Boolean
        ' Accepts a server certificate only when the platform reported no name, chain or
        ' availability error.
        Return policyErrors = SslPolicyErrors.None
    End Function


    ''' <summary>
    ''' Turns a plain WSResult status into the portal's common response. Every method whose
    ''' service call returns only a status uses it.
    ''' </summary>
    Private Function GetTheCommonResponse(objTempResponse As WSMemberServices.WSResult) As DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse

        ' Created outside the Try so that the Catch below can still flag and return the same
        ' object when the error mapping throws.
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            ' A Nothing result, or one without a status, leaves the response as constructed,
            ' with no Exception flag, messages or text set.
            If objTempResponse IsNot Nothing Then

                ' A status of Nothing means a result came back without a status. The response then
                ' keeps its constructed Exception value and is not marked as failed.
                If objTempResponse.status IsNot Nothing Then
                    ' The status comparison ignores case, so "success" and "Success" both
                    ' count as success. Any other value, including an empty string, is a
                    ' failure.
                    Select Case objTempResponse.status.ToUpper
                        ' ToUpper sends "Success", "SUCCESS" and "success" here. A value with
                        ' surrounding spaces, such as " success", does not match, because nothing
                        ' trims it, and it falls to Case Else as a failure.
                        Case "SUCCESS"
                            ' Set explicitly, so a success shows Exception = False however
                            ' TheCommonResponse initializes the flag.
                            objResponse.Exception = False
                        Case Else
                            ' A new mapping provider is created for each failed status. No
                            ' reference to it is kept after this method returns.
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            ' Error codes and text go through the MEMBERSERVICES mapping to
                            ' produce the friendly messages. The raw service text is kept
                            ' alongside in ExceptionMessage.
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            ' Exception is set after the friendly messages are built. If
                            ' GetErrorMessageList throws, this line is never reached, and the
                            ' Catch below sets Exception and ExceptionMessage instead.
                            objResponse.Exception = True
                            ' The service's errorText is stored unchanged. errorCodes are used
                            ' only for the friendly-message lookup and are not copied onto the
                            ' response.
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
            End If
            ' Returned on every path that does not throw, including the Nothing-result path where
            ' no field has been set.
            Return objResponse
        Catch ex As Exception
            ' Only a failure inside the error mapping can reach this point. It is reported on
            ' the same response object.
            objResponse.Exception = True
            ' On this path ExceptionMessage holds the mapping failure's message, not the service's
            ' errorText. ExceptionStackTrace is set only here in this method.
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            ' Returned from the Catch, so a mapping failure reaches the caller as an error
            ' response and never as a thrown exception.
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Checks the customer login and password together with the CSR credentials, and returns
    ''' the account id.
    ''' </summary>
    Public Overrides Function Authenticate(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        ' This placeholder is replaced by the service result before it is read. If the cast fails
        ' first, the Catch runs and the placeholder is never examined.
        Dim objTempResponse As New WSMemberServices.AuthenticateInfo
        ' Created before the Try so the Catch can fill and return it. On success it is the object
        ' the caller receives.
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateResponse
        Try


            ' The parameter must be an AuthenticateRequest. Another type throws
            ' InvalidCastException here, and Nothing fails on the next line. The Catch reports
            ' both.
            Dim objRequest As DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateRequest = obj
            ' The customer login and password come first, then the CSR login and password, in the
            ' order the proxy's authenticate operation takes them. A transport error, or a server
            ' certificate rejected by ValidateCertificate, throws here, and the Catch returns it
            ' with the raw exception message.
            objTempResponse = MemberServicesWS.authenticate(objRequest.Login, objRequest.Password, objRequest.csrLogin, objRequest.csrPassword)

            ' A Nothing result leaves the response with Exception unset and no AccountID.
            If objTempResponse IsNot Nothing Then

                If objTempResponse.status IsNot Nothing Then
                    ' The same case-insensitive status rule as GetTheCommonResponse. It is written
                    ' inline because this method returns an AuthenticateResponse, which also
                    ' carries the account id.
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
                ' The account id is copied regardless of status, so a failed response still
                ' carries one if the service sent it.
                If Not objTempResponse.accountId Is Nothing Then
                    ' The id is taken as received. An empty string from the service is copied like
                    ' any other value.
                    objResponse.AccountID = objTempResponse.accountId
                End If
            End If
            ' Returned for a success status, a failure status and a Nothing result alike. Callers
            ' tell them apart through Exception and AccountID.
            Return objResponse
        Catch ex As Exception
            ' Reached for a wrong parameter type, a failed proxy build, a failed call or a failed
            ' error mapping. AccountID is copied last in the Try, so it is never set on this path.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Signs in and returns the full account profile, including packages. Profile fields are
    ''' copied before the status is examined, so a failed response carries whatever the service
    ''' filled in.
    ''' </summary>
    Public Overrides Function AuthenticateMsEx(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        ' A placeholder, replaced by the authenticateMsEx result before any field is read.
        Dim objTempResponse As New WSMemberServices.AccountDetailInfo
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateMsExResponse
        Try


            ' As in Authenticate, a parameter of another type or Nothing ends in the Catch.
            Dim objRequest As DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateMsExRequest = obj
            ' The credentials are passed in the same order as in Authenticate. GetSignInData calls
            ' this method and relies on it returning a response object on every path rather than
            ' throwing.
            objTempResponse = MemberServicesWS.authenticateMsEx(objRequest.Login, objRequest.Password, objRequest.csrLogin, objRequest.csrPassword)

            ' With a Nothing result none of the fields below are set. GetSignInData then finds no
            ' billing type and attaches no statements.
            If objTempResponse IsNot Nothing Then

                ' accountNumber is the only guarded top-level field, so an omitted value leaves
                ' the response's default in place. GetSignInData needs this value to build both
                ' kinds of statement request.
                If objTempResponse.accountNumber IsNot Nothing Then
                    objResponse.accountNumber = objTempResponse.accountNumber
                End If
                ' From here on, fields are copied without a Nothing check. A Nothing from the
                ' service overwrites whatever default the response was constructed with.
                objResponse.accountStatus = objTempResponse.accountStatus
                objResponse.accountType = objTempResponse.accountType

                objResponse.address1 = objTempResponse.address1
                objResponse.address2 = objTempResponse.address2
                ' billingType is the value GetSignInData trims and lower-cases to choose between
                ' the "csg" and "icoms" statement lookups.
                objResponse.billingType = objTempResponse.billingType
                objResponse.city = objTempResponse.city
                objResponse.company = objTempResponse.company
                objResponse.contactEmail = objTempResponse.contactEmail
                objResponse.firstName = objTempResponse.firstName
                ' The has-flags are copied as the service sends them. This method does not derive
                ' them from packageArray.
                objResponse.hasEmail = objTempResponse.hasEmail
                objResponse.hasSecurity = objTempResponse.hasSecurity


                objResponse.hasWebspace = objTempResponse.hasWebspace
                objResponse.lastName = objTempResponse.lastName
                ' When the service sends no package array, packageArray on the response is left as
                ' constructed, not set to an empty array.
                If Not objTempResponse.packageArray Is Nothing Then
                    ' The copy has the same bounds as the source. Three packages give an upper
                    ' bound of 2 and a three-element array. An empty source gives an upper
                    ' bound of -1, a zero-length array and no loop passes.
                    Dim theArray(objTempResponse.packageArray.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.PackageDetailInfo
                    ' The new array is attached to the response before it is filled, so the loop
                    ' writes straight into the response's own array.
                    objResponse.packageArray = theArray
                    Dim i As Integer
                    ' Walks every index of the source, including Nothing entries, so the copy has
                    ' the same length as the service's array.
                    For i = 0 To objTempResponse.packageArray.GetUpperBound(0)
                        ' Nothing entries stay Nothing in the copy, so positions line up with
                        ' the service's array.
                        If Not objTempResponse.packageArray(i) Is Nothing Then
                            ' A new portal entity is created for each package, so the caller never
                            ' receives the proxy's package objects.
                            objResponse.packageArray(i) = New DraviVio.CommonEntities.Library.EntityMemberServices.PackageDetailInfo
                            If Not objTempResponse.packageArray(i).description Is Nothing Then
                                objResponse.packageArray(i).description = objTempResponse.packageArray(i).description
                            End If
                            ' emailsAllowed is copied as is, zero included. GetMSSecurityKeys and
                            ' GetEmailAddressListForLogin copy only positive allowances.
                            objResponse.packageArray(i).emailsAllowed = objTempResponse.packageArray(i).emailsAllowed
                            objResponse.packageArray(i).pendingStatus = objTempResponse.packageArray(i).pendingStatus
                            If Not objTempResponse.packageArray(i).provisioningId Is Nothing Then
                                objResponse.packageArray(i).provisioningId = objTempResponse.packageArray(i).provisioningId
                            End If
                            ' securityKeysAllowed is copied unconditionally as a plain value. No
                            ' SecurityKeyArray holder is built here, unlike in GetMSSecurityKeys.
                            objResponse.packageArray(i).securityKeysAllowed = objTempResponse.packageArray(i).securityKeysAllowed
                            If Not objTempResponse.packageArray(i).type Is Nothing Then
                                objResponse.packageArray(i).type = objTempResponse.packageArray(i).type
                            End If

                        End If
                    Next
                End If
                objResponse.phoneNumber = objTempResponse.phoneNumber
                ' secretCode and secretHint go back to the caller unchanged, along with the rest
                ' of the profile.
                objResponse.secretCode = objTempResponse.secretCode
                objResponse.secretHint = objTempResponse.secretHint
                ' The service's state field is exposed as StateInitials.
                objResponse.StateInitials = objTempResponse.state
                ' Both package totals are copied as counts from the service. They are not
                ' recomputed from packageArray, so they need not equal its length.
                objResponse.totalActivePackage = objTempResponse.totalActivePackage
                objResponse.totalPendingPackage = objTempResponse.totalPendingPackage
                objResponse.zipCode = objTempResponse.zipCode

                ' Status is mapped last, after all profile fields have been copied.
                If Not objTempResponse.status Is Nothing Then
                    ' The same case-insensitive rule as GetTheCommonResponse. A status of Nothing
                    ' leaves Exception as constructed even though the profile fields are already
                    ' filled.
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
            End If
            ' Returned on every path that does not throw, with the profile fields and the status
            ' mapping together on one object.
            Return objResponse
        Catch ex As Exception
            ' If the failure happens partway through the copy, for example inside the package
            ' loop, the fields copied before it stay on the response next to Exception = True.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Registers a member service. The USE_REGISTRATION_WS setting decides whether the
    ''' registration or the createMemberService operation is called.
    ''' </summary>
    Public Overrides Function CreateMemberService(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        ' Replaced by obj when one is passed. Otherwise it only stands in and is never read.
        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.CreateMemberServiceRequest
        ' The proxy object sent to the service. Fields not copied below keep the values the proxy
        ' type is constructed with.
        Dim objParameters As New WSMemberServices.MemberService
        ' A placeholder, overwritten by whichever of the two service operations is chosen below.
        Dim objTempResponse As New WSMemberServices.WSResult
        ' The object the Catch fills if anything before the mapping throws. On success it is
        ' replaced by the mapped result.
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            ' Each field is copied only when set, leaving the proxy object's own value
            ' otherwise. A Nothing parameter skips every copy, and the call still goes out
            ' with an empty MemberService.
            If Not obj Is Nothing Then
                ' The portal request and the proxy's MemberService are separate classes, hence
                ' the field-by-field copy.
                objRequest = obj
                If Not objRequest.accountNumber Is Nothing Then
                    objParameters.accountNumber = objRequest.accountNumber
                End If
                If Not objRequest.csrlogin Is Nothing Then
                    objParameters.csrlogin = objRequest.csrlogin
                End If
                If Not objRequest.csrpassword Is Nothing Then
                    objParameters.csrpassword = objRequest.csrpassword
                End If
                If Not objRequest.newUserName Is Nothing Then
                    objParameters.newUserName = objRequest.newUserName
                End If
                If Not objRequest.password Is Nothing Then
                    objParameters.password = objRequest.password
                End If
                If Not objRequest.preferedEmailId Is Nothing Then
                    objParameters.preferedEmailId = objRequest.preferedEmailId
                End If
                If Not objRequest.securityAnswer Is Nothing Then
                    objParameters.securityAnswer = objRequest.securityAnswer
                End If
                If Not objRequest.securityQuestion Is Nothing Then
                    objParameters.securityQuestion = objRequest.securityQuestion
                End If
                If Not objRequest.userName Is Nothing Then
                    objParameters.userName = objRequest.userName
                End If
                ' phone and zipCode are copied only by this method. ChangeMSLogin and the other
                ' MemberService-based methods leave them at the proxy's defaults.
                If Not objRequest.phone Is Nothing Then
                    objParameters.phone = objRequest.phone
                End If
                If Not objRequest.zipCode Is Nothing Then
                    objParameters.zipCode = objRequest.zipCode
                End If

            End If

            ' The setting is read on every call, so a change in Application state takes effect
            ' on the next request.
            Dim useRegistrationWS As String = HttpContext.Current.Application("USE_REGISTRATION_WS")

            ' A setting absent from Application state arrives as Nothing and takes the
            ' createMemberService branch.
            If Not useRegistrationWS Is Nothing Then
                If useRegistrationWS.Trim <> "" Then
                    ' After trimming, only an exact upper-case "T" selects registration. " T "
                    ' does; "t" and "TRUE" do not. A missing or blank setting also uses
                    ' createMemberService.
                    If useRegistrationWS.Trim.Trim = "T" Then
                        ' The registration operation receives the same MemberService object, with
                        ' the same fields filled, that createMemberService would receive.
                        objTempResponse = MemberServicesWS.registration(objParameters)
                    Else
                        ' A non-blank setting other than "T", such as "F" or "true", lands here.
                        objTempResponse = MemberServicesWS.createMemberService(objParameters)
                    End If
                Else
                    ' A setting that is empty or contains only spaces lands here.
                    objTempResponse = MemberServicesWS.createMemberService(objParameters)
                End If
            Else
                objTempResponse = MemberServicesWS.createMemberService(objParameters)
            End If

            ' The mapped result replaces objResponse wholesale, and GetTheCommonResponse
            ' handles its own errors.
            objResponse = GetTheCommonResponse(objTempResponse)
            ' The object returned is the one GetTheCommonResponse built, not the objResponse
            ' constructed at the top of this method.
            Return objResponse
        Catch ex As Exception
            ' Reached for a wrong parameter type, a missing request context, a failed proxy build
            ' or a failed service call. GetTheCommonResponse never throws, so a mapping failure
            ' does not arrive here.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Creates web space for a provisioned package. The customer's own login and password are
    ''' forwarded, together with the web space login and password.
    ''' </summary>
    Public Overrides Function CreateWebspace(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.CreateWebspaceRequest
        ' Fields not set below go out as the proxy type constructs them.
        Dim objParameters As New WSMemberServices.CreateWebspaceInfo
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' The interface-typed parameter is narrowed to CreateWebspaceRequest by implicit
                ' conversion. A parameter of another type throws InvalidCastException, and the
                ' Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then
                    ' Each guarded copy below skips a Nothing field and keeps the proxy's default.
                    ' An empty string is still forwarded, because it is not Nothing.
                    objParameters.accountId = objRequest.accountId
                End If
                If Not objRequest.login Is Nothing Then
                    ' The customer's own login and password go into the same proxy fields that
                    ' RemoveWebspace fills with CSR credentials.
                    objParameters.login = objRequest.login
                End If
                If Not objRequest.password Is Nothing Then
                    objParameters.password = objRequest.password
                End If
                If Not objRequest.provisionId Is Nothing Then
                    objParameters.provisionId = objRequest.provisionId
                End If
                If Not objRequest.webspaceLogin Is Nothing Then
                    objParameters.webspaceLogin = objRequest.webspaceLogin
                End If
                If Not objRequest.webspacePassword Is Nothing Then
                    objParameters.webspacePassword = objRequest.webspacePassword
                End If

            End If

            ' A Nothing parameter still reaches the service, with an empty CreateWebspaceInfo.
            objTempResponse = MemberServicesWS.createWebspace(objParameters)
            ' GetTheCommonResponse handles a Nothing result and a failure status. Its own failures
            ' come back on the object it returns, not as exceptions.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            ' Reached for a wrong parameter type, a missing request context or a failed service
            ' call. The response then carries only the exception details.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Removes web space. Unlike CreateWebspace and ChangeWebSpacePassword, the login and
    ''' password sent to the service are the CSR credentials from the request.
    ''' </summary>
    Public Overrides Function RemoveWebspace(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.RemoveWebspaceRequest
        ' This UpdateWebspaceInfo has the same shape ChangeWebSpacePassword sends, but the
        ' credentials placed in it here come from different request fields.
        Dim objParameters As New WSMemberServices.UpdateWebspaceInfo
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a RemoveWebspaceRequest throws on this implicit
                ' narrowing, and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then
                    objParameters.accountId = objRequest.accountId
                End If
                ' CSRlogin and CSRpassword fill the proxy's login and password fields.
                If Not objRequest.CSRlogin Is Nothing Then
                    objParameters.login = objRequest.CSRlogin
                End If
                If Not objRequest.CSRpassword Is Nothing Then
                    objParameters.password = objRequest.CSRpassword
                End If
                If Not objRequest.provisionId Is Nothing Then
                    objParameters.provisionId = objRequest.provisionId
                End If
                If Not objRequest.webspaceLogin Is Nothing Then
                    ' The web space login and password are forwarded as well, whenever the request
                    ' carries them.
                    objParameters.webspaceLogin = objRequest.webspaceLogin
                End If
                If Not objRequest.webspacePassword Is Nothing Then
                    objParameters.webspacePassword = objRequest.webspacePassword
                End If

            End If

            ' With obj Nothing, the call still goes out with an empty UpdateWebspaceInfo.
            objTempResponse = MemberServicesWS.removeWebspace(objParameters)
            ' A failure status from the service becomes Exception = True with mapped friendly
            ' messages. A Nothing result leaves Exception unset.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Sends every member-service field present on the request to changeMSLogin. This method
    ''' drops none of them.
    ''' </summary>
    Public Overrides Function ChangeMSLogin(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeMSLoginRequest
        Dim objParameters As New WSMemberServices.MemberService
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a ChangeMSLoginRequest throws on this narrowing, and the
                ' Catch reports it.
                objRequest = obj
                ' Compared with CreateMemberService, phone and zipCode are absent from this copy,
                ' so MemberService sends its own values for them.
                If Not objRequest.accountNumber Is Nothing Then
                    objParameters.accountNumber = objRequest.accountNumber
                End If
                If Not objRequest.csrlogin Is Nothing Then
                    objParameters.csrlogin = objRequest.csrlogin
                End If
                If Not objRequest.csrpassword Is Nothing Then
                    objParameters.csrpassword = objRequest.csrpassword
                End If
                If Not objRequest.newUserName Is Nothing Then
                    objParameters.newUserName = objRequest.newUserName
                End If
                ' The same nine-field copy is repeated in ChangeMSPassword, changeMSSecurityQA,
                ' ChangeMSContactEmail and RemoveEmailAccount. Only the operation called
                ' afterwards differs.
                If Not objRequest.password Is Nothing Then
                    objParameters.password = objRequest.password
                End If
                If Not objRequest.preferedEmailId Is Nothing Then
                    objParameters.preferedEmailId = objRequest.preferedEmailId
                End If
                If Not objRequest.securityAnswer Is Nothing Then
                    objParameters.securityAnswer = objRequest.securityAnswer
                End If
                If Not objRequest.securityQuestion Is Nothing Then
                    objParameters.securityQuestion = objRequest.securityQuestion
                End If
                If Not objRequest.userName Is Nothing Then
                    objParameters.userName = objRequest.userName
                End If

            End If

            ' A Nothing parameter still reaches the service, with an empty MemberService.
            objTempResponse = MemberServicesWS.changeMSLogin(objParameters)
            ' Status mapping and Nothing handling are left to GetTheCommonResponse. The object it
            ' returns replaces objResponse.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            ' Reached for a cast failure, a missing request context or a failed service call.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Same field copy as ChangeMSLogin, sent to changeMSPassword.
    ''' </summary>
    Public Overrides Function ChangeMSPassword(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeMSPasswordRequest
        Dim objParameters As New WSMemberServices.MemberService
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a ChangeMSPasswordRequest throws on this narrowing, and
                ' the Catch reports it.
                objRequest = obj
                If Not objRequest.accountNumber Is Nothing Then
                    objParameters.accountNumber = objRequest.accountNumber
                End If
                If Not objRequest.csrlogin Is Nothing Then
                    objParameters.csrlogin = objRequest.csrlogin
                End If
                If Not objRequest.csrpassword Is Nothing Then
                    objParameters.csrpassword = objRequest.csrpassword
                End If
                If Not objRequest.newUserName Is Nothing Then
                    objParameters.newUserName = objRequest.newUserName
                End If
                If Not objRequest.password Is Nothing Then
                    objParameters.password = objRequest.password
                End If
                If Not objRequest.preferedEmailId Is Nothing Then
                    objParameters.preferedEmailId = objRequest.preferedEmailId
                End If
                If Not objRequest.securityAnswer Is Nothing Then
                    objParameters.securityAnswer = objRequest.securityAnswer
                End If
                If Not objRequest.securityQuestion Is Nothing Then
                    objParameters.securityQuestion = objRequest.securityQuestion
                End If
                If Not objRequest.userName Is Nothing Then
                    objParameters.userName = objRequest.userName
                End If

            End If

            ' With obj Nothing, the call still goes out with an empty MemberService.
            objTempResponse = MemberServicesWS.changeMSPassword(objParameters)
            ' The mapped object replaces objResponse, so the caller receives what
            ' GetTheCommonResponse built.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Same field copy as ChangeMSLogin, sent to changeMSSecurityQA.
    ''' </summary>
    Public Overrides Function changeMSSecurityQA(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeMSSecurityQARequest
        Dim objParameters As New WSMemberServices.MemberService
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a ChangeMSSecurityQARequest throws on this narrowing,
                ' and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountNumber Is Nothing Then
                    objParameters.accountNumber = objRequest.accountNumber
                End If
                If Not objRequest.csrlogin Is Nothing Then
                    objParameters.csrlogin = objRequest.csrlogin
                End If
                If Not objRequest.csrpassword Is Nothing Then
                    objParameters.csrpassword = objRequest.csrpassword
                End If
                If Not objRequest.newUserName Is Nothing Then
                    objParameters.newUserName = objRequest.newUserName
                End If
                If Not objRequest.password Is Nothing Then
                    objParameters.password = objRequest.password
                End If
                If Not objRequest.preferedEmailId Is Nothing Then
                    objParameters.preferedEmailId = objRequest.preferedEmailId
                End If
                ' The answer and the question are each forwarded only when set. Sending one
                ' without the other leaves the missing one at the proxy's default.
                If Not objRequest.securityAnswer Is Nothing Then
                    objParameters.securityAnswer = objRequest.securityAnswer
                End If
                If Not objRequest.securityQuestion Is Nothing Then
                    objParameters.securityQuestion = objRequest.securityQuestion
                End If
                If Not objRequest.userName Is Nothing Then
                    objParameters.userName = objRequest.userName
                End If

            End If

            ' With obj Nothing, the call still goes out with an empty MemberService.
            objTempResponse = MemberServicesWS.changeMSSecurityQA(objParameters)
            ' A failure status becomes Exception = True with the mapped friendly messages and the
            ' raw errorText.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Same field copy as ChangeMSLogin, sent to changeMSContactEmail.
    ''' </summary>
    Public Overrides Function ChangeMSContactEmail(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeMAContactEmailRequest
        Dim objParameters As New WSMemberServices.MemberService
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter of another type throws on this narrowing, and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountNumber Is Nothing Then
                    objParameters.accountNumber = objRequest.accountNumber
                End If
                If Not objRequest.csrlogin Is Nothing Then
                    objParameters.csrlogin = objRequest.csrlogin
                End If
                If Not objRequest.csrpassword Is Nothing Then
                    objParameters.csrpassword = objRequest.csrpassword
                End If
                If Not objRequest.newUserName Is Nothing Then
                    objParameters.newUserName = objRequest.newUserName
                End If
                If Not objRequest.password Is Nothing Then
                    objParameters.password = objRequest.password
                End If
                ' preferedEmailId is forwarded here along with the rest of the MemberService
                ' fields.
                If Not objRequest.preferedEmailId Is Nothing Then
                    objParameters.preferedEmailId = objRequest.preferedEmailId
                End If
                If Not objRequest.securityAnswer Is Nothing Then
                    objParameters.securityAnswer = objRequest.securityAnswer
                End If
                If Not objRequest.securityQuestion Is Nothing Then
                    objParameters.securityQuestion = objRequest.securityQuestion
                End If
                If Not objRequest.userName Is Nothing Then
                    objParameters.userName = objRequest.userName
                End If

            End If

            ' With obj Nothing, the call still goes out with an empty MemberService.
            objTempResponse = MemberServicesWS.changeMSContactEmail(objParameters)
            ' GetTheCommonResponse supplies the status mapping, so this method adds nothing to the
            ' returned object.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Removes the email account identified by preferedEmailId.
    ''' </summary>
    Public Overrides Function RemoveEmailAccount(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.RemoveEmailAccountRequest
        Dim objParameters As New WSMemberServices.MemberService
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a RemoveEmailAccountRequest throws on this narrowing,
                ' and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountNumber Is Nothing Then
                    objParameters.accountNumber = objRequest.accountNumber
                End If
                If Not objRequest.csrlogin Is Nothing Then
                    objParameters.csrlogin = objRequest.csrlogin
                End If
                If Not objRequest.csrpassword Is Nothing Then
                    objParameters.csrpassword = objRequest.csrpassword
                End If
                If Not objRequest.newUserName Is Nothing Then
                    objParameters.newUserName = objRequest.newUserName
                End If
                If Not objRequest.password Is Nothing Then
                    objParameters.password = objRequest.password
                End If
                If Not objRequest.preferedEmailId Is Nothing Then
                    objParameters.preferedEmailId = objRequest.preferedEmailId
                End If
                If Not objRequest.securityAnswer Is Nothing Then
                    objParameters.securityAnswer = objRequest.securityAnswer
                End If
                If Not objRequest.securityQuestion Is Nothing Then
                    objParameters.securityQuestion = objRequest.securityQuestion
                End If
                If Not objRequest.userName Is Nothing Then
                    objParameters.userName = objRequest.userName
                End If

            End If

            ' Only preferedEmailId and the CSR login and password reach the service. The other
            ' fields copied above are not sent.
            objTempResponse = MemberServicesWS.removeEmailAccount(objParameters.preferedEmailId, objParameters.csrlogin, objParameters.csrpassword)
            ' When the request has no preferedEmailId, the service receives whatever value
            ' MemberService holds by default.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            ' Reached for a cast failure, a missing request context or a failed service call.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Shares the CreateEmailInfo shape with ChangeEmailLogin, CreateEmailAccount and
    ''' ChangeMSEmailToPrimary. Every field present on the request is forwarded.
    ''' </summary>
    Public Overrides Function ChangeEmailPassword(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeEmailPasswordRequest
        Dim objParameters As New WSMemberServices.CreateEmailInfo
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a ChangeEmailPasswordRequest throws on this narrowing,
                ' and the Catch reports it.
                objRequest = obj

                ' These single-line Ifs follow the same rule as the block form elsewhere: a
                ' Nothing field is skipped and CreateEmailInfo keeps its default.
                If Not objRequest.accountId Is Nothing Then objParameters.accountId = objRequest.accountId
                If Not objRequest.emailAddress Is Nothing Then objParameters.emailAddress = objRequest.emailAddress
                If Not objRequest.emailDomain Is Nothing Then objParameters.emailDomain = objRequest.emailDomain
                If Not objRequest.emailHOHStatus Is Nothing Then objParameters.emailHOHStatus = objRequest.emailHOHStatus
                If Not objRequest.emailLogin Is Nothing Then objParameters.emailLogin = objRequest.emailLogin
                If Not objRequest.emailPassword Is Nothing Then objParameters.emailPassword = objRequest.emailPassword
                ' The request's csrlogin and csrpassword go into csrLogin and csrPassword on
                ' the proxy object.
                If Not objRequest.csrlogin Is Nothing Then objParameters.csrLogin = objRequest.csrlogin
                ' newEmailLogin is forwarded whenever the request has one. The copy does not
                ' depend on which email operation is called afterwards.
                If Not objRequest.newEmailLogin Is Nothing Then objParameters.newEmailLogin = objRequest.newEmailLogin
                If Not objRequest.csrpassword Is Nothing Then objParameters.csrPassword = objRequest.csrpassword
                If Not objRequest.provisionId Is Nothing Then objParameters.provisionId = objRequest.provisionId

            End If

            ' With obj Nothing, the call still goes out with an empty CreateEmailInfo.
            objTempResponse = MemberServicesWS.changeEmailPassword(objParameters)
            ' The status is mapped by GetTheCommonResponse, and its object replaces objResponse.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Same field copy as ChangeEmailPassword, sent to changeEmailLogin.
    ''' </summary>
    Public Overrides Function ChangeEmailLogin(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeEmailLoginRequest
        Dim objParameters As New WSMemberServices.CreateEmailInfo
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a ChangeEmailLoginRequest throws on this narrowing, and
                ' the Catch reports it.
                objRequest = obj

                If Not objRequest.accountId Is Nothing Then objParameters.accountId = objRequest.accountId
                If Not objRequest.emailAddress Is Nothing Then objParameters.emailAddress = objRequest.emailAddress
                If Not objRequest.emailDomain Is Nothing Then objParameters.emailDomain = objRequest.emailDomain
                If Not objRequest.emailHOHStatus Is Nothing Then objParameters.emailHOHStatus = objRequest.emailHOHStatus
                If Not objRequest.emailLogin Is Nothing Then objParameters.emailLogin = objRequest.emailLogin
                If Not objRequest.emailPassword Is Nothing Then objParameters.emailPassword = objRequest.emailPassword
                If Not objRequest.csrlogin Is Nothing Then objParameters.csrLogin = objRequest.csrlogin
                ' On this path newEmailLogin is sent together with the current emailLogin, both
                ' copied only when set.
                If Not objRequest.newEmailLogin Is Nothing Then objParameters.newEmailLogin = objRequest.newEmailLogin
                If Not objRequest.csrpassword Is Nothing Then objParameters.csrPassword = objRequest.csrpassword
                If Not objRequest.provisionId Is Nothing Then objParameters.provisionId = objRequest.provisionId

            End If

            ' With obj Nothing, the call still goes out with an empty CreateEmailInfo.
            objTempResponse = MemberServicesWS.changeEmailLogin(objParameters)
            ' GetTheCommonResponse never throws, so the Catch below covers only failures before
            ' this line.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Same field copy as ChangeEmailPassword, sent to createEmail.
    ''' </summary>
    Public Overrides Function CreateEmailAccount(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.CreateEmailAccountRequest
        Dim objParameters As New WSMemberServices.CreateEmailInfo
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a CreateEmailAccountRequest throws on this narrowing,
                ' and the Catch reports it.
                objRequest = obj

                If Not objRequest.accountId Is Nothing Then objParameters.accountId = objRequest.accountId
                If Not objRequest.emailAddress Is Nothing Then objParameters.emailAddress = objRequest.emailAddress
                If Not objRequest.emailDomain Is Nothing Then objParameters.emailDomain = objRequest.emailDomain
                If Not objRequest.emailHOHStatus Is Nothing Then objParameters.emailHOHStatus = objRequest.emailHOHStatus
                If Not objRequest.emailLogin Is Nothing Then objParameters.emailLogin = objRequest.emailLogin
                If Not objRequest.emailPassword Is Nothing Then objParameters.emailPassword = objRequest.emailPassword
                If Not objRequest.csrlogin Is Nothing Then objParameters.csrLogin = objRequest.csrlogin
                If Not objRequest.newEmailLogin Is Nothing Then objParameters.newEmailLogin = objRequest.newEmailLogin
                If Not objRequest.csrpassword Is Nothing Then objParameters.csrPassword = objRequest.csrpassword
                If Not objRequest.provisionId Is Nothing Then objParameters.provisionId = objRequest.provisionId

            End If

            ' The operation called is createEmail, with the same CreateEmailInfo fields as the
            ' change methods.
            objTempResponse = MemberServicesWS.createEmail(objParameters)
            ' A failure status becomes Exception = True, the mapped friendly messages and the raw
            ' errorText.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Asks the service for a payment link for the account.
    ''' </summary>
    Public Overrides Function GetMSBillingSystemLink(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSBillingSystemLinkRequest
        ' A placeholder, replaced by the getEpayLink result before it is read.
        Dim objTempResponse As New WSMemberServices.EpayLinkInfo
        ' Created before the Try so the Catch can fill and return it.
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSBillingSystemLinkResponse
        Try

            If Not obj Is Nothing Then
                ' If obj is Nothing, objRequest stays the freshly constructed request, and its
                ' default values are sent.
                objRequest = obj
            End If

            ' The customer login and password go to the service as they are, together with the
            ' success page.
            objTempResponse = MemberServicesWS.getEpayLink(objRequest.accountId, objRequest.login, objRequest.password, objRequest.successPage)

            ' A Nothing result returns a response with no link fields and Exception unset.
            If Not objTempResponse Is Nothing Then
                If Not objTempResponse.status Is Nothing Then
                    ' The same case-insensitive status rule as GetTheCommonResponse, written
                    ' inline because the result also carries link fields.
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If

                ' The link fields are copied regardless of status, so they can be present on a
                ' failed response too.
                If objTempResponse.billingSys IsNot Nothing Then
                    ' billingSys is copied only when present, leaving the response's default
                    ' otherwise.
                    objResponse.billingSys = objTempResponse.billingSys
                End If

                If objTempResponse.URL IsNot Nothing Then
                    ' URL follows the same rule, so a Nothing URL from the service leaves the
                    ' response's own value in place.
                    objResponse.URL = objTempResponse.URL
                End If

                ' These three fields are copied under the same Nothing check as billingSys and
                ' URL.
                If objTempResponse.d IsNot Nothing Then
                    objResponse.d = objTempResponse.d
                End If

                If objTempResponse.s IsNot Nothing Then
                    objResponse.s = objTempResponse.s
                End If

                If objTempResponse.k IsNot Nothing Then
                    objResponse.k = objTempResponse.k
                End If
            End If

            ' Returned with the status mapping and any link fields together on one object.
            Return objResponse
        Catch ex As Exception
            ' Reached for a cast failure, a missing request context or a failed call. Link fields
            ' are copied only after the status mapping, so none is set when the error mapping
            ' throws.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Looks up account data through getAccountInfo and returns it with each package's
    ''' webspace. Package trees are deep-copied in both directions because the portal and proxy
    ''' package and email types are distinct classes.
    ''' </summary>
    Public Overrides Function GetMSWebspaceSummary(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSWebspaceSummaryRequest
        ' The proxy request built from the portal request. Its fields stay at their defaults
        ' wherever the portal request leaves them Nothing.
        Dim objTempRequest As New WSMemberServices.AccountInfo
        ' A placeholder, replaced by the getAccountInfo result.
        Dim objTempResponse As New WSMemberServices.AccountInfo
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSWebspaceSummaryResponse

        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a GetMSWebspaceSummaryRequest throws on this narrowing,
                ' and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then objTempRequest.accountId = objRequest.accountId
                If Not objRequest.csrlogin Is Nothing Then objTempRequest.csrLogin = objRequest.csrlogin
                If Not objRequest.csrpassword Is Nothing Then objTempRequest.csrPassword = objRequest.csrpassword
                ' emailArray and modemArray are assigned whole, without the per-element copy
                ' used for packages.
                If Not objRequest.emailArray Is Nothing Then objTempRequest.emailArray = objRequest.emailArray
                If Not objRequest.modemArray Is Nothing Then objTempRequest.modemArray = objRequest.modemArray
                ' When the request has no package array, packageArray on the proxy request keeps
                ' its default.
                If Not objRequest.packageArray Is Nothing Then


                    ' The copy has as many slots as the source, and Nothing entries stay
                    ' Nothing.
                    Dim theArray(objRequest.packageArray.GetUpperBound(0)) As WSMemberServices.PackageInfo
                    ' Attached before filling, so the loop writes straight into the proxy
                    ' request's array.
                    objTempRequest.packageArray = theArray
                    Dim i As Integer
                    ' For a request with packages at indexes 0 to 2, three slots are filled. Each
                    ' non-Nothing source entry gets a new proxy PackageInfo, and any Nothing entry
                    ' leaves its slot Nothing.
                    For i = 0 To objRequest.packageArray.GetUpperBound(0)
                        If Not objRequest.packageArray(i) Is Nothing Then
                            ' A new proxy object per package, so the portal request's objects are
                            ' never handed to the proxy.
                            objTempRequest.packageArray(i) = New WSMemberServices.PackageInfo
                            If Not objRequest.packageArray(i).description Is Nothing Then objTempRequest.packageArray(i).description = objRequest.packageArray(i).description
                            If Not objRequest.packageArray(i).emails Is Nothing Then
                                ' Emails are copied per package under the same rule. A package
                                ' without an email array leaves emails unset rather than
                                ' empty.
                                Dim anArray(objRequest.packageArray(i).emails.GetUpperBound(0)) As WSMemberServices.EmailInfo
                                objTempRequest.packageArray(i).emails = anArray
                                Dim j As Integer
                                ' The inner loop covers one package's emails. The For statement
                                ' resets j for each package.
                                For j = 0 To objRequest.packageArray(i).emails.GetUpperBound(0)
                                    If Not objRequest.packageArray(i).emails(j) Is Nothing Then
                                        ' Each email becomes a new proxy EmailInfo. Only domain,
                                        ' HOHStatus, provisioningId, status and userName are
                                        ' carried across.
                                        objTempRequest.packageArray(i).emails(j) = New WSMemberServices.EmailInfo
                                        If Not objRequest.packageArray(i).emails(j).domain Is Nothing Then objTempRequest.packageArray(i).emails(j).domain = objRequest.packageArray(i).emails(j).domain
                                        If Not objRequest.packageArray(i).emails(j).HOHStatus Is Nothing Then objTempRequest.packageArray(i).emails(j).HOHStatus = objRequest.packageArray(i).emails(j).HOHStatus
                                        If Not objRequest.packageArray(i).emails(j).provisioningId Is Nothing Then objTempRequest.packageArray(i).emails(j).provisioningId = objRequest.packageArray(i).emails(j).provisioningId
                                        If Not objRequest.packageArray(i).emails(j).status Is Nothing Then objTempRequest.packageArray(i).emails(j).status = objRequest.packageArray(i).emails(j).status
                                        If Not objRequest.packageArray(i).emails(j).userName Is Nothing Then objTempRequest.packageArray(i).emails(j).userName = objRequest.packageArray(i).emails(j).userName
                                    End If
                                Next
                            End If
                            ' Package-level provisioningId, status and type are copied after the
                            ' emails, each only when set.
                            If Not objRequest.packageArray(i).provisioningId Is Nothing Then objTempRequest.packageArray(i).provisioningId = objRequest.packageArray(i).provisioningId
                            If Not objRequest.packageArray(i).status Is Nothing Then objTempRequest.packageArray(i).status = objRequest.packageArray(i).status
                            If Not objRequest.packageArray(i).type Is Nothing Then objTempRequest.packageArray(i).type = objRequest.packageArray(i).type
                        End If
                    Next
                End If
                ' type and userName are forwarded only when set.
                If Not objRequest.type Is Nothing Then objTempRequest.type = objRequest.type
                If Not objRequest.userName Is Nothing Then objTempRequest.userName = objRequest.userName
            End If

            ' The same getAccountInfo operation serves the webspace, contact-email,
            ' security-key and security-question lookups. What differs between them is which
            ' fields each one forwards and maps back.
            objTempResponse = MemberServicesWS.getAccountInfo(objTempRequest)

            ' A Nothing result returns the response with nothing set and Exception unset.
            If Not objTempResponse Is Nothing Then
                If Not objTempResponse.accountId Is Nothing Then objResponse.accountId = objTempResponse.accountId
                ' The CSR credentials are copied back onto the response whenever the service
                ' result includes them.
                If Not objTempResponse.csrLogin Is Nothing Then objResponse.csrlogin = objTempResponse.csrLogin
                If Not objTempResponse.csrPassword Is Nothing Then objResponse.csrpassword = objTempResponse.csrPassword
                ' emailArray and modemArray come back as the service's own arrays, not as
                ' per-element copies.
                If Not objTempResponse.emailArray Is Nothing Then objResponse.emailArray = objTempResponse.emailArray
                If Not objTempResponse.modemArray Is Nothing Then objResponse.modemArray = objTempResponse.modemArray
                If Not objTempResponse.packageArray Is Nothing Then
                    ' The same bounds rule as on the request side, now building portal PackageInfo
                    ' objects sized to the service's array.
                    Dim theArray(objTempResponse.packageArray.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                    objResponse.packageArray = theArray
                    Dim i As Integer
                    For i = 0 To objTempResponse.packageArray.GetUpperBound(0)
                        ' Nothing entries in the service's array leave Nothing at the same index
                        ' in the response.
                        If Not objTempResponse.packageArray(i) Is Nothing Then
                            objResponse.packageArray(i) = New DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                            If Not objTempResponse.packageArray(i).description Is Nothing Then objResponse.packageArray(i).description = objTempResponse.packageArray(i).description
                            If Not objTempResponse.packageArray(i).emails Is Nothing Then
                                ' Each package's emails are copied into portal EmailInfo objects
                                ' under the same Nothing rule as the request side.
                                Dim anArray(objTempResponse.packageArray(i).emails.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                objResponse.packageArray(i).emails = anArray
                                Dim j As Integer
                                For j = 0 To objTempResponse.packageArray(i).emails.GetUpperBound(0)
                                    If Not objTempResponse.packageArray(i).emails(j) Is Nothing Then
                                        objResponse.packageArray(i).emails(j) = New DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                        If Not objTempResponse.packageArray(i).emails(j).domain Is Nothing Then objResponse.packageArray(i).emails(j).domain = objTempResponse.packageArray(i).emails(j).domain
                                        If Not objTempResponse.packageArray(i).emails(j).HOHStatus Is Nothing Then objResponse.packageArray(i).emails(j).HOHStatus = objTempResponse.packageArray(i).emails(j).HOHStatus
                                        If Not objTempResponse.packageArray(i).emails(j).provisioningId Is Nothing Then objResponse.packageArray(i).emails(j).provisioningId = objTempResponse.packageArray(i).emails(j).provisioningId
                                        If Not objTempResponse.packageArray(i).emails(j).status Is Nothing Then objResponse.packageArray(i).emails(j).status = objTempResponse.packageArray(i).emails(j).status
                                        If Not objTempResponse.packageArray(i).emails(j).userName Is Nothing Then objResponse.packageArray(i).emails(j).userName = objTempResponse.packageArray(i).emails(j).userName
                                    End If
                                Next
                            End If
                            If Not objTempResponse.packageArray(i).provisioningId Is Nothing Then objResponse.packageArray(i).provisioningId = objTempResponse.packageArray(i).provisioningId
                            If Not objTempResponse.packageArray(i).status Is Nothing Then objResponse.packageArray(i).status = objTempResponse.packageArray(i).status
                            If Not objTempResponse.packageArray(i).type Is Nothing Then objResponse.packageArray(i).type = objTempResponse.packageArray(i).type
                            ' webspace is mapped only on the response side, since the request
                            ' carries none.
                            If Not objTempResponse.packageArray(i).webspace Is Nothing Then objResponse.packageArray(i).webspace = objTempResponse.packageArray(i).webspace
                        End If
                    Next
                End If
                ' The preferred email id and the security question and answer are mapped back as
                ' well, whenever the service returns them.
                If Not objTempResponse.preferedEmailId Is Nothing Then objResponse.preferedEmailId = objTempResponse.preferedEmailId
                If Not objTempResponse.securityAnswer Is Nothing Then objResponse.securityAnswer = objTempResponse.securityAnswer
                If Not objTempResponse.securityQuestion Is Nothing Then objResponse.securityQuestion = objTempResponse.securityQuestion
                ' Status is examined after the data fields are copied, so a failed lookup can
                ' still return partial data.
                If Not objTempResponse.status Is Nothing Then
                    ' The same case-insensitive status rule as GetTheCommonResponse.
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
                ' type and userName are copied after the status, so they are set even when the
                ' status is a failure.
                If Not objTempResponse.type Is Nothing Then objResponse.type = objTempResponse.type
                If Not objTempResponse.userName Is Nothing Then objResponse.userName = objTempResponse.userName
            End If

            ' Returned with all mapped fields and the status result on one object.
            Return objResponse
        Catch ex As Exception
            ' A failure in the middle of the response mapping leaves the fields already copied in
            ' place next to Exception = True.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Calls changeEmailFamilyHOH. Besides the other CreateEmailInfo fields, this method also
    ''' forwards userName.
    ''' </summary>
    Public Overrides Function ChangeMSEmailToPrimary(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeMSEmailToPrimaryRequest
        Dim objParameters As New WSMemberServices.CreateEmailInfo
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a ChangeMSEmailToPrimaryRequest throws on this
                ' narrowing, and the Catch reports it.
                objRequest = obj

                If Not objRequest.accountId Is Nothing Then objParameters.accountId = objRequest.accountId
                If Not objRequest.emailAddress Is Nothing Then objParameters.emailAddress = objRequest.emailAddress
                If Not objRequest.emailDomain Is Nothing Then objParameters.emailDomain = objRequest.emailDomain
                If Not objRequest.emailHOHStatus Is Nothing Then objParameters.emailHOHStatus = objRequest.emailHOHStatus
                If Not objRequest.emailLogin Is Nothing Then objParameters.emailLogin = objRequest.emailLogin
                If Not objRequest.emailPassword Is Nothing Then objParameters.emailPassword = objRequest.emailPassword
                If Not objRequest.csrlogin Is Nothing Then objParameters.csrLogin = objRequest.csrlogin
                If Not objRequest.newEmailLogin Is Nothing Then objParameters.newEmailLogin = objRequest.newEmailLogin
                If Not objRequest.csrpassword Is Nothing Then objParameters.csrPassword = objRequest.csrpassword
                If Not objRequest.provisionId Is Nothing Then objParameters.provisionId = objRequest.provisionId
                If Not objRequest.userName Is Nothing Then objParameters.userName = objRequest.userName

            End If

            ' With obj Nothing, the call still goes out with an empty CreateEmailInfo.
            objTempResponse = MemberServicesWS.changeEmailFamilyHOH(objParameters)
            ' The status is mapped by GetTheCommonResponse, and its object replaces objResponse.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Lists an account's email families through getEmailFamilyInfo, including each family's
    ''' email allowance.
    ''' </summary>
    Public Overrides Function GetEmailAddressListForLogin(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetEmailAddressListForLoginRequest
        ' EmailFamilyInfo is both the request shape and the result shape of getEmailFamilyInfo.
        Dim objTempRequest As New WSMemberServices.EmailFamilyInfo
        Dim objTempResponse As New WSMemberServices.EmailFamilyInfo
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetEmailAddressListForLoginResponse

        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a GetEmailAddressListForLoginRequest throws on this
                ' narrowing, and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then objTempRequest.accountId = objRequest.accountId
                If Not objRequest.csrLogin Is Nothing Then objTempRequest.csrLogin = objRequest.csrLogin
                If Not objRequest.csrPassword Is Nothing Then objTempRequest.csrPassword = objRequest.csrPassword
                ' With no families on the request, the proxy request keeps its default families
                ' value.
                If Not objRequest.families Is Nothing Then

                    ' Families use the proxy's PackageInfo type, the same shape the account
                    ' lookups send as packageArray.
                    Dim theArray(objRequest.families.GetUpperBound(0)) As WSMemberServices.PackageInfo
                    objTempRequest.families = theArray
                    Dim i As Integer
                    For i = 0 To objRequest.families.GetUpperBound(0)

                        ' Every entry in families must be set. A Nothing entry throws on the
                        ' next line, and the whole call is reported as an error.
                        objTempRequest.families(i) = New WSMemberServices.PackageInfo
                        If Not objRequest.families(i).description Is Nothing Then objTempRequest.families(i).description = objRequest.families(i).description
                        If Not objRequest.families(i).emails Is Nothing Then

                            Dim anArray(objRequest.families(i).emails.GetUpperBound(0)) As WSMemberServices.EmailInfo
                            objTempRequest.families(i).emails = anArray
                            Dim j As Integer
                            For j = 0 To objRequest.families(i).emails.GetUpperBound(0)
                                ' Within a family, Nothing email entries are skipped and stay
                                ' Nothing in the copy.
                                If Not objRequest.families(i).emails(j) Is Nothing Then
                                    objTempRequest.families(i).emails(j) = New WSMemberServices.EmailInfo
                                    If Not objRequest.families(i).emails(j).domain Is Nothing Then objTempRequest.families(i).emails(j).domain = objRequest.families(i).emails(j).domain
                                    If Not objRequest.families(i).emails(j).HOHStatus Is Nothing Then objTempRequest.families(i).emails(j).HOHStatus = objRequest.families(i).emails(j).HOHStatus
                                    If Not objRequest.families(i).emails(j).provisioningId Is Nothing Then objTempRequest.families(i).emails(j).provisioningId = objRequest.families(i).emails(j).provisioningId
                                    If Not objRequest.families(i).emails(j).status Is Nothing Then objTempRequest.families(i).emails(j).status = objRequest.families(i).emails(j).status
                                    If Not objRequest.families(i).emails(j).userName Is Nothing Then objTempRequest.families(i).emails(j).userName = objRequest.families(i).emails(j).userName
                                End If
                            Next
                        End If
                        ' Family-level provisioningId, status and type are copied after the
                        ' emails, each only when set.
                        If Not objRequest.families(i).provisioningId Is Nothing Then objTempRequest.families(i).provisioningId = objRequest.families(i).provisioningId
                        If Not objRequest.families(i).status Is Nothing Then objTempRequest.families(i).status = objRequest.families(i).status
                        If Not objRequest.families(i).type Is Nothing Then objTempRequest.families(i).type = objRequest.families(i).type
                    Next

                End If
                ' userName is forwarded only when set.
                If Not objRequest.userName Is Nothing Then objTempRequest.userName = objRequest.userName
            End If

            ' A transport error or a rejected certificate throws here. The Catch then reports it
            ' with no families set on the response.
            objTempResponse = MemberServicesWS.getEmailFamilyInfo(objTempRequest)
            ' A Nothing result returns the response with nothing set and Exception unset.
            If Not objTempResponse Is Nothing Then
                If Not objTempResponse.accountId Is Nothing Then objResponse.accountId = objTempResponse.accountId
                If Not objTempResponse.csrLogin Is Nothing Then objResponse.csrLogin = objTempResponse.csrLogin
                If Not objTempResponse.csrPassword Is Nothing Then objResponse.csrPassword = objTempResponse.csrPassword
                If Not objTempResponse.families Is Nothing Then
                    ' The response side builds portal PackageInfo objects sized to the service's
                    ' families array.
                    Dim theArray(objTempResponse.families.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                    objResponse.families = theArray
                    Dim i As Integer
                    For i = 0 To objTempResponse.families.GetUpperBound(0)
                        ' The response side checks each family for Nothing, so a gap in the
                        ' service's list stays a gap in the caller's list.
                        If Not objTempResponse.families(i) Is Nothing Then
                            objResponse.families(i) = New DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                            If Not objTempResponse.families(i).description Is Nothing Then objResponse.families(i).description = objTempResponse.families(i).description
                            If Not objTempResponse.families(i).emails Is Nothing Then
                                Dim anArray(objTempResponse.families(i).emails.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                objResponse.families(i).emails = anArray
                                Dim j As Integer
                                For j = 0 To objTempResponse.families(i).emails.GetUpperBound(0)
                                    If Not objTempResponse.families(i).emails(j) Is Nothing Then
                                        objResponse.families(i).emails(j) = New DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                        If Not objTempResponse.families(i).emails(j).domain Is Nothing Then objResponse.families(i).emails(j).domain = objTempResponse.families(i).emails(j).domain
                                        If Not objTempResponse.families(i).emails(j).HOHStatus Is Nothing Then objResponse.families(i).emails(j).HOHStatus = objTempResponse.families(i).emails(j).HOHStatus
                                        If Not objTempResponse.families(i).emails(j).provisioningId Is Nothing Then objResponse.families(i).emails(j).provisioningId = objTempResponse.families(i).emails(j).provisioningId
                                        If Not objTempResponse.families(i).emails(j).status Is Nothing Then objResponse.families(i).emails(j).status = objTempResponse.families(i).emails(j).status
                                        If Not objTempResponse.families(i).emails(j).userName Is Nothing Then objResponse.families(i).emails(j).userName = objTempResponse.families(i).emails(j).userName
                                    End If
                                Next
                            End If
                            ' Only positive allowances are copied. Zero leaves
                            ' MaxEmailsAllowed as the entity constructs it.
                            If objTempResponse.families(i).emailsAllowed > 0 Then objResponse.families(i).MaxEmailsAllowed = objTempResponse.families(i).emailsAllowed
                            ' provisioningId, status and type of each family are copied only when
                            ' present.
                            If Not objTempResponse.families(i).provisioningId Is Nothing Then objResponse.families(i).provisioningId = objTempResponse.families(i).provisioningId
                            If Not objTempResponse.families(i).status Is Nothing Then objResponse.families(i).status = objTempResponse.families(i).status
                            If Not objTempResponse.families(i).type Is Nothing Then objResponse.families(i).type = objTempResponse.families(i).type
                        End If
                    Next
                End If
                ' Status is examined after the families are copied, so a failed lookup can
                ' still return them.
                If Not objTempResponse.status Is Nothing Then
                    ' The same case-insensitive status rule as GetTheCommonResponse.
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
                ' userName is copied after the status, so it is set even when the status is a
                ' failure.
                If Not objTempResponse.userName Is Nothing Then objResponse.userName = objTempResponse.userName
            End If

            ' Returned with the families and the status mapping together on one object.
            Return objResponse
        Catch ex As Exception
            ' Families already copied before a failure stay on the response next to Exception =
            ' True.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Uses the same getAccountInfo call as GetMSWebspaceSummary, but forwards the security
    ''' question and answer and not emailArray. The response maps neither emailArray nor package
    ''' webspace.
    ''' </summary>
    Public Overrides Function GetMSSecurityQAForAccount(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityQAForAccountRequest
        Dim objTempRequest As New WSMemberServices.AccountInfo
        Dim objTempResponse As New WSMemberServices.AccountInfo
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityQAForAccountResponse

        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a GetMSSecurityQAForAccountRequest throws on this
                ' narrowing, and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then objTempRequest.accountId = objRequest.accountId
                If Not objRequest.csrLogin Is Nothing Then objTempRequest.csrLogin = objRequest.csrLogin
                If Not objRequest.csrPassword Is Nothing Then objTempRequest.csrPassword = objRequest.csrPassword
                ' modemArray is forwarded whole, while emailArray is not sent at all by this
                ' method.
                If Not objRequest.modemArray Is Nothing Then objTempRequest.modemArray = objRequest.modemArray
                If Not objRequest.packageArray Is Nothing Then


                    ' Same per-package and per-email copy as GetMSWebspaceSummary, with Nothing
                    ' entries left as Nothing.
                    Dim theArray(objRequest.packageArray.GetUpperBound(0)) As WSMemberServices.PackageInfo
                    objTempRequest.packageArray = theArray
                    Dim i As Integer
                    For i = 0 To objRequest.packageArray.GetUpperBound(0)
                        If Not objRequest.packageArray(i) Is Nothing Then
                            objTempRequest.packageArray(i) = New WSMemberServices.PackageInfo
                            If Not objRequest.packageArray(i).description Is Nothing Then objTempRequest.packageArray(i).description = objRequest.packageArray(i).description
                            If Not objRequest.packageArray(i).emails Is Nothing Then
                                Dim anArray(objRequest.packageArray(i).emails.GetUpperBound(0)) As WSMemberServices.EmailInfo
                                objTempRequest.packageArray(i).emails = anArray
                                Dim j As Integer
                                For j = 0 To objRequest.packageArray(i).emails.GetUpperBound(0)
                                    If Not objRequest.packageArray(i).emails(j) Is Nothing Then
                                        objTempRequest.packageArray(i).emails(j) = New WSMemberServices.EmailInfo
                                        If Not objRequest.packageArray(i).emails(j).domain Is Nothing Then objTempRequest.packageArray(i).emails(j).domain = objRequest.packageArray(i).emails(j).domain
                                        If Not objRequest.packageArray(i).emails(j).HOHStatus Is Nothing Then objTempRequest.packageArray(i).emails(j).HOHStatus = objRequest.packageArray(i).emails(j).HOHStatus
                                        If Not objRequest.packageArray(i).emails(j).provisioningId Is Nothing Then objTempRequest.packageArray(i).emails(j).provisioningId = objRequest.packageArray(i).emails(j).provisioningId
                                        If Not objRequest.packageArray(i).emails(j).status Is Nothing Then objTempRequest.packageArray(i).emails(j).status = objRequest.packageArray(i).emails(j).status
                                        If Not objRequest.packageArray(i).emails(j).userName Is Nothing Then objTempRequest.packageArray(i).emails(j).userName = objRequest.packageArray(i).emails(j).userName
                                    End If
                                Next
                            End If
                            If Not objRequest.packageArray(i).provisioningId Is Nothing Then objTempRequest.packageArray(i).provisioningId = objRequest.packageArray(i).provisioningId
                            If Not objRequest.packageArray(i).status Is Nothing Then objTempRequest.packageArray(i).status = objRequest.packageArray(i).status
                            If Not objRequest.packageArray(i).type Is Nothing Then objTempRequest.packageArray(i).type = objRequest.packageArray(i).type
                        End If
                    Next
                End If
                ' The question and answer travel on the request, in addition to coming back on
                ' the response.
                If Not objRequest.securityAnswer Is Nothing Then objTempRequest.securityAnswer = objRequest.securityAnswer
                ' Each is sent only when set, so a request with a question and no answer sends
                ' only the question.
                If Not objRequest.securityQuestion Is Nothing Then objTempRequest.securityQuestion = objRequest.securityQuestion
                If Not objRequest.type Is Nothing Then objTempRequest.type = objRequest.type
                If Not objRequest.userName Is Nothing Then objTempRequest.userName = objRequest.userName
            End If

            ' A transport error or a rejected certificate throws here into the Catch.
            objTempResponse = MemberServicesWS.getAccountInfo(objTempRequest)

            If Not objTempResponse Is Nothing Then
                If Not objTempResponse.accountId Is Nothing Then objResponse.accountId = objTempResponse.accountId
                If Not objTempResponse.csrLogin Is Nothing Then objResponse.csrLogin = objTempResponse.csrLogin
                If Not objTempResponse.csrPassword Is Nothing Then objResponse.csrPassword = objTempResponse.csrPassword
                ' modemArray comes back whole. emailArray and each package's webspace are not
                ' mapped for this response.
                If Not objTempResponse.modemArray Is Nothing Then objResponse.modemArray = objTempResponse.modemArray
                If Not objTempResponse.packageArray Is Nothing Then
                    Dim theArray(objTempResponse.packageArray.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                    objResponse.packageArray = theArray
                    Dim i As Integer
                    For i = 0 To objTempResponse.packageArray.GetUpperBound(0)
                        If Not objTempResponse.packageArray(i) Is Nothing Then
                            objResponse.packageArray(i) = New DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                            If Not objTempResponse.packageArray(i).description Is Nothing Then objResponse.packageArray(i).description = objTempResponse.packageArray(i).description
                            If Not objTempResponse.packageArray(i).emails Is Nothing Then
                                Dim anArray(objTempResponse.packageArray(i).emails.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                objResponse.packageArray(i).emails = anArray
                                Dim j As Integer
                                For j = 0 To objTempResponse.packageArray(i).emails.GetUpperBound(0)
                                    If Not objTempResponse.packageArray(i).emails(j) Is Nothing Then
                                        objResponse.packageArray(i).emails(j) = New DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                        If Not objTempResponse.packageArray(i).emails(j).domain Is Nothing Then objResponse.packageArray(i).emails(j).domain = objTempResponse.packageArray(i).emails(j).domain
                                        If Not objTempResponse.packageArray(i).emails(j).HOHStatus Is Nothing Then objResponse.packageArray(i).emails(j).HOHStatus = objTempResponse.packageArray(i).emails(j).HOHStatus
                                        If Not objTempResponse.packageArray(i).emails(j).provisioningId Is Nothing Then objResponse.packageArray(i).emails(j).provisioningId = objTempResponse.packageArray(i).emails(j).provisioningId
                                        If Not objTempResponse.packageArray(i).emails(j).status Is Nothing Then objResponse.packageArray(i).emails(j).status = objTempResponse.packageArray(i).emails(j).status
                                        If Not objTempResponse.packageArray(i).emails(j).userName Is Nothing Then objResponse.packageArray(i).emails(j).userName = objTempResponse.packageArray(i).emails(j).userName
                                    End If
                                Next
                            End If
                            If Not objTempResponse.packageArray(i).provisioningId Is Nothing Then objResponse.packageArray(i).provisioningId = objTempResponse.packageArray(i).provisioningId
                            If Not objTempResponse.packageArray(i).status Is Nothing Then objResponse.packageArray(i).status = objTempResponse.packageArray(i).status
                            If Not objTempResponse.packageArray(i).type Is Nothing Then objResponse.packageArray(i).type = objTempResponse.packageArray(i).type
                        End If
                    Next
                End If
                ' The preferred email id is mapped back as well, whenever the service returns it.
                If Not objTempResponse.preferedEmailId Is Nothing Then objResponse.preferedEmailId = objTempResponse.preferedEmailId
                ' The returned question and answer go only onto the response. The portal request
                ' is left untouched.
                If Not objTempResponse.securityAnswer Is Nothing Then objResponse.securityAnswer = objTempResponse.securityAnswer
                If Not objTempResponse.securityQuestion Is Nothing Then objResponse.securityQuestion = objTempResponse.securityQuestion
                ' The same case-insensitive status rule as GetTheCommonResponse, applied after the
                ' data fields.
                If Not objTempResponse.status Is Nothing Then
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
                ' type and userName are copied after the status, so they are set even on a
                ' failure.
                If Not objTempResponse.type Is Nothing Then objResponse.type = objTempResponse.type
                If Not objTempResponse.userName Is Nothing Then objResponse.userName = objTempResponse.userName
            End If

            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Fetches the list of available security questions using only the CSR credentials. If obj
    ''' is Nothing, the empty request's values are sent.
    ''' </summary>
    Public Overrides Function GetMSSecurityQA(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityQARequest
        ' A placeholder, replaced by the getSecurityQuestions result.
        Dim objTempResponse As New WSMemberServices.SecurityQuestionInfo
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityQAResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a GetMSSecurityQARequest throws on this narrowing, and
                ' the Catch reports it.
                objRequest = obj
            End If

            ' Only the CSR login and password reach the service. No account field is involved in
            ' this lookup.
            objTempResponse = MemberServicesWS.getSecurityQuestions(objRequest.csrLogin, objRequest.csrPassword)

            ' A Nothing result returns the response with no questions and Exception unset.
            If Not objTempResponse Is Nothing Then
                ' The question array is assigned whole, without an element copy.
                If Not objTempResponse.securityQuestionArray Is Nothing Then objResponse.securityQuestionArray = objTempResponse.securityQuestionArray
                If Not objTempResponse.status Is Nothing Then
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
            End If

            ' Returned with the question array, when present, and the status mapping on one
            ' object.
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function


    ''' <summary>
    ''' Same request and response mapping as GetMSWebspaceSummary; only the response type
    ''' differs.
    ''' </summary>
    Public Overrides Function GetMSContactEmailAddress(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSContactEmailAddressRequest
        Dim objTempRequest As New WSMemberServices.AccountInfo
        Dim objTempResponse As New WSMemberServices.AccountInfo
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSContactEmailAddressResponse

        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a GetMSContactEmailAddressRequest throws on this
                ' narrowing, and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then objTempRequest.accountId = objRequest.accountId
                If Not objRequest.csrLogin Is Nothing Then objTempRequest.csrLogin = objRequest.csrLogin
                If Not objRequest.csrPassword Is Nothing Then objTempRequest.csrPassword = objRequest.csrPassword
                ' emailArray is forwarded whole here, as in GetMSWebspaceSummary and
                ' GetMSSecurityKeys.
                If Not objRequest.emailArray Is Nothing Then objTempRequest.emailArray = objRequest.emailArray
                If Not objRequest.modemArray Is Nothing Then objTempRequest.modemArray = objRequest.modemArray
                If Not objRequest.packageArray Is Nothing Then


                    Dim theArray(objRequest.packageArray.GetUpperBound(0)) As WSMemberServices.PackageInfo
                    objTempRequest.packageArray = theArray
                    Dim i As Integer
                    For i = 0 To objRequest.packageArray.GetUpperBound(0)
                        If Not objRequest.packageArray(i) Is Nothing Then
                            objTempRequest.packageArray(i) = New WSMemberServices.PackageInfo
                            If Not objRequest.packageArray(i).description Is Nothing Then objTempRequest.packageArray(i).description = objRequest.packageArray(i).description
                            If Not objRequest.packageArray(i).emails Is Nothing Then
                                Dim anArray(objRequest.packageArray(i).emails.GetUpperBound(0)) As WSMemberServices.EmailInfo
                                objTempRequest.packageArray(i).emails = anArray
                                Dim j As Integer
                                For j = 0 To objRequest.packageArray(i).emails.GetUpperBound(0)
                                    If Not objRequest.packageArray(i).emails(j) Is Nothing Then
                                        objTempRequest.packageArray(i).emails(j) = New WSMemberServices.EmailInfo
                                        If Not objRequest.packageArray(i).emails(j).domain Is Nothing Then objTempRequest.packageArray(i).emails(j).domain = objRequest.packageArray(i).emails(j).domain
                                        If Not objRequest.packageArray(i).emails(j).HOHStatus Is Nothing Then objTempRequest.packageArray(i).emails(j).HOHStatus = objRequest.packageArray(i).emails(j).HOHStatus
                                        If Not objRequest.packageArray(i).emails(j).provisioningId Is Nothing Then objTempRequest.packageArray(i).emails(j).provisioningId = objRequest.packageArray(i).emails(j).provisioningId
                                        If Not objRequest.packageArray(i).emails(j).status Is Nothing Then objTempRequest.packageArray(i).emails(j).status = objRequest.packageArray(i).emails(j).status
                                        If Not objRequest.packageArray(i).emails(j).userName Is Nothing Then objTempRequest.packageArray(i).emails(j).userName = objRequest.packageArray(i).emails(j).userName
                                    End If
                                Next
                            End If
                            If Not objRequest.packageArray(i).provisioningId Is Nothing Then objTempRequest.packageArray(i).provisioningId = objRequest.packageArray(i).provisioningId
                            If Not objRequest.packageArray(i).status Is Nothing Then objTempRequest.packageArray(i).status = objRequest.packageArray(i).status
                            If Not objRequest.packageArray(i).type Is Nothing Then objTempRequest.packageArray(i).type = objRequest.packageArray(i).type
                        End If
                    Next
                End If
                If Not objRequest.type Is Nothing Then objTempRequest.type = objRequest.type
                If Not objRequest.userName Is Nothing Then objTempRequest.userName = objRequest.userName
            End If

            ' The same getAccountInfo operation as the other account lookups, with the same proxy
            ' request shape.
            objTempResponse = MemberServicesWS.getAccountInfo(objTempRequest)

            If Not objTempResponse Is Nothing Then
                If Not objTempResponse.accountId Is Nothing Then objResponse.accountId = objTempResponse.accountId
                If Not objTempResponse.csrLogin Is Nothing Then objResponse.csrLogin = objTempResponse.csrLogin
                If Not objTempResponse.csrPassword Is Nothing Then objResponse.csrPassword = objTempResponse.csrPassword
                ' The account-level emailArray comes back whole, without a per-element copy.
                If Not objTempResponse.emailArray Is Nothing Then objResponse.emailArray = objTempResponse.emailArray
                If Not objTempResponse.modemArray Is Nothing Then objResponse.modemArray = objTempResponse.modemArray
                If Not objTempResponse.packageArray Is Nothing Then
                    Dim theArray(objTempResponse.packageArray.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                    objResponse.packageArray = theArray
                    Dim i As Integer
                    For i = 0 To objTempResponse.packageArray.GetUpperBound(0)
                        If Not objTempResponse.packageArray(i) Is Nothing Then
                            objResponse.packageArray(i) = New DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                            If Not objTempResponse.packageArray(i).description Is Nothing Then objResponse.packageArray(i).description = objTempResponse.packageArray(i).description
                            If Not objTempResponse.packageArray(i).emails Is Nothing Then
                                Dim anArray(objTempResponse.packageArray(i).emails.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                objResponse.packageArray(i).emails = anArray
                                Dim j As Integer
                                For j = 0 To objTempResponse.packageArray(i).emails.GetUpperBound(0)
                                    If Not objTempResponse.packageArray(i).emails(j) Is Nothing Then
                                        objResponse.packageArray(i).emails(j) = New DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                        If Not objTempResponse.packageArray(i).emails(j).domain Is Nothing Then objResponse.packageArray(i).emails(j).domain = objTempResponse.packageArray(i).emails(j).domain
                                        If Not objTempResponse.packageArray(i).emails(j).HOHStatus Is Nothing Then objResponse.packageArray(i).emails(j).HOHStatus = objTempResponse.packageArray(i).emails(j).HOHStatus
                                        If Not objTempResponse.packageArray(i).emails(j).provisioningId Is Nothing Then objResponse.packageArray(i).emails(j).provisioningId = objTempResponse.packageArray(i).emails(j).provisioningId
                                        If Not objTempResponse.packageArray(i).emails(j).status Is Nothing Then objResponse.packageArray(i).emails(j).status = objTempResponse.packageArray(i).emails(j).status
                                        If Not objTempResponse.packageArray(i).emails(j).userName Is Nothing Then objResponse.packageArray(i).emails(j).userName = objTempResponse.packageArray(i).emails(j).userName
                                    End If
                                Next
                            End If
                            If Not objTempResponse.packageArray(i).provisioningId Is Nothing Then objResponse.packageArray(i).provisioningId = objTempResponse.packageArray(i).provisioningId
                            If Not objTempResponse.packageArray(i).status Is Nothing Then objResponse.packageArray(i).status = objTempResponse.packageArray(i).status
                            If Not objTempResponse.packageArray(i).type Is Nothing Then objResponse.packageArray(i).type = objTempResponse.packageArray(i).type
                            ' Each package's webspace is mapped here as in GetMSWebspaceSummary,
                            ' whenever the service returns it.
                            If Not objTempResponse.packageArray(i).webspace Is Nothing Then objResponse.packageArray(i).webspace = objTempResponse.packageArray(i).webspace
                        End If
                    Next
                End If
                ' The preferred email id, mapped only when present, is the field this lookup
                ' shares with the others.
                If Not objTempResponse.preferedEmailId Is Nothing Then objResponse.preferedEmailId = objTempResponse.preferedEmailId
                If Not objTempResponse.securityAnswer Is Nothing Then objResponse.securityAnswer = objTempResponse.securityAnswer
                If Not objTempResponse.securityQuestion Is Nothing Then objResponse.securityQuestion = objTempResponse.securityQuestion
                ' The same case-insensitive status rule as GetTheCommonResponse, applied after the
                ' data fields.
                If Not objTempResponse.status Is Nothing Then
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
                If Not objTempResponse.type Is Nothing Then objResponse.type = objTempResponse.type
                If Not objTempResponse.userName Is Nothing Then objResponse.userName = objTempResponse.userName
            End If

            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Reads the account through getAccountInfo. Besides the package data the other account
    ''' lookups return, it carries each package's email allowance, security keys and
    ''' security-key allowance.
    ''' </summary>
    Public Overrides Function GetMSSecurityKeys(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityKeysRequest
        Dim objTempRequest As New WSMemberServices.AccountInfo
        Dim objTempResponse As New WSMemberServices.AccountInfo
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetMSSecurityKeysResponse

        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a GetMSSecurityKeysRequest throws on this narrowing, and
                ' the Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then objTempRequest.accountId = objRequest.accountId
                If Not objRequest.csrLogin Is Nothing Then objTempRequest.csrLogin = objRequest.csrLogin
                If Not objRequest.csrPassword Is Nothing Then objTempRequest.csrPassword = objRequest.csrPassword
                ' emailArray and modemArray are forwarded whole when present.
                If Not objRequest.emailArray Is Nothing Then objTempRequest.emailArray = objRequest.emailArray
                If Not objRequest.modemArray Is Nothing Then objTempRequest.modemArray = objRequest.modemArray
                If Not objRequest.packageArray Is Nothing Then


                    Dim theArray(objRequest.packageArray.GetUpperBound(0)) As WSMemberServices.PackageInfo
                    objTempRequest.packageArray = theArray
                    Dim i As Integer
                    For i = 0 To objRequest.packageArray.GetUpperBound(0)
                        If Not objRequest.packageArray(i) Is Nothing Then
                            objTempRequest.packageArray(i) = New WSMemberServices.PackageInfo
                            If Not objRequest.packageArray(i).description Is Nothing Then objTempRequest.packageArray(i).description = objRequest.packageArray(i).description
                            If Not objRequest.packageArray(i).emails Is Nothing Then
                                Dim anArray(objRequest.packageArray(i).emails.GetUpperBound(0)) As WSMemberServices.EmailInfo
                                objTempRequest.packageArray(i).emails = anArray
                                Dim j As Integer
                                For j = 0 To objRequest.packageArray(i).emails.GetUpperBound(0)
                                    If Not objRequest.packageArray(i).emails(j) Is Nothing Then
                                        objTempRequest.packageArray(i).emails(j) = New WSMemberServices.EmailInfo
                                        If Not objRequest.packageArray(i).emails(j).domain Is Nothing Then objTempRequest.packageArray(i).emails(j).domain = objRequest.packageArray(i).emails(j).domain
                                        If Not objRequest.packageArray(i).emails(j).HOHStatus Is Nothing Then objTempRequest.packageArray(i).emails(j).HOHStatus = objRequest.packageArray(i).emails(j).HOHStatus
                                        If Not objRequest.packageArray(i).emails(j).provisioningId Is Nothing Then objTempRequest.packageArray(i).emails(j).provisioningId = objRequest.packageArray(i).emails(j).provisioningId
                                        If Not objRequest.packageArray(i).emails(j).status Is Nothing Then objTempRequest.packageArray(i).emails(j).status = objRequest.packageArray(i).emails(j).status
                                        If Not objRequest.packageArray(i).emails(j).userName Is Nothing Then objTempRequest.packageArray(i).emails(j).userName = objRequest.packageArray(i).emails(j).userName
                                    End If
                                Next
                            End If
                            If Not objRequest.packageArray(i).provisioningId Is Nothing Then objTempRequest.packageArray(i).provisioningId = objRequest.packageArray(i).provisioningId
                            If Not objRequest.packageArray(i).status Is Nothing Then objTempRequest.packageArray(i).status = objRequest.packageArray(i).status
                            If Not objRequest.packageArray(i).type Is Nothing Then objTempRequest.packageArray(i).type = objRequest.packageArray(i).type
                        End If
                    Next
                End If
                If Not objRequest.type Is Nothing Then objTempRequest.type = objRequest.type
                If Not objRequest.userName Is Nothing Then objTempRequest.userName = objRequest.userName
            End If

            ' The same getAccountInfo operation as the other account lookups. Only the response
            ' mapping below adds key data.
            objTempResponse = MemberServicesWS.getAccountInfo(objTempRequest)

            If Not objTempResponse Is Nothing Then
                If Not objTempResponse.accountId Is Nothing Then objResponse.accountId = objTempResponse.accountId
                If Not objTempResponse.csrLogin Is Nothing Then objResponse.csrLogin = objTempResponse.csrLogin
                If Not objTempResponse.csrPassword Is Nothing Then objResponse.csrPassword = objTempResponse.csrPassword
                ' Account-level emailArray and modemArray come back whole.
                If Not objTempResponse.emailArray Is Nothing Then objResponse.emailArray = objTempResponse.emailArray
                If Not objTempResponse.modemArray Is Nothing Then objResponse.modemArray = objTempResponse.modemArray
                If Not objTempResponse.packageArray Is Nothing Then
                    Dim theArray(objTempResponse.packageArray.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                    objResponse.packageArray = theArray
                    Dim i As Integer
                    For i = 0 To objTempResponse.packageArray.GetUpperBound(0)
                        If Not objTempResponse.packageArray(i) Is Nothing Then
                            objResponse.packageArray(i) = New DraviVio.CommonEntities.Library.EntityMemberServices.PackageInfo
                            If Not objTempResponse.packageArray(i).description Is Nothing Then objResponse.packageArray(i).description = objTempResponse.packageArray(i).description
                            If Not objTempResponse.packageArray(i).emails Is Nothing Then
                                Dim anArray(objTempResponse.packageArray(i).emails.GetUpperBound(0)) As DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                objResponse.packageArray(i).emails = anArray
                                Dim j As Integer
                                For j = 0 To objTempResponse.packageArray(i).emails.GetUpperBound(0)
                                    If Not objTempResponse.packageArray(i).emails(j) Is Nothing Then
                                        objResponse.packageArray(i).emails(j) = New DraviVio.CommonEntities.Library.EntityMemberServices.EmailInfo
                                        If Not objTempResponse.packageArray(i).emails(j).domain Is Nothing Then objResponse.packageArray(i).emails(j).domain = objTempResponse.packageArray(i).emails(j).domain
                                        If Not objTempResponse.packageArray(i).emails(j).HOHStatus Is Nothing Then objResponse.packageArray(i).emails(j).HOHStatus = objTempResponse.packageArray(i).emails(j).HOHStatus
                                        If Not objTempResponse.packageArray(i).emails(j).provisioningId Is Nothing Then objResponse.packageArray(i).emails(j).provisioningId = objTempResponse.packageArray(i).emails(j).provisioningId
                                        If Not objTempResponse.packageArray(i).emails(j).status Is Nothing Then objResponse.packageArray(i).emails(j).status = objTempResponse.packageArray(i).emails(j).status
                                        If Not objTempResponse.packageArray(i).emails(j).userName Is Nothing Then objResponse.packageArray(i).emails(j).userName = objTempResponse.packageArray(i).emails(j).userName
                                    End If
                                Next
                            End If
                            If Not objTempResponse.packageArray(i).provisioningId Is Nothing Then objResponse.packageArray(i).provisioningId = objTempResponse.packageArray(i).provisioningId
                            If Not objTempResponse.packageArray(i).status Is Nothing Then objResponse.packageArray(i).status = objTempResponse.packageArray(i).status
                            If Not objTempResponse.packageArray(i).type Is Nothing Then objResponse.packageArray(i).type = objTempResponse.packageArray(i).type
                            ' webspace is mapped per package here as well, so this response
                            ' carries everything GetMSWebspaceSummary returns for each package.
                            If Not objTempResponse.packageArray(i).webspace Is Nothing Then objResponse.packageArray(i).webspace = objTempResponse.packageArray(i).webspace
                            ' Only positive allowances are copied. Zero leaves
                            ' MaxEmailsAllowed as the entity constructs it.
                            If objTempResponse.packageArray(i).emailsAllowed > 0 Then objResponse.packageArray(i).MaxEmailsAllowed = objTempResponse.packageArray(i).emailsAllowed

                            ' Keys are attached before the allowance so that the block below
                            ' reuses this holder object. Creating it again there would drop
                            ' KeysArray.
                            If Not objTempResponse.packageArray(i).securityKeys Is Nothing Then
                                ' A new holder is created only when the service sends keys. The
                                ' key array itself is assigned whole, not copied element by
                                ' element.
                                objResponse.packageArray(i).securityKeysArray = New DraviVio.CommonEntities.Library.EntityMemberServices.SecurityKeyArray
                                objResponse.packageArray(i).securityKeysArray.KeysArray = objTempResponse.packageArray(i).securityKeys
                            End If
                            ' The holder exists when the package has keys, a positive key
                            ' allowance, or both. With no keys and an allowance of 3, the
                            ' caller gets a holder whose KeysArray is unset and whose
                            ' MaxKeysAllowed is 3. With keys and an allowance of 0,
                            ' MaxKeysAllowed keeps the value the holder is constructed with.
                            If objTempResponse.packageArray(i).securityKeysAllowed > 0 Then
                                If objResponse.packageArray(i).securityKeysArray Is Nothing Then
                                    objResponse.packageArray(i).securityKeysArray = New DraviVio.CommonEntities.Library.EntityMemberServices.SecurityKeyArray
                                End If
                                ' The allowance is written onto the holder, whether that holder
                                ' was created for the keys above or just now.
                                objResponse.packageArray(i).securityKeysArray.MaxKeysAllowed = objTempResponse.packageArray(i).securityKeysAllowed
                            End If

                        End If
                    Next
                End If
                ' The preferred email id and the security question and answer are mapped back when
                ' present.
                If Not objTempResponse.preferedEmailId Is Nothing Then objResponse.preferedEmailId = objTempResponse.preferedEmailId
                If Not objTempResponse.securityAnswer Is Nothing Then objResponse.securityAnswer = objTempResponse.securityAnswer
                If Not objTempResponse.securityQuestion Is Nothing Then objResponse.securityQuestion = objTempResponse.securityQuestion
                ' The same case-insensitive status rule as GetTheCommonResponse, applied after the
                ' package data.
                If Not objTempResponse.status Is Nothing Then
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
                If Not objTempResponse.type Is Nothing Then objResponse.type = objTempResponse.type
                If Not objTempResponse.userName Is Nothing Then objResponse.userName = objTempResponse.userName
            End If

            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Activates a security key for a provisioned package. The CSR login and password fill the
    ''' login and password fields.
    ''' </summary>
    Public Overrides Function ActivateMSSecurityKey(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults

        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ActivateMSSecurityKeyRequest
        Dim objParameters As New WSMemberServices.ActivateKeyInfo
        Dim objTempResponse As New WSMemberServices.WSResult
        ' The response type is ActivateMSSecurityKeyResponse, not TheCommonResponse, so the status
        ' is mapped inline below instead of through GetTheCommonResponse.
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.ActivateMSSecurityKeyResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not an ActivateMSSecurityKeyRequest throws on this
                ' narrowing, and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then
                    objParameters.accountId = objRequest.accountId
                End If
                If Not objRequest.CSRlogin Is Nothing Then
                    objParameters.login = objRequest.CSRlogin
                End If
                If Not objRequest.CSRpassword Is Nothing Then
                    objParameters.password = objRequest.CSRpassword
                End If
                If Not objRequest.provisioningId Is Nothing Then
                    ' Only four fields are sent: account id, CSR login, CSR password and
                    ' provisioningId.
                    objParameters.provisioningId = objRequest.provisioningId
                End If
            End If

            ' A Nothing parameter still reaches the service, with an empty ActivateKeyInfo.
            objTempResponse = MemberServicesWS.activateSecurityKey(objParameters)

            ' A Nothing result leaves the response with Exception unset.
            If Not objTempResponse Is Nothing Then
                If Not objTempResponse.status Is Nothing Then
                    ' The same case-insensitive status rule as GetTheCommonResponse.
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
            End If
            ' Returned with only the status mapping set, since the activation result carries no
            ' data fields.
            Return objResponse
        Catch ex As Exception
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Signs the customer in through AuthenticateMsEx. Then, depending on the billing type on
    ''' the account, it attaches either CSG customer statements or ICOMS account statements to
    ''' the same response. Each step runs only when the previous one produced what it needs. A
    ''' missing request, a failed sign-in or a missing account number leaves the later parts
    ''' unset.
    ''' </summary>
    Public Overrides Function GetSignInData(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        ' The EBS provider is created on every call and used only on the CSG and ICOMS
        ' branches.
        Dim providerEBS As New EBSServicesProvider.ProviderManager

        ' Both start as empty strings and stay that way when obj is Nothing. They are read only on
        ' the sign-in path.
        Dim csrUser As String = ""
        Dim csrPassword As String = ""

        Dim customerUserName As String = ""

        ' The single response object this method fills. The sign-in result and, on the billing
        ' branches, the statement results are all attached to it.
        Dim objResponses As New DraviVio.CommonEntities.Library.EntityMemberServices.GetSignInDataResponse
        Try
            ' Declared without New. It is read only after being assigned from obj.
            Dim objRequest As DraviVio.CommonEntities.Library.EntityMemberServices.GetSignInDataRequest
            If Not obj Is Nothing Then
                ' A parameter that is not a GetSignInDataRequest throws on this narrowing, and the
                ' Catch reports it with nothing attached.
                objRequest = obj
                If Not objRequest Is Nothing Then
                    ' The CSR credentials are reused unchanged for the sign-in call.
                    csrUser = objRequest.csrLogin
                    ' The CSR password is taken from the same sign-in request as the CSR login.
                    csrPassword = objRequest.csrPassword
                    ' A fresh AuthenticateMsEx request is built from the sign-in request's
                    ' credentials, so the two request types need not be the same class.
                    Dim authenticateMSExReq As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateMsExRequest
                    ' A placeholder, replaced by the AuthenticateMsEx result.
                    Dim authenticateMSExResp As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateMsExResponse

                    authenticateMSExReq.csrLogin = csrUser
                    authenticateMSExReq.csrPassword = csrPassword
                    ' The customer's login and password pass through unchanged.
                    authenticateMSExReq.Login = objRequest.Login
                    authenticateMSExReq.Password = objRequest.Password
                    ' AuthenticateMsEx catches its own exceptions and returns a response
                    ' object on every path. A failed sign-in therefore arrives here as
                    ' Exception = True on that object, not as a thrown error.
                    authenticateMSExResp = AuthenticateMsEx(authenticateMSExReq)

                    ' Attached before the success check, so every sign-in attempt that gets this
                    ' far is visible to the caller, whatever its outcome.
                    objResponses.MSAuthenticateMsExResponse = authenticateMSExResp
                    ' Billing lookups run only when the sign-in step reported no exception. On
                    ' a failed sign-in the caller still gets the sign-in response with its
                    ' friendly messages inside MSAuthenticateMsExResponse.
                    ' objResponses.Exception itself is not set on that path, so callers must
                    ' look at the inner response.
                    If (Not objResponses.MSAuthenticateMsExResponse.Exception) Then

                        If Not authenticateMSExResp Is Nothing Then
                            ' With no billing type on the account, the response holds only the
                            ' sign-in data.
                            If Not authenticateMSExResp.billingType Is Nothing Then
                                ' The billing type is trimmed and lower-cased before the
                                ' comparisons, so " CSG " and "csg" take the same branch. Any
                                ' value other than "csg" or "icoms" returns the sign-in data
                                ' alone.
                                Dim billingtype As String = authenticateMSExResp.billingType.Trim.ToLower
                                ' On this branch, statements come from GetCustomerStatements,
                                ' optionally filtered by the transferred-accounts lookup.
                                ' EBSGetAccountStatementsAllResponseICOMS is left unset.
                                If billingtype = "csg" Then
                                    If Not objResponses Is Nothing Then
                                        If Not objResponses.MSAuthenticateMsExResponse Is Nothing Then
                                            ' Without an account number, no statement request can
                                            ' be built, so the response carries only the sign-in
                                            ' data.
                                            If Not objResponses.MSAuthenticateMsExResponse.accountNumber Is Nothing Then
                                                ' CSG statements are requested by account number,
                                                ' with an empty conversation id and region.
                                                Dim csgStatementsReq As New DraviVio.CommonEntities.Library.EntityEBSServices.GetCustomerStatementsRequest
                                                ' A placeholder, replaced by the
                                                ' GetCustomerStatements result.
                                                Dim csgStatementsResp As New DraviVio.CommonEntities.Library.EntityEBSServices.GetCustomerStatementsResponse

                                                ' The header object is created first, because the
                                                ' three assignments below write into it.
                                                csgStatementsReq.CsgHeaderInfo = New DraviVio.CommonEntities.Library.EntityEBSServices.CsgHeaderInfo
                                                ' The full account number is the statement account
                                                ' id. Only RoutingArea below is derived from a
                                                ' prefix of it.
                                                csgStatementsReq.AccountId = objResponses.MSAuthenticateMsExResponse.accountNumber
                                                ' The conversation id and region are sent as empty
                                                ' strings rather than Nothing.
                                                csgStatementsReq.CsgHeaderInfo.ConversationId = ""
                                                csgStatementsReq.CsgHeaderInfo.Region = ""
                                                ' RoutingArea is the first six characters of the
                                                ' account number followed by "00". For
                                                ' "123456789012" it is "12345600". An account number
                                                ' shorter than six characters makes Substring throw.
                                                ' The outer Catch then reports that as an error
                                                ' response with the stack trace.
                                                csgStatementsReq.CsgHeaderInfo.RoutingArea = objResponses.MSAuthenticateMsExResponse.accountNumber.Substring(0, 6) & "00"

                                                ' Statements are fetched before the transfer filter
                                                ' is considered. When filtering does not apply, this
                                                ' response is returned as it came back.
                                                csgStatementsResp = providerEBS.GetCustomerStatements(csgStatementsReq)


                                                'GET CUSTOMER STATEMENT PACKAGE
                                                If Not HttpContext.Current.Application("STRIPOUT_TRANSFER_ACCOUNTS_ENABLED") Is Nothing AndAlso _
                                                   HttpContext.Current.Application("STRIPOUT_TRANSFER_ACCOUNTS_ENABLED") = "T" AndAlso _
                                                   Not csgStatementsResp Is Nothing AndAlso _
                                                   Not csgStatementsResp.AccountStatementAllInfo Is Nothing AndAlso _
                                                   csgStatementsResp.AccountStatementAllInfo.Length > 1 Then

                                                    ' Filtering runs only when
                                                    ' STRIPOUT_TRANSFER_ACCOUNTS_ENABLED is exactly "T"
                                                    ' and the statement call returned more than one
                                                    ' package. With zero or one package, a missing flag
                                                    ' or any other flag value, the Else branch below
                                                    ' returns the unfiltered response. The Nothing check
                                                    ' on the setting comes first in the AndAlso chain,
                                                    ' so a missing setting never reaches the string
                                                    ' comparison.
                                                    Dim filteredCsgStatementsResp As New DraviVio.CommonEntities.Library.EntityEBSServices.GetCustomerStatementsResponse
                                                    ' The filtered list starts as a zero-length array.
                                                    ' Its GetUpperBound(0) is -1, so the first ReDim
                                                    ' below makes room for exactly one entry.
                                                    filteredCsgStatementsResp.AccountStatementAllInfo = (New DraviVio.CommonEntities.Library.EntityEBSServices.AccountStatementAllInfo() {})

                                                    ' The request for the transferred-accounts lookup.
                                                    ' It carries only CustomerId, taken from the
                                                    ' statement response.
                                                    Dim csgReq As New DraviVio.CommonEntities.Library.EntityEBSServices.GetDataRequest
                                                    ' A placeholder, replaced by the
                                                    ' GetTransferedAccounts result.
                                                    Dim csgResp As New DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponse

                                                    ' CustomerId is copied only when present. Without
                                                    ' it, the transferred-accounts request goes out with
                                                    ' CustomerId unset, and the filtered response has
                                                    ' none either.
                                                    If Not String.IsNullOrEmpty(csgStatementsResp.CustomerId) Then
                                                        filteredCsgStatementsResp.CustomerId = csgStatementsResp.CustomerId
                                                        csgReq.CustomerId = csgStatementsResp.CustomerId
                                                    End If

                                                    'GET TRANSFERED ACCOUNTS
                                                    csgResp = providerEBS.GetTransferedAccounts(csgReq)
                                                    ' Transferred account ids are trimmed and blank ones
                                                    ' dropped. Together with the Trim on each
                                                    ' statement's AccountId, this means padding in
                                                    ' either list does not prevent a match. The
                                                    ' comparison in Contains is still case-sensitive.
                                                    Dim transferedCsgResp As New List(Of String)
                                                    ' A Nothing lookup result, or a Nothing list inside
                                                    ' it, is treated the same as an empty list of
                                                    ' transferred accounts.
                                                    If Not csgResp Is Nothing AndAlso Not csgResp.TransferedAccounts Is Nothing Then
                                                        ' Each returned id is examined in the service's
                                                        ' order. Duplicates are kept, which does not change
                                                        ' the outcome of Contains.
                                                        For Each transferedAccount As String In csgResp.TransferedAccounts
                                                            If Not String.IsNullOrEmpty(transferedAccount) Then
                                                                ' An id of only spaces passes the IsNullOrEmpty test
                                                                ' and is added here as an empty string after Trim.
                                                                ' Worked case: " 222" and "333 " become "222" and
                                                                ' "333".
                                                                transferedCsgResp.Add((transferedAccount.Trim))
                                                            End If
                                                        Next
                                                    End If

                                                    'GET TRANSFERED CUSTOMER STATEMENTS
                                                    If Not transferedCsgResp Is Nothing AndAlso transferedCsgResp.Count > 0 Then
                                                        ' Only statement packages whose trimmed AccountId
                                                        ' appears in the transferred list are appended, in
                                                        ' their original order. Packages with no AccountId
                                                        ' are never kept. If the transferred list comes back
                                                        ' empty, nothing is appended and the response
                                                        ' carries a zero-length statement array.
                                                        For Each csgStmtPkg As DraviVio.CommonEntities.Library.EntityEBSServices.AccountStatementAllInfo In csgStatementsResp.AccountStatementAllInfo
                                                            ' Worked case: statements for accounts "111", "222"
                                                            ' and "333" with transferred ids "222" and "333"
                                                            ' keep the "222" and "333" packages, in that order,
                                                            ' and drop "111".
                                                            If Not csgStmtPkg Is Nothing AndAlso Not csgStmtPkg.AccountId Is Nothing AndAlso transferedCsgResp.Contains(csgStmtPkg.AccountId.Trim) Then
                                                                ' With refers to the filtered response, so the ReDim
                                                                ' inside grows its statement array.
                                                                With filteredCsgStatementsResp
                                                                    ' Grows the array by one slot per match and keeps
                                                                    ' the earlier entries. After two matches the upper
                                                                    ' bound is 1 and the array holds two packages.
                                                                    ReDim Preserve .AccountStatementAllInfo(filteredCsgStatementsResp.AccountStatementAllInfo.GetUpperBound(0) + 1)
                                                                End With
                                                                ' The matching package goes into the new last slot,
                                                                ' at the upper bound just raised.
                                                                filteredCsgStatementsResp.AccountStatementAllInfo(filteredCsgStatementsResp.AccountStatementAllInfo.GetUpperBound(0)) = csgStmtPkg
                                                            Else
                                                            End If
                                                        Next
                                                    End If


                                                    ' This replaces the unfiltered statements.
                                                    ' CustomerId and the kept packages are the only
                                                    ' parts of csgStatementsResp carried over.
                                                    objResponses.EAICustomerStatementsResponse = filteredCsgStatementsResp
                                                Else
                                                    ' With the flag off, or with one package or none,
                                                    ' the statement response from GetCustomerStatements
                                                    ' is attached unchanged.
                                                    objResponses.EAICustomerStatementsResponse = csgStatementsResp
                                                End If

                                            End If
                                        End If
                                    End If
                                Else
                                    ' The billing type is already trimmed and lower-cased, so
                                    ' "ICOMS" and " icoms " both reach this branch. Here
                                    ' EAICustomerStatementsResponse is left unset.
                                    If billingtype = "icoms" Then

                                        If Not objResponses Is Nothing Then
                                            If Not objResponses.MSAuthenticateMsExResponse Is Nothing Then
                                                If Not objResponses.MSAuthenticateMsExResponse.accountNumber Is Nothing Then
                                                    ' The header for the statements request. Only SiteId
                                                    ' is set on it by this method.
                                                    Dim icomsReqHeader As New DraviVio.CommonEntities.Library.EntityEBSServices.IcomsHeaderInfo
                                                    ' VB's Left returns the whole string when it is
                                                    ' shorter than three characters, so this line does
                                                    ' not throw. The prefix it yields selects the ICOMS
                                                    ' site below.
                                                    Dim icomsAccountNumber As String = Left(objResponses.MSAuthenticateMsExResponse.accountNumber, 3)

                                                    ' Prefixes "100" through "600" select sites IC1
                                                    ' through IC6, in that order.
                                                    Select Case icomsAccountNumber
                                                        ' Any other prefix, such as "700", or an account
                                                        ' number too short to give a three-character prefix,
                                                        ' matches no Case. SiteId then keeps the value
                                                        ' IcomsHeaderInfo is constructed with, and the
                                                        ' request still goes out.
                                                        Case "100"
                                                            icomsReqHeader.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.IC1
                                                        Case "200"
                                                            icomsReqHeader.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.IC2
                                                        Case "300"
                                                            icomsReqHeader.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.IC3
                                                        Case "400"
                                                            icomsReqHeader.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.IC4
                                                        Case "500"
                                                            icomsReqHeader.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.IC5
                                                        Case "600"
                                                            icomsReqHeader.SiteId = DraviVio.CommonEntities.Library.EntityEBSServices.SiteId.IC6
                                                    End Select

                                                    ' The nine characters after the three-character site
                                                    ' prefix form the ICOMS account number. For
                                                    ' "100123456789" the prefix is "100" and the account
                                                    ' is "123456789". An account number shorter than
                                                    ' twelve characters makes Substring throw. The outer
                                                    ' Catch reports that as an error response.
                                                    Dim accountNumber As String = objResponses.MSAuthenticateMsExResponse.accountNumber.Substring(3, 9)

                                                    ' The request is built from the header and the
                                                    ' nine-character account number, in that order.
                                                    Dim icomsReq As New DraviVio.CommonEntities.Library.EntityEBSServices.GetAccountStatementsAllRequestICOMS(icomsReqHeader, accountNumber)

                                                    ' A failure in this call throws into the outer
                                                    ' Catch. MSAuthenticateMsExResponse is already
                                                    ' attached to objResponses by then.
                                                    Dim icomsResp As DraviVio.CommonEntities.Library.EntityEBSServices.GetAccountStatementsAllResponseICOMS = providerEBS.GetAccountsFromICOMS(icomsReq)

                                                    ' The ICOMS response is stored without inspecting
                                                    ' its status, so the caller must check it.
                                                    objResponses.EBSGetAccountStatementsAllResponseICOMS = icomsResp
                                                End If
                                            End If

                                        End If

                                    End If

                                End If

                            End If
                        End If
                    End If
                End If
            End If
            ' Returned on every path that does not throw, with whichever parts the steps above
            ' managed to attach.
            Return objResponses
        Catch ex As Exception
            ' When the throw comes from a billing step, MSAuthenticateMsExResponse is already
            ' attached. The caller then gets the sign-in data together with Exception = True on
            ' the outer response.
            objResponses.Exception = True
            objResponses.ExceptionMessage = ex.Message
            objResponses.ExceptionStackTrace = ex.StackTrace
            Return objResponses
        Finally
        End Try
    End Function



    ''' <summary>
    ''' Changes the web space password. Here the customer's own login and password are
    ''' forwarded, not CSR credentials.
    ''' </summary>
    Public Overrides Function ChangeWebSpacePassword(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults



        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.ChangeWebSpacePasswordRequest
        ' The same UpdateWebspaceInfo shape as RemoveWebspace, but here its login and password
        ' come from the request's customer fields.
        Dim objParameters As New WSMemberServices.UpdateWebspaceInfo
        Dim objTempResponse As New WSMemberServices.WSResult
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.TheCommonResponse
        Try

            If Not obj Is Nothing Then
                ' A parameter that is not a ChangeWebSpacePasswordRequest throws on this
                ' narrowing, and the Catch reports it.
                objRequest = obj
                If Not objRequest.accountId Is Nothing Then
                    objParameters.accountId = objRequest.accountId
                End If
                If Not objRequest.login Is Nothing Then
                    ' login and password go into the same proxy fields that RemoveWebspace fills
                    ' from CSRlogin and CSRpassword.
                    objParameters.login = objRequest.login
                End If
                If Not objRequest.password Is Nothing Then
                    objParameters.password = objRequest.password
                End If
                If Not objRequest.provisionId Is Nothing Then
                    objParameters.provisionId = objRequest.provisionId
                End If
                If Not objRequest.webspaceLogin Is Nothing Then
                    objParameters.webspaceLogin = objRequest.webspaceLogin
                End If
                If Not objRequest.webspacePassword Is Nothing Then
                    objParameters.webspacePassword = objRequest.webspacePassword
                End If
            End If

            ' A Nothing parameter still reaches the service, with an empty UpdateWebspaceInfo.
            objTempResponse = MemberServicesWS.changeWebspacePassword(objParameters)
            ' The status is mapped by GetTheCommonResponse, and its object replaces objResponse.
            objResponse = GetTheCommonResponse(objTempResponse)
            Return objResponse
        Catch ex As Exception
            ' Reached for a cast failure, a missing request context or a failed service call.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally

        End Try


    End Function

    ''' <summary>
    ''' Signs in with a login id plus a security question and answer instead of a password, and
    ''' returns a profile summary.
    ''' </summary>
    Public Overrides Function AuthenticateLoginSecretQA(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateLoginSecretQARequest
        ' Constructed here rather than left Nothing, which is why a Nothing obj still flows
        ' through the copy below.
        Dim objTempResponse As New WSMemberServices.CustomerSummaryInfo
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.AuthenticateLoginSecretQAResponse
        Try
            ' A Nothing obj skips the service call. A parameter of another type throws here
            ' and is reported by the Catch.
            objRequest = obj
            ' Only a non-Nothing request calls the service. A Nothing obj skips this call
            ' entirely.
            If Not objRequest Is Nothing Then
                ' The service receives the login id, the question, the answer and then the CSR
                ' login and password, in that order.
                objTempResponse = MemberServicesWS.authenticateMsQA(objRequest.LoginID, objRequest.SecurityQuestion, objRequest.SecurityAnswer, objRequest.csrLogin, objRequest.csrPassword)
            End If

            ' When no call was made, objTempResponse is still the freshly constructed
            ' CustomerSummaryInfo. Its default values are copied, and with no status,
            ' Exception stays unset.
            If Not objTempResponse Is Nothing Then
                If Not objTempResponse.accountNumber Is Nothing Then objResponse.accountNumber = objTempResponse.accountNumber
                ' From here on, fields are copied without a Nothing check, so a Nothing from the
                ' service replaces the response's default.
                objResponse.accountType = objTempResponse.accountType
                objResponse.address1 = objTempResponse.address1
                objResponse.address2 = objTempResponse.address2
                objResponse.city = objTempResponse.city
                ' The summary carries no company field, so company is always an empty string
                ' here.
                objResponse.company = String.Empty
                objResponse.firstName = objTempResponse.firstName
                objResponse.lastName = objTempResponse.lastName
                objResponse.phoneNumber = objTempResponse.phoneNumber
                ' The service's state field becomes StateInitials, as in AuthenticateMsEx.
                objResponse.StateInitials = objTempResponse.state
                objResponse.zipCode = objTempResponse.zipCode
                If Not objTempResponse.status Is Nothing Then
                    ' The same case-insensitive status rule as GetTheCommonResponse.
                    Select Case objTempResponse.status.ToUpper
                        Case "SUCCESS"
                            objResponse.Exception = False
                        Case Else
                            Dim objMapping As New ErrorMappingProvider.ProviderManager
                            objResponse.DraviVio_Friendly_Messages = objMapping.GetErrorMessageList("MEMBERSERVICES", objTempResponse.errorCodes, objTempResponse.errorText)
                            objResponse.Exception = True
                            objResponse.ExceptionMessage = objTempResponse.errorText
                    End Select
                End If
            End If
            ' Returned with the profile summary and status mapping on one object.
            Return objResponse
        Catch ex As Exception
            ' Fields copied before a failure stay on the response next to Exception = True.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
            Return objResponse
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Passes the request straight to the OSS client and returns its result unchanged, Nothing
    ''' included. Only an exception produces a fresh response carrying the error details.
    ''' </summary>
    Public Overrides Function GetOSSAuthString(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        ' Starts as Nothing so the Catch can tell whether any response object exists yet.
        Dim thResponse As DraviVio.CommonEntities.Library.EntityMemberServices.GetEncryptStringResponse = Nothing
        Try
            ' A parameter of another type throws InvalidCastException, and the Catch reports
            ' it.
            thResponse = OSSApiWS.GetEncryptString(CType(obj, DraviVio.CommonEntities.Library.EntityMemberServices.GetEncryptStringRequest))
        Catch ex As Exception
            ' The Try holds only the assignment, so when the Catch runs, thResponse is still
            ' Nothing and a new response is created here.
            If IsNothing(thResponse) Then
                thResponse = New DraviVio.CommonEntities.Library.EntityMemberServices.GetEncryptStringResponse
            End If
            thResponse.Exception = True
            thResponse.ExceptionMessage = ex.Message
            thResponse.ExceptionStackTrace = ex.StackTrace
        End Try
        ' On success this is exactly what the OSS client returned, with whatever Exception value
        ' that object carries.
        Return thResponse
    End Function


    ''' <summary>
    ''' Looks up a customer's login through the OSS client. It reads the username, security
    ''' question and answer from the returned XML.
    ''' </summary>
    Public Overrides Function GetLoginID(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetLoginRequest
        ' Constructed before the Try and never set to Nothing in this method, so both Catch blocks
        ' write onto this object.
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetLoginResponse
        Try
            ' CType of Nothing is Nothing, so a missing request returns an empty response with
            ' Exception unset. The same holds when the client returns no document.
            objRequest = CType(obj, DraviVio.CommonEntities.Library.EntityMemberServices.GetLoginRequest)
            ' A Nothing request skips the client call, and the response goes back with nothing
            ' set.
            If Not objRequest Is Nothing Then
                ' The OSS client returns a parsed document. A transport or certificate failure
                ' throws here into the outer Catch.
                Dim objLoginResponse As XmlDocument = OSSApiWS.GetLoginIDResponseXMLdoc(objRequest)
                If Not objLoginResponse Is Nothing Then
                    Try
                        ' GetElementsByTagName matches the qualified name, so these lookups
                        ' depend on the service using the "th" prefix. The same elements under
                        ' another prefix are not found. A missing element yields an empty
                        ' list, not Nothing.
                        Dim nodeLogin As XmlNodeList = objLoginResponse.GetElementsByTagName("th:returnString")
                        If Not nodeLogin Is Nothing Then
                            ' Only the first returnString element counts.
                            Dim nodeReturnString As XmlNode = objLoginResponse.GetElementsByTagName("th:returnString").Item(0)
                            If nodeReturnString IsNot Nothing Then
                                ' The comparison ignores case. An element without text has no
                                ' FirstChild, so reading Value throws, and the inner Catch
                                ' reports it as a parse failure.
                                If nodeReturnString.FirstChild.Value.ToString.ToUpper = "SUCCESS" Then
                                    Dim nodeTestLogin As XmlNodeList = objLoginResponse.GetElementsByTagName("th:username")
                                    ' With no username element, this branch sets nothing and
                                    ' Exception stays unset, so the caller gets an empty UserName
                                    ' without an error flag.
                                    If nodeTestLogin.Count > 0 Then
                                        Dim nodeLoginID As XmlNode = objLoginResponse.GetElementsByTagName("th:username").Item(0)
                                        If nodeLoginID IsNot Nothing Then
                                            ' An empty username element has no FirstChild, so this
                                            ' line throws into the inner Catch before any field is
                                            ' set.
                                            objResponse.UserName = nodeLoginID.FirstChild.Value.ToString
                                        End If
                                        ' The question is read only when a username element
                                        ' exists, and the answer only when a question exists.
                                        Dim nodeLoginSQ As XmlNodeList = objLoginResponse.GetElementsByTagName("th:secQuestion")
                                        If nodeLoginSQ.Count > 0 Then
                                            Dim nodeSecurityQuestion As XmlNode = objLoginResponse.GetElementsByTagName("th:secQuestion").Item(0)
                                            If nodeSecurityQuestion IsNot Nothing Then
                                                ' UserName is already set when this runs. If the
                                                ' question element is empty and this throws, the
                                                ' inner Catch marks the error, and UserName keeps
                                                ' its value.
                                                objResponse.SecretQuestion = nodeSecurityQuestion.FirstChild.Value.ToString
                                                Dim nodeLoginSA As XmlNodeList = objLoginResponse.GetElementsByTagName("th:secAnswer")
                                                If nodeLoginSA.Count > 0 Then
                                                    Dim nodeSecretAnswer As XmlNode = objLoginResponse.GetElementsByTagName("th:secAnswer").Item(0)
                                                    ' Count above zero guarantees Item(0) exists. If
                                                    ' secAnswer is empty, UserName and SecretQuestion
                                                    ' are already set when this throws, and both stay on
                                                    ' the response.
                                                    objResponse.SecretAnswer = nodeSecretAnswer.FirstChild.Value.ToString
                                                End If
                                            End If
                                        End If
                                    End If
                                Else
                                    ' The raw returnString text becomes ExceptionMessage. The
                                    ' user sees a fixed message instead of a mapped one.
                                    objResponse.Exception = True
                                    ' For a returnString of "FAILED", ExceptionMessage becomes
                                    ' "FAILED", and the friendly messages carry the fixed text set
                                    ' below.
                                    objResponse.ExceptionMessage = nodeReturnString.FirstChild.Value.ToString
                                    Dim objMapping As New ErrorMappingProvider.ProviderManager
                                    objResponse.DraviVio_Friendly_Messages = "Sorry, we're unable to retrieve your username at this time."
                                End If
                            Else
                                ' A document without any returnString element counts as an
                                ' invalid response.
                                objResponse.Exception = True
                                ' ExceptionStackTrace is not set on this path, since no exception
                                ' is involved.
                                objResponse.ExceptionMessage = "No valid response received from web service layer"
                                objResponse.DraviVio_Friendly_Messages = "Sorry, we're unable to retrieve your username at this time."
                            End If
                        End If
                    Catch xmlex As Exception
                        ' Any failure while reading the document ends here, including a
                        ' missing text node. The original exception is not attached.
                        objResponse.Exception = True
                        ' The fixed text replaces the exception's own message. ExceptionStackTrace
                        ' is not set on this path either.
                        objResponse.ExceptionMessage = "Unable to parse the XML doc response for GetLogin"
                        objResponse.DraviVio_Friendly_Messages = "Sorry, we're unable to retrieve your username at this time."
                    End Try
                End If
            End If
        Catch ex As Exception
            ' Failures outside the XML reading, such as a bad cast or a failed client call,
            ' keep the fields already set and add the exception details.
            If IsNothing(objResponse) Then
                objResponse = New DraviVio.CommonEntities.Library.EntityMemberServices.GetLoginResponse
            End If
            ' The exception details are added to the response already built above, so a caller
            ' reads the error from the same three fields as on every other failure path.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
        End Try
        ' Returned on every path. Exception unset means either a successful read or a call that
        ' produced no document.
        Return objResponse
    End Function

    ''' <summary>
    ''' Same parsing and error handling as GetLoginID; only the OSS client call differs.
    ''' </summary>
    Public Overrides Function GetLoginIDByUserName(ByVal obj As DraviVio.CommonEntities.Library.IProviderParameters) As DraviVio.CommonEntities.Library.IProviderResults
        Dim objRequest As New DraviVio.CommonEntities.Library.EntityMemberServices.GetLoginRequest
        Dim objResponse As New DraviVio.CommonEntities.Library.EntityMemberServices.GetLoginResponse
        Try
            ' A parameter of another type throws here into the outer Catch. Nothing stays Nothing
            ' and skips the client call.
            objRequest = CType(obj, DraviVio.CommonEntities.Library.EntityMemberServices.GetLoginRequest)
            If Not objRequest Is Nothing Then
                ' A Nothing document skips the parsing and returns an empty response with
                ' Exception unset.
                Dim objLoginResponse As XmlDocument = OSSApiWS.GetLoginIDByUserNameResponseXMLdoc(objRequest)
                If Not objLoginResponse Is Nothing Then
                    Try
                        Dim nodeLogin As XmlNodeList = objLoginResponse.GetElementsByTagName("th:returnString")
                        If Not nodeLogin Is Nothing Then
                            ' Item(0) on an empty list returns Nothing, which sends the document
                            ' to the "no valid response" branch.
                            Dim nodeReturnString As XmlNode = objLoginResponse.GetElementsByTagName("th:returnString").Item(0)
                            If nodeReturnString IsNot Nothing Then
                                ' The comparison ignores case. An empty returnString element has
                                ' no FirstChild, so this throws into the inner Catch.
                                If nodeReturnString.FirstChild.Value.ToString.ToUpper = "SUCCESS" Then
                                    Dim nodeTestLogin As XmlNodeList = objLoginResponse.GetElementsByTagName("th:username")
                                    If nodeTestLogin.Count > 0 Then
                                        Dim nodeLoginID As XmlNode = objLoginResponse.GetElementsByTagName("th:username").Item(0)
                                        If nodeLoginID IsNot Nothing Then
                                            ' An empty username element throws here into the inner
                                            ' Catch before any field is set.
                                            objResponse.UserName = nodeLoginID.FirstChild.Value.ToString
                                        End If
                                        Dim nodeLoginSQ As XmlNodeList = objLoginResponse.GetElementsByTagName("th:secQuestion")
                                        If nodeLoginSQ.Count > 0 Then
                                            Dim nodeSecurityQuestion As XmlNode = objLoginResponse.GetElementsByTagName("th:secQuestion").Item(0)
                                            If nodeSecurityQuestion IsNot Nothing Then
                                                objResponse.SecretQuestion = nodeSecurityQuestion.FirstChild.Value.ToString
                                                Dim nodeLoginSA As XmlNodeList = objLoginResponse.GetElementsByTagName("th:secAnswer")
                                                If nodeLoginSA.Count > 0 Then
                                                    Dim nodeSecretAnswer As XmlNode = objLoginResponse.GetElementsByTagName("th:secAnswer").Item(0)
                                                    ' UserName and SecretQuestion are already set when
                                                    ' this line runs, and they stay on the response if
                                                    ' it throws.
                                                    objResponse.SecretAnswer = nodeSecretAnswer.FirstChild.Value.ToString
                                                End If
                                            End If
                                        End If
                                    End If
                                Else
                                    objResponse.Exception = True
                                    ' The raw returnString text becomes ExceptionMessage, and the
                                    ' friendly messages get the fixed text below.
                                    objResponse.ExceptionMessage = nodeReturnString.FirstChild.Value.ToString
                                    Dim objMapping As New ErrorMappingProvider.ProviderManager
                                    objResponse.DraviVio_Friendly_Messages = "Sorry, we're unable to retrieve your username at this time."
                                End If
                            Else
                                objResponse.Exception = True
                                ' A document without any returnString element counts as an invalid
                                ' response, with no stack trace.
                                objResponse.ExceptionMessage = "No valid response received from web service layer"
                                objResponse.DraviVio_Friendly_Messages = "Sorry, we're unable to retrieve your username at this time."
                            End If
                        End If
                    Catch xmlex As Exception
                        objResponse.Exception = True
                        ' Any failure while reading the document ends here, and the exception
                        ' itself is not attached.
                        objResponse.ExceptionMessage = "Unable to parse the XML doc response for GetLogin"
                        objResponse.DraviVio_Friendly_Messages = "Sorry, we're unable to retrieve your username at this time."
                    End Try
                End If
            End If
        Catch ex As Exception
            If IsNothing(objResponse) Then
                objResponse = New DraviVio.CommonEntities.Library.EntityMemberServices.GetLoginResponse
            End If
            ' Failures outside the XML reading, such as a bad cast or a failed client call, get
            ' the exception details here.
            objResponse.Exception = True
            objResponse.ExceptionMessage = ex.Message
            objResponse.ExceptionStackTrace = ex.StackTrace
        End Try
        ' Returned on every path. Exception unset means either a successful read or a call that
        ' produced no document.
        Return objResponse
    End Function


End Class
