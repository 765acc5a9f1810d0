Imports Xunit

''' <summary>The catalog and order jobs of the web site library, through the WebSite application.</summary>
Public Class CatalogOrderTests

    <Fact>
    Public Sub CatalogOfAnAddress()
        IO.File.WriteAllText("/tmp/p3/out.txt", CStr(Site.Run("AffiliateOrder", "10001", "1400", 200100)))
    End Sub

End Class
