' Implements three ProviderManager overrides that each call a SOAP web service and convert its
' reply into the library's entity types. The first maps a house or name-and-phone criteria object
' into the service proxy's types, calls the customer order criteria service, and deep-copies the
' nested house, resident, receivable and order arrays back. The other two send a stored-procedure
' request through a generic data service proxy, parse the XML payload into a DataSet, and copy
' single columns into arrays. Each method builds its proxy from application settings of
' HttpContext.Current (URL, authentication flag, user, password) and stores the proxy and
' credentials in class-level fields. None of them rethrows: any failure comes back as the results
' object with Exception, ExceptionMessage and ExceptionStackTrace set.
Imports System.IO
Imports System.Net
Imports System.Web
Imports System.Xml

Imports DraviVio.CommonEntities
Imports DraviVio.CommonEntities.Library

Partial Public Class ProviderManager
    Inherits IEBSServicesProvider
#Region "Properties"
#End Region
#Region "Methods"

#Region "Denormalized"
    ''' <summary>
    ''' Builds the result in three phases: map the caller's criteria into the proxy request,
    ''' configure and call the customer order criteria service, then copy the returned object graph
    ''' field by field. The IProviderParameters argument is implicitly converted to the library
    ''' GetCustomerOrderCriteriaRequest, so any other parameter type fails inside the Try and comes
    ''' back as an exception result.
    ''' </summary>
    Public Overrides Function GetCustomerOrderCriteria(obj As IProviderParameters) As IProviderResults
        Dim request1 As New EBSServicesProvider.WS_CustomerOrderCriteria.GetCustomerOrderCriteriaRequest()
        Dim response1 As EBSServicesProvider.WS_CustomerOrderCriteria.GetCustomerOrderCriteriaResponse = New EBSServicesProvider.WS_CustomerOrderCriteria.GetCustomerOrderCriteriaResponse()
        ' request1 and response1 are proxy types and results is the library type handed back;
        ' results is created before the Try so the Catch block always has an object to flag.
        Dim results As Library.EntityEBSServices.GetCustomerOrderCriteriaResponse = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponse()
        Try
#Region "Assign Parameters"
            Dim request As Library.EntityEBSServices.GetCustomerOrderCriteriaRequest = obj
            ' Criteria is allocated even when request is Nothing, so the proxy request never
            ' carries a null Criteria; its Item is filled only when request is present.
            request1.Criteria = New EBSServicesProvider.WS_CustomerOrderCriteria.CustomerOrderCriteria()
            If Not request Is Nothing Then
                ' Item starts as a bare Object and is replaced only when the request type is House
                ' or NameAndPhone and the matching criteria object is present; otherwise the plain
                ' Object is what gets sent.
                request1.Criteria.Item = New Object()
                ' RequestType decides which concrete criteria class Item is expected to hold;
                ' request.Criteria itself is not tested for Nothing, so a missing Criteria raises
                ' here and ends in the Catch.
                Select Case request.Criteria.RequestType
                    Case Library.EntityEBSServices.CustomerOrderCriteriaRequestTYpe.House
                        Dim crit As New Library.EntityEBSServices.CustomerOrderCriteriaHouse
                        ' Item replaces the instance created above and is converted to the house
                        ' criteria type; an Item of another type throws an invalid cast that the
                        ' Catch turns into an exception result.
                        crit = request.Criteria.Item
                        If Not crit Is Nothing Then
                            Dim critm As New EBSServicesProvider.WS_CustomerOrderCriteria.CustomerOrderCriteriaHouse
                            critm.AccountID = crit.AccountID
                            critm.EntityID = crit.EntityID
                            critm.HouseRef = crit.HouseRef
                            ' The library and proxy enums are distinct types, so each member is
                            ' mapped by name; a status outside All, Current and Previous leaves
                            ' critm.OccupantStatus at the enum's default.
                            Select Case crit.OccupantStatus
                                Case Library.EntityEBSServices.CustomerOrderCriteriaHouseOccupantStatus.All
                                    critm.OccupantStatus = EBSServicesProvider.WS_CustomerOrderCriteria.CustomerOrderCriteriaHouseOccupantStatus.All
                                Case Library.EntityEBSServices.CustomerOrderCriteriaHouseOccupantStatus.Current
                                    critm.OccupantStatus = EBSServicesProvider.WS_CustomerOrderCriteria.CustomerOrderCriteriaHouseOccupantStatus.Current
                                Case Library.EntityEBSServices.CustomerOrderCriteriaHouseOccupantStatus.Previous
                                    critm.OccupantStatus = EBSServicesProvider.WS_CustomerOrderCriteria.CustomerOrderCriteriaHouseOccupantStatus.Previous
                            End Select
                            request1.Criteria.Item = critm
                        End If
                    Case Library.EntityEBSServices.CustomerOrderCriteriaRequestTYpe.NameAndPhone
                        Dim crit As New Library.EntityEBSServices.CustomerOrderCriteriaNameAndPhone
                        ' Same conversion rule as the house branch: a wrong Item type throws, and
                        ' a Nothing Item leaves the bare Object in place.
                        crit = request.Criteria.Item
                        If Not crit Is Nothing Then
                            Dim critm As New EBSServicesProvider.WS_CustomerOrderCriteria.CustomerOrderCriteriaNameAndPhone
                            critm.FirstName = crit.FirstName
                            critm.LastName = crit.LastName
                            critm.PhoneNumber = crit.PhoneNumber
                            request1.Criteria.Item = critm
                        End If
                End Select
            End If
            ' Every endpoint setting comes from application state of the current ASP.NET request;
            ' outside a request HttpContext.Current is Nothing and the first Application lookup
            ' throws into the Catch.
            Dim CurrentContext As System.Web.HttpContext = System.Web.HttpContext.Current
            ' A new proxy is created on every call and stored in the class-level field, replacing
            ' whatever proxy it held before.
            wsCustomerOrderCriteria = New EBSServicesProvider.WS_CustomerOrderCriteria.CustomerOrderServicePort()
            ' Passing the setting through System.Uri validates it: a missing (Nothing) or
            ' malformed URL throws here, and AbsoluteUri supplies the normalized form given to the
            ' proxy.
            Dim Uri As Uri = New System.Uri(CType(CurrentContext.Application("EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE.URL"), System.String))
            wsCustomerOrderCriteria.Url = Uri.AbsoluteUri
            wsCustomerOrderCriteria.PreAuthenticate = True
            ' A missing AUTHENTICATIONREQUIRED entry converts to False, so the service is called
            ' without explicit credentials.
            If CType(CurrentContext.Application("EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE.AUTHENTICATIONREQUIRED"), System.Boolean) Then
                wsCustomerOrderCriteria.UseDefaultCredentials = False
                ' USER and PASSWORD entries must exist when authentication is required; ToString
                ' on a missing entry throws, and the Catch reports it.
                Dim myCred As NetworkCredential = New NetworkCredential(CurrentContext.Application("EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE.USER").ToString(), CurrentContext.Application("EBSSERVICESPROVIDER_CUSTOMERORDERCRITERIAWEBSERVICE.PASSWORD").ToString())
                ' For a NetworkCredential, GetCredential returns that same credential for any URI
                ' and scheme, so this passes the configured user name and password on; it is also
                ' kept in the class-level Credentials member.
                Credentials = myCred.GetCredential(Uri, "Basic")
                wsCustomerOrderCriteria.Credentials = Credentials
            End If
#End Region
#Region "Execute Request"
            ' Synchronous call; transport, authentication and SOAP faults throw and are reported
            ' through the Catch.
            response1 = wsCustomerOrderCriteria.GetCustomerOrderCriteria(request1)
#End Region
#Region "Assign Response"
            ' A null response and a null Result are both treated as no data, so on the success
            ' path results.Result is always filled.
            If response1 Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            If response1.Result Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            If Not response1 Is Nothing Then
                If Not response1.House Is Nothing Then
                    ' i walks houses, j walks either LOB entries or residents, and k walks either
                    ' receivables or orders of the current resident; reusing j and k works because
                    ' each inner loop completes before the next one starts.
                    Dim i, j, k As Integer
                    results.House = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouse() {}
                    ' ReDim to the source upper bound gives the same length: a reply with 3 houses
                    ' has upper bound 2, so 3 slots indexed 0 to 2; an empty source array has
                    ' upper bound -1, giving a zero-length array and no iterations.
                    ReDim results.House(response1.House.GetUpperBound(0))
                    For i = 0 To response1.House.GetUpperBound(0)
                        ' Each slot gets a new library object and only scalar fields are copied
                        ' across, so no proxy object ends up inside results.
                        results.House(i) = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouse()
                        results.House(i).AddressLine1 = response1.House(i).AddressLine1
                        results.House(i).AddressLine2 = response1.House(i).AddressLine2
                        results.House(i).Agent = response1.House(i).Agent
                        results.House(i).BillingSystem = response1.House(i).BillingSystem
                        results.House(i).City = response1.House(i).City
                        results.House(i).Company = response1.House(i).Company
                        results.House(i).Division = response1.House(i).Division
                        results.House(i).HouseRef = response1.House(i).HouseRef
                        ' Nested arrays are optional in the reply: when the source array is
                        ' Nothing the target stays Nothing rather than becoming empty, so callers
                        ' must handle both Nothing and zero-length arrays.
                        If Not response1.House(i).LOB Is Nothing Then
                            results.House(i).LOB = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseLOB() {}
                            ReDim results.House(i).LOB(response1.House(i).LOB.GetUpperBound(0))
                            For j = 0 To response1.House(i).LOB.GetUpperBound(0)
                                results.House(i).LOB(j) = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseLOB()
                                results.House(i).LOB(j).Code = response1.House(i).LOB(j).Code
                                results.House(i).LOB(j).Description = response1.House(i).LOB(j).Description
                                results.House(i).LOB(j).Status = response1.House(i).LOB(j).Status
                            Next
                        End If
                        results.House(i).Principle = response1.House(i).Principle
                        If Not response1.House(i).Resident Is Nothing Then
                            results.House(i).Resident = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseResident() {}
                            ReDim results.House(i).Resident(response1.House(i).Resident.GetUpperBound(0))
                            For j = 0 To response1.House(i).Resident.GetUpperBound(0)
                                results.House(i).Resident(j) = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseResident()
                                results.House(i).Resident(j).AccountID = response1.House(i).Resident(j).AccountID
                                ' Receivables use the same null-preserving copy; the member name
                                ' is spelled identically on both sides and must stay that way for
                                ' the copy to compile.
                                If Not response1.House(i).Resident(j).AccountsRecievable Is Nothing Then
                                    results.House(i).Resident(j).AccountsRecievable = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievable() {}
                                    ReDim results.House(i).Resident(j).AccountsRecievable(response1.House(i).Resident(j).AccountsRecievable.GetUpperBound(0))
                                    For k = 0 To response1.House(i).Resident(j).AccountsRecievable.GetUpperBound(0)
                                        results.House(i).Resident(j).AccountsRecievable(k) = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievable()
                                        results.House(i).Resident(j).AccountsRecievable(k).CurrentBalance = response1.House(i).Resident(j).AccountsRecievable(k).CurrentBalance
                                        ' A receivable without Delinquency leaves the target
                                        ' Delinquency as Nothing; CurrentBalance and Statement are
                                        ' still copied.
                                        If Not response1.House(i).Resident(j).AccountsRecievable(k).Delinquency Is Nothing Then
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseResidentAccountsRecievableDelinquency()
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.Amount = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.Amount
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.NinetyDays = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.NinetyDays
                                            ' Each aging amount is copied together with its
                                            ' Specified flag so the caller can still tell whether
                                            ' the service supplied that bucket; copying only the
                                            ' amount would make a zero indistinguishable from an
                                            ' absent value.
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.NinetyDaysSpecified = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.NinetyDaysSpecified
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.OneHundredFiftyDays = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.OneHundredFiftyDays
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.OneHundredFiftyDaysSpecified = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.OneHundredFiftyDaysSpecified
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.OneHundredTwentyDays = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.OneHundredTwentyDays
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.OneHundredTwentyDaysSpecified = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.OneHundredTwentyDaysSpecified
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.SixtyDays = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.SixtyDays
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.SixtyDaysSpecified = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.SixtyDaysSpecified
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.StartDate = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.StartDate
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.Status = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.Status
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.ThirtyDays = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.ThirtyDays
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.ThirtyDaysSpecified = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.ThirtyDaysSpecified
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.WriteOffBalance = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.WriteOffBalance
                                            results.House(i).Resident(j).AccountsRecievable(k).Delinquency.WriteOffBalanceSpecified = response1.House(i).Resident(j).AccountsRecievable(k).Delinquency.WriteOffBalanceSpecified
                                        End If
                                        results.House(i).Resident(j).AccountsRecievable(k).Statement = response1.House(i).Resident(j).AccountsRecievable(k).Statement
                                    Next
                                End If
                                results.House(i).Resident(j).CurrentResident = response1.House(i).Resident(j).CurrentResident
                                results.House(i).Resident(j).CustomerID = response1.House(i).Resident(j).CustomerID
                                results.House(i).Resident(j).FirstName = response1.House(i).Resident(j).FirstName
                                results.House(i).Resident(j).LastName = response1.House(i).Resident(j).LastName
                                ' Orders follow the same null-preserving copy; k restarts at 0
                                ' here after the receivable loop has finished with it.
                                If Not response1.House(i).Resident(j).Order Is Nothing Then
                                    results.House(i).Resident(j).Order = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseResidentOrder() {}
                                    ReDim results.House(i).Resident(j).Order(response1.House(i).Resident(j).Order.GetUpperBound(0))
                                    For k = 0 To response1.House(i).Resident(j).Order.GetUpperBound(0)
                                        results.House(i).Resident(j).Order(k) = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponseHouseResidentOrder()
                                        results.House(i).Resident(j).Order(k).ID = response1.House(i).Resident(j).Order(k).ID
                                        results.House(i).Resident(j).Order(k).Status = response1.House(i).Resident(j).Order(k).Status
                                        results.House(i).Resident(j).Order(k).Type = response1.House(i).Resident(j).Order(k).Type
                                        results.House(i).Resident(j).Order(k).TypeDescription = response1.House(i).Resident(j).Order(k).TypeDescription
                                    Next
                                End If
                                results.House(i).Resident(j).PhoneNumber = response1.House(i).Resident(j).PhoneNumber
                                results.House(i).Resident(j).SSN = response1.House(i).Resident(j).SSN
                                results.House(i).Resident(j).SubStatus = response1.House(i).Resident(j).SubStatus
                                results.House(i).Resident(j).TypeCode = response1.House(i).Resident(j).TypeCode
                            Next
                        End If
                        results.House(i).Site = response1.House(i).Site
                        results.House(i).State = response1.House(i).State
                        results.House(i).System = response1.House(i).System
                        results.House(i).Zip = response1.House(i).Zip
                        results.House(i).Zip4 = response1.House(i).Zip4
                    Next
                End If
                If Not response1.Result Is Nothing Then
                    ' GetCustomerOrderCriteriaResultObj receives the whole proxy response and its
                    ' return value becomes results.Result; it runs after the houses are copied, so
                    ' if it throws the caller gets House data together with the exception flags.
                    results.Result = GetCustomerOrderCriteriaResultObj(response1)
                End If
            End If
#End Region
            Return results
        Catch ex As Exception
            If results Is Nothing Then
                results = New Library.EntityEBSServices.GetCustomerOrderCriteriaResponse()
            End If
            ' On failure nothing is rethrown: the exception flag, message and stack trace are set
            ' and any data copied before the failure stays in place, so callers must check
            ' Exception before using House or Result.
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
            Return results
        Finally
        End Try
    End Function
#End Region
#Region "Normalized"

    ''' <summary>
    ''' Returns the account IDs produced by a SQL Server stored procedure, run through the generic
    ''' data service for the customer ID in the caller's GetDataRequest, as a string array in
    ''' TransferedAccounts, or an exception result.
    ''' </summary>
    Public Overrides Function GetTransferedAccounts(obj As IProviderParameters) As IProviderResults
        Dim request As New EBSServicesProvider.WS_DataService.GetDataRequest()
        Dim response As EBSServicesProvider.WS_DataService.GetDataResponse = New EBSServicesProvider.WS_DataService.GetDataResponse()
        Dim results As DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponse = New DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponse()
        Try
