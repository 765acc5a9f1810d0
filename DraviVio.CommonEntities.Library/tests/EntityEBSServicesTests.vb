Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.EntityEBSServices
Imports Xunit

Public Class EntityEBSServicesTests

    ' Remoting passes requests and responses by value through the binary formatter.
    Private Shared Function RoundTrip(Of T)(ByVal value As T) As T
        ' Each call gets its own MemoryStream, disposed by Using, so no bytes carry over from one
        ' round trip to the next.
        Using stream As New MemoryStream()
            Dim formatter As New BinaryFormatter()
            formatter.Serialize(stream, value)
            ' Serialize leaves the position at the end of the written bytes, so it must be reset
            ' to zero or Deserialize would start reading at the end of the stream.
            stream.Position = 0
            ' Deserialize builds a new object graph, so the asserts check the copy and not the
            ' original; DirectCast fails if the root object is not a T.
            Return DirectCast(formatter.Deserialize(stream), T)
        End Using
    End Function

    <Fact>
    Public Sub RequestAndResponseSurviveTheBinaryFormatter()
        Dim request As New AddCardPaymentRequestICOMS()
        request.SourceIPAddress = "127.0.0.1"
        request.IcomsHeaderInfo = New IcomsHeaderInfo() With {.SiteId = SiteId.IC3}
        request.CardPayment = {New CardPayment() With {.AccountId = "123456789", .StatementCode = 2,
            .CreditCardType = CreditCardType.Visa, .CCExpirationDate = "1227", .Amount = 42.5D}}

        ' The nested header and the card array travel with the request, so each of those types
        ' must also be serializable for Serialize to succeed.
        Dim sentRequest As AddCardPaymentRequestICOMS = RoundTrip(request)
        Assert.Equal("127.0.0.1", sentRequest.SourceIPAddress)
        Assert.Equal(SiteId.Site300, sentRequest.IcomsHeaderInfo.SiteId)
        Assert.Equal("123456789", sentRequest.CardPayment(0).AccountId)
        Assert.Equal(2, sentRequest.CardPayment(0).StatementCode)
        Assert.Equal(CreditCardType.Visa, sentRequest.CardPayment(0).CreditCardType)
        Assert.Equal("1227", sentRequest.CardPayment(0).CCExpirationDate)
        Assert.Equal(42.5D, sentRequest.CardPayment(0).Amount)

        Dim account As New AccountCSG() With {.AccountId = "8123456789012345", .ConnectStatus = ConnectStatus.Working,
            .CurrentAccountBalance = 10.25D, .BillingInfo = New BillingInfo() With {.CycleDay = "14"},
            .PaymentHistory = {New PaymentHistory() With {.Month = 11, .Year = 2026, .Delinquent = True}}}
        Dim result As New Result() With {.ReturnCode = ResultReturnCode.Success, .Type = ResultType.Main,
            .StatusMessages = {New CsgStatusMessage() With {.Code = "0", .Message = "found"}}}
        ' Result and accounts go in through the constructor while ExceptionMessage is set
        ' afterward, so the checks cover both ways the response gets its data.
        Dim response As New GetAccountsResponseCSG(result, {account})
        response.ExceptionMessage = "none"

        Dim received As GetAccountsResponseCSG = RoundTrip(response)
        Assert.Equal("none", received.ExceptionMessage)
        Assert.Equal(ResultReturnCode.Success, received.Result.ReturnCode)
        Assert.Equal(ResultType.Main, received.Result.Type)
        Assert.Equal("found", received.Result.StatusMessages(0).Message)
        Assert.Equal("8123456789012345", received.Accounts(0).AccountId)
        Assert.Equal(ConnectStatus.Working, received.Accounts(0).ConnectStatus)
        Assert.Equal(10.25D, received.Accounts(0).CurrentAccountBalance)
        ' BillingInfo and the PaymentHistory array sit two levels below the response, so these
        ' reads show that the formatter copies the deep graph.
        Assert.Equal("14", received.Accounts(0).BillingInfo.CycleDay)
        Assert.Equal(2026, received.Accounts(0).PaymentHistory(0).Year)
        Assert.True(received.Accounts(0).PaymentHistory(0).Delinquent)
    End Sub

End Class
