' Wraps a BLAffliateCatalogManager for the current web session, so pages can read the affiliate
' catalog and change the cart through one object. Instance builds a new wrapper on each call. Its
' constructor seeds the business object from whatever the session holds under
' BLCommon.AffiliateCatalogManagerKey and records the session ID. Every later call forwards that
' session ID as the tracking key. The cart methods hand the returned INotification to the caller's
' Notify delegate.
Imports DraviVio.CommonEntities.Library

Public Class AffliateCatalogManager

    ''' <summary>
    ''' Session ID captured once in the constructor and passed as the first argument to every proxy
    ''' call.
    ''' </summary>
    Private _trackingID As String
    Private _cm As BLAffliateCatalogManager

#Region "Construction Region"

    ''' <summary>
    ''' Private, so callers must go through Instance. It needs HttpContext.Current with session
    ''' state enabled; with no current request, the Session lookup raises a NullReferenceException.
    ''' </summary>
    Private Sub New()
        ' When the session holds nothing under this key, the business object is built with its
        ' parameterless constructor instead.
        Dim dictionary = System.Web.HttpContext.Current.Session(BLCommon.AffiliateCatalogManagerKey)
        If Not dictionary Is Nothing Then
            Me._cm = New BLAffliateCatalogManager(dictionary)
        Else
            Me._cm = New BLAffliateCatalogManager()
        End If
        Me._trackingID = System.Web.HttpContext.Current.Session.SessionID
    End Sub

    ''' <summary>
    ''' Destroys the proxy's state for this tracking ID; the session entry read in the constructor
    ''' is not touched here.
    ''' </summary>
    Public Sub Destory()
        Try
            CatalogManagerProxy.Destroy(Me.TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


#End Region


#Region "Private Properties"
    Friend ReadOnly Property TrackingID() As String
        Get
            Return _trackingID
        End Get
    End Property

    Friend Property CatalogManagerProxy() As BLAffliateCatalogManager
        Get
            Return _cm
        End Get
        Set(ByVal value As BLAffliateCatalogManager)
            _cm = value
        End Set
    End Property
#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Returns a fresh wrapper on every call, so two calls in one request each build their own
    ''' business object from the same session value.
    ''' </summary>
    Public Shared Function Instance() As AffliateCatalogManager
        Try
            Return New AffliateCatalogManager()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetCatalog() As ICatalog
        Try
            Return CatalogManagerProxy.GetCatalog(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try

    End Function


    Public Function GetChooseOptionsXml() As String
        Try
            Return CatalogManagerProxy.GetChooseOptionsXml(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetShowPriceList() As List(Of String)
        Try
            Return CatalogManagerProxy.GetShowPriceList(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' The proxy call runs before the delegate, so if notice is Nothing the Invoke raises only
    ''' after the proxy has already returned.
    ''' </summary>
    Public Sub AddCartItem(ByVal itemID As String, ByVal notice As DraviVio.CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As INotification = CatalogManagerProxy.AddCartItem(Me.TrackingID, itemID)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub AddSubCartItemWithParent(ByVal itemID As String, ByVal parentid As String, ByVal notice As DraviVio.CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As INotification = CatalogManagerProxy.AddSubCartItemWithParent(Me.TrackingID, itemID, parentid)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub AddSubCartItem(ByVal itemID As String, ByVal Quantity As Integer, ByVal notice As DraviVio.CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As INotification = CatalogManagerProxy.AddSubCartItem(Me.TrackingID, itemID, Quantity)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' The overload is chosen by the second argument's type: a String comes here for the text-entry
    ''' call, and an Integer goes to the quantity overload above.
    ''' </summary>
    Public Sub AddSubCartItem(ByVal itemID As String, ByVal TextEntry As String, ByVal notice As DraviVio.CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As INotification = CatalogManagerProxy.AddSubCartItem(Me.TrackingID, itemID, TextEntry)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RemoveCartItem(ByVal itemID As String, ByVal notice As DraviVio.CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As INotification = CatalogManagerProxy.RemoveCartItem(Me.TrackingID, itemID)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RemoveSubCartItem(ByVal itemID As String, ByVal parentid As String, ByVal notice As DraviVio.CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As INotification = CatalogManagerProxy.RemoveSubCartItem(Me.TrackingID, itemID, parentid)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Passes only the tracking ID; which removal is undone is decided by the proxy.
    ''' </summary>
    Public Sub UndoRemove(ByVal notice As DraviVio.CommonEntities.Library.Common.Notify)
        Try
            Dim rtnNotices As INotification = CatalogManagerProxy.UndoRemove(TrackingID)
            notice.Invoke(rtnNotices)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class
