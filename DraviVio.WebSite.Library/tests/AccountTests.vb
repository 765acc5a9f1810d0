Imports System.IO
Imports Xunit

''' <summary>The account jobs of the web site library, through the WebSite application, with the member
''' services, EBS and coupon providers of the gateway and their stand-ins (logins are registered by the tests).</summary>
Public Class AccountTests

    ''' <summary>
    ''' Adds the first ten hex digits of a new GUID ("N" format has no hyphens), so Unique("john")
    ''' gives a 14-character login such as john plus ten hex characters, and each run registers
    ''' logins that no earlier run has used.
    ''' </summary>
    Private Shared Function Unique(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    ''' <summary>
    ''' Jobs join their parts with "|", so splitting on it gives one array element per part; jobs
    ''' that join with spaces or commas come back as a single element.
    ''' </summary>
    Private Shared Function Run(ByVal job As String, ParamArray args() As Object) As String()
        Return CStr(Site.Run(job, args)).Split("|"c)
    End Function

    <Fact>
    Public Sub MemberSignsInAndOut()
        Dim login As String = Unique("john")
        ' The seven parts follow SignInAndOut's order; the fifth is what
        ' ValidateMyAccountIDandPW_NO_SIGN_IN returns, the billing account number, and the last is
        ' the status after SignOut.
        Assert.Equal({"True", login & " 100100200300 John 62702 VerifiedEntitled", "In what city were you born?=Springfield", "100100200300=60.00", "100100200300", "True", "UnIdentified"},
                     Run("SignInAndOut", login, "100100200300"))
    End Sub

    <Fact>
    Public Sub CsgMemberSeesItsBillAtSignIn()
        ' "True" is the CSG vendor check; only bills with DisplayBillSummary set are listed, with
        ' the balance formatted "0.00".
        Assert.Equal({"True", "8155100010000123=45.50"}, Run("CsgMemberBills", Unique("jane"), "8155100010000123"))
    End Sub

    <Fact>
    Public Sub SignInKeepsTheAffiliateGiven()
        ' These jobs join with spaces, so the raw result is compared without Run's split.
        Assert.Equal("True 4242", CStr(Site.Run("AffiliateSignIn", Unique("jane"), "8155100010000123", 4242)))
    End Sub

    <Fact>
    Public Sub ContentAuthorSignsInOnTheFirstCallOfASession()
        Dim author As String = Unique("author")
        ' The author row must exist before the job; the job's second sign-in uses "wrong" and so
        ' gives False.
        MariaDb.Scalar("INSERT INTO CONTENT.CONTENT_USER VALUES (@p0, 'secret')", author)
        Assert.Equal("True False", CStr(Site.Run("ContentAuthorSignIn", author, "secret")))
    End Sub

    <Fact>
    Public Sub WrongPasswordsCountTowardsTheLockout()
        Dim result() As String = Run("WrongPasswords", Unique("jane"), 3)
        ' Only the first three parts are fixed; the fourth, the minutes left on the lockout,
        ' varies with timing.
        Assert.Equal({"False", "The user name or password you entered is incorrect.", "3"}, result.Take(3))
        ' The job floors the remaining ticks to whole minutes with integer division, and time
        ' passes between setting the expiry and reading it, so either 14 or 15 is accepted.
        Assert.InRange(CInt(result(3)), 14, 15)
    End Sub

    <Fact>
    Public Sub WrongSecretAnswerIsRefusedAndCounted()
        ' The second answer is "springfield" against the registered "Springfield", so the expected
        ' True requires the answer check to ignore case.
        Assert.Equal({"False", "The answer to your security question is incorrect.", "1", "True"}, Run("SecretAnswers", Unique("jane")))
    End Sub

    <Fact>
    Public Sub MemberChangesProfileAndRecoversUserName()
        Dim login As String = Unique("john"), renamed As String = Unique("john")
        Dim result() As String = Run("ChangeProfile", login, renamed)
        Assert.Equal("True,True,True,True", result(0))
        ' Part 2 is the number of security questions offered without an account; part 1 is not
        ' checked.
        Assert.Equal("3", result(2))
        ' The package allows two security keys: once both are active, the activation is refused. Either way the account shows the keys the service has.
        Assert.NotEmpty(result(5))
        ' Part 3 must end with the same keys as part 5, which are loaded anew after the new
        ' sign-in.
        Assert.Matches("^(True|False) " & result(5) & "$", result(3))
        Assert.Equal("True " & renamed & "@mail.example", result(4))
        Dim forgot As String = Unique("jane")
        ' The fifth part is the account number that ValidateMyAccountIDandPW_NO_SIGN_IN returns
        ' for the new password "secret3".
        Assert.Equal({"Success", "True", forgot, "True", "8155100010000123"}, Run("ForgotUserName", forgot, "2175550100", "62701"))
    End Sub

    <Fact>
    Public Sub SecurityKeyIsActivatedBesideAPackageWithoutKeys()
        Assert.Equal("True HSD8155100010005678-K1", CStr(Site.Run("ActivateKeyOfTwoPackages", Unique("tom"))))
    End Sub

    <Fact>
    Public Sub MailboxesAndWebSpaceOfAMember()
        Dim login As String = Unique("john"), mailbox As String = Unique("box") & "@mail.example"
        ' The "*" marks the mailbox flagged IsParentEAddressField after ChangePrimaryEmail; in the
        ' last part, the third value is the webspace field, which equals the login.
        Assert.Equal({"True,True,True", mailbox & "*", "True", "True,True," & login & ",True,True"}, Run("MailboxesAndWebSpace", login, mailbox))
    End Sub

    <Fact>
    Public Sub MailboxIsChangedAndDeletedBeforeTheListIsLoaded()
        Assert.Equal("True,True", CStr(Site.Run("MailboxAfterSignIn", Unique("mary"), Unique("box") & "@mail.example")))
    End Sub

    <Fact>
    Public Sub VisitorIsLocatedByAddressAndByPhone()
        ' Both inserts upsert, so reruns succeed and Arealize("62701") yields "9062@Springfield".
        MariaDb.Scalar("INSERT INTO CONTENT.AREA VALUES (9062, 1, 'Springfield') ON DUPLICATE KEY UPDATE AREA_NAME = 'Springfield';" &
            "INSERT INTO CONTENT.ZIPCODE VALUES ('62701', 9062) ON DUPLICATE KEY UPDATE AREA_ID = 9062;")
        Assert.Equal({"True 9062@Springfield", "12 Elm St 62701", "True", "Basic,HSD,Telephony", "5 Ship St 62701", "PO Box 7"}, Run("Locate", "12 Elm St", "62701"))
        Assert.Equal({"True 9 Oak Ave 62702"}, Run("LocateByPhone", "2175550111"))
    End Sub

    <Fact>
    Public Sub BillsArePaidAndAccountsVerified()
        Dim email As String = Unique("payer") & "@mail.example"
        Dim guest() As String = Run("GuestPayments", "2175550100", "62701", email)
        Assert.Equal("8155100010000123", guest(0))
        Assert.EndsWith(":Approved", guest(1))
        Assert.Equal("1:Success", guest(2))
        ' The text before ":" in guest(1) is the confirmation number; First throws if no mail file
        ' in the folder contains it.
        Dim mail As String = Directory.GetFiles(Gateway.MailFolder).Select(AddressOf File.ReadAllText).First(Function(m) m.Contains("Confirmation number: " & guest(1).Split(":"c)(0)))
        Assert.Contains("To: " & email, mail)
        Assert.Contains("payment of 20 to account ending 00123 from the account ending 1111", mail)
        Dim member() As String = Run("MemberBilling", Unique("john"), "8155100010001234", "2468")
        Assert.EndsWith(":Approved 12.50", member(0))
        Assert.Equal("1:Success", member(1))
        Assert.Contains("EPay.aspx?d=1001004005000101", member(2))
        Assert.Equal("True False", member(3))
        Assert.Equal("8155100010000123", member(4))
        Assert.Equal({"True", "4455"}, Run("CPNISecurityCode", "8155100010001234", "C8155100", "4455"))
        Dim icoms() As String = Run("GuestPayments", "2175550122", "62702", email)
        ' The second payer's phone and zip find a bill whose number has a different shape from the
        ' first.
        Assert.Equal("10010040050011", icoms(0)) ' an ICOMS guest: site, account and statement code
        Assert.EndsWith(":Approved 20.00", icoms(1))
        Assert.Equal("1:Success", icoms(2))
    End Sub

    <Fact>
    Public Sub PaidBillOfAMemberShowsAsPaid()
        Assert.Equal("8155100010000123=True", CStr(Site.Run("MemberPaysBill", Unique("jane"), "8155100010000123", True)))
        Assert.EndsWith("=True", CStr(Site.Run("MemberPaysBill", Unique("mary"), "1001004005000101", False)))
    End Sub

    <Fact>
    Public Sub IcomsBillDatesReadAlikeInADayFirstCulture()
        Dim issued As New Date(Today.Year, Today.Month, 1)
        ' Statement dates are the first of the current month and the due date twenty days later;
        ' yyyy-MM-dd output shows a day-first misreading under en-GB.
        Assert.Equal({issued.ToString("yyyy-MM-dd"), issued.AddDays(20).ToString("yyyy-MM-dd"), issued.ToString("yyyy-MM-dd")},
                     Run("IcomsBillDates", Unique("mary"), "1001004005000101", "2175550122", "62702"))
    End Sub

    <Fact>
    Public Sub AffiliateVisitorKeepsThePromotionCodeWhenLocated()
        Assert.Equal("True SPRING5", CStr(Site.Run("AffiliateLocate", "12 Elm St", "62701", "SPRING5", 4242)))
    End Sub

    <Fact>
    Public Sub SignedInMemberIsServiceable()
        Assert.Equal("True 7 Pine Rd Basic,HSD", CStr(Site.Run("MemberServiceability", Unique("mary"), "1001004005000101")))
    End Sub

    <Fact>
    Public Sub DeclinedPaymentIsShownAndCounted()
        ' The declined card raises an exception; the job returns its message and the quick pay
        ' attempt count.
        Assert.Equal({"Unable to apply payment at this time. Declined: invalid card number.", "1"}, Run("DeclinedPayment", "2175550100", "62701", "4111111111111112"))
    End Sub

    <Fact>
    Public Sub CouponAndGiftCardAreRedeemed()
        ' Gives a 16-character account such as "8155" & 12345678 & "0000" = "8155123456780000", a
        ' fresh account for each run, so the redemption history holds only this run's two codes.
        Dim account As String = "8155" & New Random().Next(10000000, 99999999) & "0000"
        Assert.Equal({"False True", "Y One free pay-per-view movie has been redeemed on account " & account & ".", "PO Box 77 65802",
                      "25 dollar gift card has been redeemed on account " & account & ".", "CPN1001=4", "CPN1001,GC5001"}, Run("Coupons", account))
    End Sub

    <Fact>
    Public Sub NumberPortabilityAndOSSSignOn()
        Dim result() As String = Run("PortabilityAndOSS", Unique("jane"), "217", "555")
        ' The OSS sign-on string is only required to be non-empty.
        Assert.Equal("True", result(0))
        Assert.NotEmpty(result(1))
    End Sub

End Class
