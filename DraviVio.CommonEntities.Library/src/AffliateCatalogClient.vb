Imports System.Web
Imports System.Collections.Generic

''' <summary>
''' Affiliate subset of CatalogClient. It has the same cart calls but lacks GetFeatures,
''' GetBuildYourOwnXml, PersistShoppingcart, AddOption and RemoveOption. The two AddSubCartItem
''' overloads differ only by Integer Quantity versus String TextEntry, so the compile-time type
''' of the third argument picks one. A numeric value held in a String variable binds to the
''' TextEntry overload. Cart changes report through an INotification instead of a Boolean.
''' UndoRemove takes no item ID, so it acts on whatever removal the implementation recorded
''' last.
''' </summary>
Public MustInherit Class AffliateCatalogClient
    Inherits GenericClient

    ''' <summary>
    ''' Gets affiliate catalog
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetCatalog(ByVal trackingID As String) As ICatalog

    ''' <summary>
    ''' Gets Choose Option Xml;
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetChooseOptionsXml(ByVal trackingID As String) As String

    ''' <summary>
    ''' Gets List of products to display
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetShowPriceList(ByVal trackingID As String) As List(Of String)

    ''' <summary>
    ''' Adds Item To Cart
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <param name="itemID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function AddCartItem(ByVal trackingID As String, ByVal itemID As String) As INotification

    ''' <summary>
    ''' Adds subcart item with parent;
    ''' ust have parent only;
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <param name="itemID"></param>
    ''' <param name="parentid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function AddSubCartItemWithParent(ByVal trackingID As String, ByVal itemID As String, ByVal parentid As String) As INotification


    ''' <summary>
    ''' Add Sub Cart
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <param name="itemID"></param>
    ''' <param name="Quantity"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function AddSubCartItem(ByVal trackingID As String, ByVal itemID As String, ByVal Quantity As Integer) As INotification
    ''' <summary>
    ''' Adds Sub Cart Item
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <param name="itemID"></param>
    ''' <param name="TextEntry"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function AddSubCartItem(ByVal trackingID As String, ByVal itemID As String, ByVal TextEntry As String) As INotification
    ''' <summary>
    ''' Removes item from cart
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <param name="itemID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function RemoveCartItem(ByVal trackingID As String, ByVal itemID As String) As INotification

    ''' <summary>
    ''' Removes sub cart item
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <param name="itemID"></param>
    ''' <param name="parentid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function RemoveSubCartItem(ByVal trackingID As String, ByVal itemID As String, ByVal parentid As String) As INotification

    ''' <summary>
    ''' Undo removed cart or sub cart item
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function UndoRemove(ByVal trackingID As String) As INotification

End Class
