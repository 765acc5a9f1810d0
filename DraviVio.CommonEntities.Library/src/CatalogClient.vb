' Declares the abstract catalog and cart operations a concrete client supplies, each keyed by a
' tracking ID: reading the catalog, features and option XML, adding and removing cart and sub-cart
' items, undoing a removal and persisting the cart. Through GenericClient, a subclass also
' implements PopulateLocalVariables.
Imports System.Web

Public MustInherit Class CatalogClient
    Inherits GenericClient

    Public MustOverride Function GetCatalog(ByVal trackingID As String) As ICatalog
    Public MustOverride Function GetFeatures(ByVal trackingID As String) As Dictionary(Of String, ISubCartItem)
    Public MustOverride Function GetChooseOptionsXml(ByVal trackingID As String) As String
    Public MustOverride Function GetBuildYourOwnXml(ByVal trackingID As String) As String
    Public MustOverride Function GetShowPriceList(ByVal trackingID As String) As List(Of String)
    Public MustOverride Function AddCartItem(ByVal trackingID As String, ByVal itemID As String) As INotification
    Public MustOverride Function AddSubCartItemWithParent(ByVal trackingID As String, ByVal itemID As String, ByVal parentid As String) As INotification
    ''' <summary>
    ''' The two AddSubCartItem overloads differ only in the third argument: an Integer quantity
    ''' picks this one and a String text entry picks the next.
    ''' </summary>
    Public MustOverride Function AddSubCartItem(ByVal trackingID As String, ByVal itemID As String, ByVal Quantity As Integer) As INotification
    Public MustOverride Function AddSubCartItem(ByVal trackingID As String, ByVal itemID As String, ByVal TextEntry As String) As INotification
    Public MustOverride Function RemoveCartItem(ByVal trackingID As String, ByVal itemID As String) As INotification
    Public MustOverride Function RemoveSubCartItem(ByVal trackingID As String, ByVal itemID As String, ByVal parentid As String) As INotification
    Public MustOverride Sub PersistShoppingcart(ByVal trackingID As String)
    Public MustOverride Function UndoRemove(ByVal trackingID As String) As INotification
    ''' <summary>
    ''' Quantity defaults to Nothing, which for an Integer is 0, so omitting it passes 0.
    ''' </summary>
    Public MustOverride Sub AddOption(ByVal trackingID As String, ByVal itemID As String, Optional ByVal Quantity As Integer = Nothing)
    Public MustOverride Sub RemoveOption(ByVal trackingID As String, ByVal itemID As String)
End Class
