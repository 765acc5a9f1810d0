Imports Xunit

''' <summary>The account jobs of the web site library, through the WebSite application.</summary>
Public Class AccountTests

    Private Shared Function Unique(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    <Fact>
    Public Sub MemberSignsInAndOut()
        Dim login As String = Unique("jane")
        Assert.Equal("", Site.Run("SignInAndOut", login, "8000123"))
    End Sub

    <Fact>
    Public Sub WrongPasswordsCountTowardsTheLockout()
        Assert.Equal("", Site.Run("WrongPasswords", Unique("jane"), 3))
    End Sub

End Class