#Region "Assign Parameters"
            ' Implicit conversion of the parameters to the library GetDataRequest; any other type
            ' throws and is reported by the Catch.
            Dim paramObj As DraviVio.CommonEntities.Library.EntityEBSServices.GetDataRequest = obj
            Dim CurrentContext As System.Web.HttpContext = System.Web.HttpContext.Current
            ' Proxy setup matches the customer order criteria call but uses the
            ' DATASERVICEWEBSERVICE settings and the wsDataService field.
            wsDataService = New EBSServicesProvider.WS_DataService.DataServicePort()
            Dim Uri As Uri = New System.Uri(CType(CurrentContext.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.URL"), System.String))
            wsDataService.Url = Uri.AbsoluteUri
            wsDataService.PreAuthenticate = True
            ' Same rules as above: a missing flag means no explicit credentials, and a missing
            ' user or password throws.
            If CType(CurrentContext.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.AUTHENTICATIONREQUIRED"), System.Boolean) Then
                wsDataService.UseDefaultCredentials = False
                Dim myCred As NetworkCredential = New NetworkCredential(CurrentContext.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.USER").ToString(), CurrentContext.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.PASSWORD").ToString())
                Credentials = myCred.GetCredential(Uri, "Basic")
                wsDataService.Credentials = Credentials
            End If
            request.DatabaseInfo = New WS_DataService.DatabaseInformation()
            ' VB array bounds are upper bounds, so prms(2) has three slots, indices 0 to 2; this
            ' procedure assigns only index 0.
            Dim prms(2) As EBSServicesProvider.WS_DataService.DBParameter
            request.DBParameters = prms
            request.ExecutionType = "Query"
            request.ProcedureName = "uspGetCSGTransferedAccounts"
            request.DatabaseInfo.DataProvider = "SqlServer"
            ' The connection identifier comes from application state and is passed through without
            ' conversion.
            request.DatabaseInfo.ConnectionID = CurrentContext.Application("GetCSGTransferedAccountsConnectionID")
            Dim p As WS_DataService.DBParameter = New WS_DataService.DBParameter()
            ' The name carries the SQL Server @ prefix; the customer ID is sent as its VarChar
            ' value with no size or direction set.
            p.DBName = "@CUSTOMERID"
            p.DBDataType = "VarChar"
            p.DBValue = paramObj.CustomerId
            request.DBParameters(0) = p
#End Region
#Region "Execute Request"
            response = wsDataService.GetData(request)
#End Region
#Region "Assign Response"
            If response Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            If response.Result Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            ' A non-success return code becomes the exception message, so ExceptionMessage holds
            ' the enum member's name.
            If response.Result.ReturnCode <> EBSServicesProvider.WS_DataService.ResultReturnCode.Success Then
                Throw New Exception(response.Result.ReturnCode.ToString())
            End If
            Dim ds As DataSet = New DataSet()
            ' response.Data is an XML string holding the result set; a Nothing Data makes
            ' StringReader throw, which ends in the Catch.
            Dim reader As TextReader = New StringReader(response.Data)
            Dim settings As New XmlReaderSettings()
            ' DTDs are refused and no resolver is set, so the payload cannot expand DTD entities
            ' or load external resources; a payload containing a DTD throws an XmlException
            ' instead of being parsed.
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            ds.ReadXml(XmlReader.Create(reader, settings))
            ' Each table with rows replaces TransferedAccounts with a fresh array, so with several
            ' non-empty tables the last one wins; empty tables leave the earlier value, and with
            ' no rows at all TransferedAccounts is not assigned here.
            For Each dataTbl As DataTable In ds.Tables
                If dataTbl IsNot Nothing AndAlso dataTbl.Rows IsNot Nothing AndAlso dataTbl.Rows.Count > 0 Then
                    Dim transferedAccounts(dataTbl.Rows.Count - 1) As String
                    results.TransferedAccounts = transferedAccounts
                    For i As Integer = 0 To dataTbl.Rows.Count - 1
                        ' Without an ACCOUNTID column the array still has one slot per row but
                        ' every slot stays Nothing, e.g. four rows give four Nothing entries.
                        If dataTbl.Columns.Count > 0 AndAlso dataTbl.Columns.Contains("ACCOUNTID") Then
                            ' The cell value is converted to String on assignment.
                            results.TransferedAccounts(i) = dataTbl.Rows(i)("ACCOUNTID")
                        End If
                    Next
                End If
            Next
#End Region
            Return results
        Catch ex As Exception
            If results Is Nothing Then
                results = New DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponse()
            End If
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
            Return results
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Looks up converted billing accounts for an account number by calling an Oracle stored
    ''' procedure through the same data service, returning one ConvertedBillingAccount per row of
    ''' the tables parsed from the reply.
    ''' </summary>
    Public Overrides Function FindCSGAccountNumber(obj As IProviderParameters) As IProviderResults
        Dim request As New EBSServicesProvider.WS_DataService.GetDataRequest()
        Dim response As EBSServicesProvider.WS_DataService.GetDataResponse = New EBSServicesProvider.WS_DataService.GetDataResponse()
        Dim results As DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponse = New DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponse()
        Try
#Region "Assign Parameters"
            ' Same implicit conversion as above; the lookup key is AccountNumberICOMS rather than
            ' CustomerId.
            Dim paramObj As DraviVio.CommonEntities.Library.EntityEBSServices.GetDataRequest = obj
            Dim CurrentContext As System.Web.HttpContext = System.Web.HttpContext.Current
            wsDataService = New EBSServicesProvider.WS_DataService.DataServicePort()
            Dim Uri As Uri = New System.Uri(CType(CurrentContext.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.URL"), System.String))
            wsDataService.Url = Uri.AbsoluteUri
            wsDataService.PreAuthenticate = True
            If CType(CurrentContext.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.AUTHENTICATIONREQUIRED"), System.Boolean) Then
                wsDataService.UseDefaultCredentials = False
                Dim myCred As NetworkCredential = New NetworkCredential(CurrentContext.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.USER").ToString(), CurrentContext.Application("EBSSERVICESPROVIDER_DATASERVICEWEBSERVICE.PASSWORD").ToString())
                Credentials = myCred.GetCredential(Uri, "Basic")
                wsDataService.Credentials = Credentials
            End If
            request.DatabaseInfo = New WS_DataService.DatabaseInformation()
            ' All three slots are filled here, in order: input account number at 0, output cursor
            ' at 1, output error text at 2.
            Dim prms(2) As EBSServicesProvider.WS_DataService.DBParameter
            request.DBParameters = prms
            request.ExecutionType = "Query"
            request.ProcedureName = "alrano.sp_get_acct_xref"
            request.DatabaseInfo.DataProvider = "Oracle"
            request.DatabaseInfo.ConnectionID = "YOUR_CONNECTION_ID"

            Dim p1 As WS_DataService.DBParameter = New WS_DataService.DBParameter()
            p1.DBName = "in_account_number"
            p1.DBDataType = "VarChar"
            ' The input is sent as a VarChar of size 30 with an explicit Input direction, unlike
            ' the SQL Server call, which sets neither.
            p1.DBSize = 30
            p1.DBValue = paramObj.AccountNumberICOMS
            p1.DBDirection = "Input"
            request.DBParameters(0) = p1

            Dim p2 As WS_DataService.DBParameter = New WS_DataService.DBParameter()
            p2.DBName = "io_account_xfer_cur"
            ' Declared as a Cursor output; no value is sent for it.
            p2.DBDataType = "Cursor"
            p2.DBDirection = "Output"
            request.DBParameters(1) = p2

            Dim p3 As WS_DataService.DBParameter = New WS_DataService.DBParameter()
            ' io_error is an Output VarChar of size 2000 and is not read back by this method.
            p3.DBName = "io_error"
            p3.DBDataType = "VarChar"
            p3.DBDirection = "Output"
            p3.DBSize = 2000
            request.DBParameters(2) = p3

#End Region
#Region "Execute Request"
            response = wsDataService.GetData(request)
#End Region
#Region "Assign Response"
            If response Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            If response.Result Is Nothing Then
                Throw New Exception("Web service did not return any data")
            End If
            ' As in the other data service call, a non-success return code is reported by its enum
            ' name.
            If response.Result.ReturnCode <> EBSServicesProvider.WS_DataService.ResultReturnCode.Success Then
                Throw New Exception(response.Result.ReturnCode.ToString())
            End If
            Dim ds As DataSet = New DataSet()
            Dim reader As TextReader = New StringReader(response.Data)
            Dim settings As New XmlReaderSettings()
            settings.DtdProcessing = DtdProcessing.Prohibit
            settings.XmlResolver = Nothing
            ' Same restricted parsing as above: no DTDs and no external resolution.
            ds.ReadXml(XmlReader.Create(reader, settings))
            For Each dataTbl As DataTable In ds.Tables
                ' Each non-empty table replaces ConvertedAccounts with a fresh array, so the last
                ' non-empty table wins; with no rows ConvertedAccounts is not assigned here.
                If dataTbl.Rows.Count > 0 Then
                    Dim cAccounts(dataTbl.Rows.Count - 1) As Library.EntityEBSServices.ConvertedBillingAccount
                    results.ConvertedAccounts = cAccounts
                    For i As Integer = 0 To dataTbl.Rows.Count - 1
                        ' Every slot gets an object even when neither column exists, so AccountID
                        ' and LinesOfBusiness stay at their defaults instead of the slot being
                        ' Nothing.
                        results.ConvertedAccounts(i) = New Library.EntityEBSServices.ConvertedBillingAccount
                        If dataTbl.Columns.Contains("NEW_ACCOUNT") Then
                            ' NEW_ACCOUNT maps to AccountID and CTI to LinesOfBusiness, each
                            ' converted implicitly to the target property type.
                            results.ConvertedAccounts(i).AccountID = dataTbl.Rows(i)("NEW_ACCOUNT")
                        End If
                        If dataTbl.Columns.Contains("CTI") Then
                            results.ConvertedAccounts(i).LinesOfBusiness = dataTbl.Rows(i)("CTI")
                        End If
                    Next
                End If
            Next
#End Region
            Return results
        Catch ex As Exception
            If results Is Nothing Then
                results = New DraviVio.CommonEntities.Library.EntityEBSServices.GetDataResponse()
            End If
            ' Same error contract as the other two methods: flags, message and stack trace are set
            ' and the partially filled results is returned.
            results.Exception = True
            results.ExceptionMessage = ex.Message
            results.ExceptionStackTrace = ex.StackTrace
            Return results
        Finally
        End Try
    End Function

#End Region
#End Region

End Class
