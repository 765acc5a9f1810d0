Imports DraviVio.CommonEntities.Library
Imports DraviVio.CommonEntities.Library.Enumerations
Imports Xunit

Public Class ShoppingCartTests

    <Fact>
    Public Sub InstallsOfTheSameDescriptionAddUpInTheOneTimeTotal()
        Dim cart As New BLShoppingCart
        ' Both plans use the same install description, with install charges of 29.99 and 19.99.
        cart.AddCartItem(New BLServicePlan(New ServicePlan("100", "TV", "", 49.99D, 49.99D, GWYCategory.Cable, 29.99D, "Professional install", "", "", "", Nothing, New Dictionary(Of String, Feature))))
        cart.AddCartItem(New BLServicePlan(New ServicePlan("300", "Phone", "", 29.99D, 29.99D, GWYCategory.Telephoney, 19.99D, "Professional install", "", "", "", Nothing, New Dictionary(Of String, Feature))))
        ' The expected total is 29.99 + 19.99 = 49.98, and the monthly prices are not included.
        Assert.Equal(49.98D, cart.OneTimeTotal)
        ' Both charges fall under one description key, which holds their sum.
        Assert.Equal(49.98D, cart.OneTimeChargeItems("Professional install"))
    End Sub
End Class
