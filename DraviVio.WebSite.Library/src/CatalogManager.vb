''' <summary>
''' Gives pages one object over a BLCatalogManager for the current session, covering catalog and XML
''' reads, cart item and sub-item changes, options, and persisting or clearing the cart. Instance
''' builds a new wrapper whose constructor seeds the business object from the session entry under
''' Common.CatalogManagerKey and captures the session ID. Each method forwards to the proxy with
''' that ID as the tracking key. The cart methods pass the returned INotification straight to the
''' caller's Notify delegate, so their results reach the page only through that callback.
''' </summary>
Public Class CatalogManager

    ''' <summary>
    ''' Set only in the constructor from the session ID, and it has no setter, so every call on one
    ''' wrapper uses the same tracking key.
    ''' </summary>
    Private _trackingID As String
    Private _cm As BLCatalogManager

#Region "Construction Region"
    ''' <summary>
    ''' Private, so Instance is the only way in. Reading Session needs a current request with
    ''' session state. The value found under the key, if any, is handed to the BLCatalogManager
    ''' constructor; otherwise the parameterless one is used.
    ''' </summary>
    Private Sub New()
        Dim dictionary = System.Web.HttpContext.Current.Session(Common.CatalogManagerKey)
        If Not dictionary Is Nothing Then
            Me._cm = New BLCatalogManager(dictionary)
        Else
            Me._cm = New BLCatalogManager()
        End If
        Me._trackingID = System.Web.HttpContext.Current.Session.SessionID
    End Sub

    ''' <summary>
    ''' ClearCatalog and Destory both act on the proxy for this tracking ID and leave the session
    ''' entry read at construction as it is.
    ''' </summary>
    Public Sub ClearCatalog()
        Try
            CatalogManagerProxy.ClearCatalog(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub Destory()
        Try
            CatalogManagerProxy.Destroy(Me.TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region


#Region "Private Properites"
    Friend ReadOnly Property TrackingID() As String
        Get
            Return Me._trackingID
        End Get
    End Property

    ''' <summary>
    ''' The Friend setter lets code in this assembly swap the business object; later calls then go
    ''' to the new one with the same tracking ID.
    ''' </summary>
    Friend Property CatalogManagerProxy() As BLCatalogManager
        Get
            Return Me._cm
        End Get
        Set(ByVal value As BLCatalogManager)
            Me._cm = value
        End Set
    End Property

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' No caching: every call re-reads the session and builds a new BLCatalogManager.
    ''' </summary>
    Public Shared Function Instance() As CatalogManager
        Try
            Return New CatalogManager()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetCatalog() As DraviVio.CommonEntities.Library.ICatalog
        Try
            Return CatalogManagerProxy.GetCatalog(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the proxy's dictionary as it comes back, keyed by String with ISubCartItem values.
    ''' </summary>
    Public Function GetFeatures() As Dictionary(Of String, DraviVio.CommonEntities.Library.ISubCartItem)
        Try
            Return CatalogManagerProxy.GetFeatures(Me.TrackingID)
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

    Public Function GetBuildYourOwnXml() As String
        Try
            Return CatalogManagerProxy.GetBuildYourOwnXml(TrackingID)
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
    ''' Invoke runs only after the proxy call returns, so a Nothing notice raises
    ''' NullReferenceException after the proxy call has already run.
    ''' </summary>
    Public Sub AddCartItem(ByVal itemID As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As CommonEntities.Library.INotification = CatalogManagerProxy.AddCartItem(Me.TrackingID, itemID)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub AddSubCartItemWithParent(ByVal itemID As String, ByVal parentid As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As CommonEntities.Library.INotification = CatalogManagerProxy.AddSubCartItemWithParent(Me.TrackingID, itemID, parentid)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub AddSubCartItem(ByVal itemID As String, ByVal Quantity As Integer, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As CommonEntities.Library.INotification = CatalogManagerProxy.AddSubCartItem(Me.TrackingID, itemID, Quantity)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' String overload; a call with an Integer second argument binds to the quantity overload
    ''' instead.
    ''' </summary>
    Public Sub AddSubCartItem(ByVal itemID As String, ByVal TextEntry As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As CommonEntities.Library.INotification = CatalogManagerProxy.AddSubCartItem(Me.TrackingID, itemID, TextEntry)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RemoveCartItem(ByVal itemID As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As CommonEntities.Library.INotification = CatalogManagerProxy.RemoveCartItem(Me.TrackingID, itemID)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RemoveSubCartItem(ByVal itemID As String, ByVal parentid As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim returnNotice As CommonEntities.Library.INotification = CatalogManagerProxy.RemoveSubCartItem(Me.TrackingID, itemID, parentid)
            notice.Invoke(returnNotice)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the cart methods, persisting takes no callback and returns nothing to the caller.
    ''' </summary>
    Public Sub PersistShoppingcart()
        Try
            CatalogManagerProxy.PersistShoppingcart(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub UndoRemove(ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim rtnNotices As CommonEntities.Library.INotification = CatalogManagerProxy.UndoRemove(TrackingID)
            notice.Invoke(rtnNotices)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Quantity defaults to 0, and that 0 is forwarded to the proxy unchanged; for example,
    ''' AddOption("X") calls AddOption(TrackingID, "X", 0).
    ''' </summary>
    Public Sub AddOption(ByVal itemID As String, Optional ByVal Quantity As Integer = 0)
        Try
            CatalogManagerProxy.AddOption(TrackingID, itemID, Quantity)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RemoveOption(ByVal itemID As String)
        Try
            CatalogManagerProxy.RemoveOption(TrackingID, itemID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region
End Class
