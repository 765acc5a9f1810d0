Imports System.Web
Imports System.Xml
Imports DraviVio.CommonEntities.Library

Public Class InternalCatalogManager
    Private _trackingID As String
    Private _cm As BLCatalogManager

    Private Sub New()

        ' A Dictionary(Of String, Object) stored under the session key "CatalogManager" seeds
        ' the BLCatalogManager. Any other type under that key makes CType throw
        ' InvalidCastException. This needs HttpContext.Current and its Session, so it only
        ' works inside a request that has session state.
        Dim _store As Object = HttpContext.Current.Session("CatalogManager")
        If _store IsNot Nothing Then
            _cm = New BLCatalogManager(CType(_store, Dictionary(Of String, Object)))
        Else
            _cm = New BLCatalogManager()
        End If
        ' The session ID is the key passed to every BLCatalogManager call, so all instances in
        ' one session work on the same visitor's catalog and cart.
        _trackingID = HttpContext.Current.Session.SessionID
    End Sub

    Public Sub Destory()
        Try

        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub

    Friend ReadOnly Property TrackingID() As String
        Get
            Return _trackingID
        End Get
    End Property

    Friend Property CatalogManagerProxy() As BLCatalogManager
        Get
            Return _cm
        End Get
        Set(ByVal value As BLCatalogManager)
            _cm = value
        End Set
    End Property


    ''' <summary>
    ''' Every call builds a new wrapper. The only state it reads from earlier requests is the
    ''' session entry checked in the constructor.
    ''' </summary>
    Public Shared Function Instance() As InternalCatalogManager
        Try

            Return New InternalCatalogManager()

        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Function
    ''' <summary>
    ''' Get Catalog based on loadcatalog German or English  other laoded in cache
    ''' </summary>
    ''' <returns>Catalog based on Language culture</returns>
    Public Function GetCatalog() As ICatalog
        Try
            Return CatalogManagerProxy.GetCatalog(TrackingID)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Function
    '''<summary>
    '''Gets ICatalogDictionary List of all features
    '''</summary>
    Public Function GetFeatures() As Dictionary(Of String, ISubCartItem)
        Try
            Return CatalogManagerProxy.GetFeatures(TrackingID)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try

    End Function
    ''' <summary>
    ''' Gets Posible combinations of options that will be associated with a price
    ''' </summary>
    ''' <returns>String format Xml</returns>
    Public Function GetChooseOptionsXml() As String
        Try
            Return CatalogManagerProxy.GetChooseOptionsXml(TrackingID)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Function
    ''' <summary>
    ''' Gets Posible combinations of buildyour own service plan options that will be associated with a price
    ''' </summary>
    Public Function GetBuildYourOwnXml() As String
        Try
            Return CatalogManagerProxy.GetBuildYourOwnXml(TrackingID)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Function
    ''' <summary>
    ''' Get show price value from Config File(will use wherever provider)
    ''' </summary>
    ''' <returns>List of String Values</returns>
    Public Function GetShowPriceList() As List(Of String)
        Try
            Return CatalogManagerProxy.GetShowPriceList(TrackingID)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Function
    '''<summary>
    '''Add To Cart with Notification parameter, In this function Notification can add to log file
    '''</summary>
    Public Sub AddCartItem(ByVal itemID As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim objNotification As INotification = CatalogManagerProxy.AddCartItem(TrackingID, itemID)
            ' The callback runs only after the cart call has returned. If notice is Nothing,
            ' the cart change has already happened when the NullReferenceException is thrown.
            notice.Invoke(objNotification)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub
    '''<summary>
    '''Add To Cart with Notification parameter with Parent ID, In this function Notification can add to log file
    '''</summary>
    Public Sub AddSubCartItemWithParent(ByVal itemID As String, ByVal parentid As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim objNotification As INotification = CatalogManagerProxy.AddSubCartItemWithParent(TrackingID, itemID, parentid)
            notice.Invoke(objNotification)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub
    '''<summary>
    '''Add To Cart with Notification parameter, In this function Notification can add to log file
    '''</summary>
    Public Sub AddSubCartItem(ByVal itemID As String, ByVal Quantity As Integer, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim objNotification As INotification = CatalogManagerProxy.AddSubCartItem(TrackingID, itemID, Quantity)
            notice.Invoke(objNotification)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub
    '''<summary>
    '''Add free text Item to cart(e.g Movie with price ZERO) with Notification parameter, In this function Notification can add to log file
    '''</summary>
    Public Sub AddSubCartItem(ByVal itemID As String, ByVal TextEntry As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim objNotification As INotification = CatalogManagerProxy.AddSubCartItem(TrackingID, itemID, TextEntry)
            notice.Invoke(objNotification)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub
    '''<summary>
    '''Remove From Cart with Notification parameter, In this function Notification can add to log file
    '''</summary>
    Public Sub RemoveCartItem(ByVal itemID As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim objNotification As INotification = CatalogManagerProxy.RemoveCartItem(TrackingID, itemID)
            notice.Invoke(objNotification)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub
    '''<summary>
    '''Remove From Cart with Notification parameter, In this function Notification can add to log file
    '''</summary>
    Public Sub RemoveSubCartItem(ByVal itemID As String, ByVal parentid As String, ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim objNotification As INotification = CatalogManagerProxy.RemoveSubCartItem(TrackingID, itemID, parentid)
            notice.Invoke(objNotification)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub

    '''<summary>
    '''Persist Items in ShoppingCart in case of revert notification
    '''</summary>
    Public Sub PersistShoppingcart()
        Try
            CatalogManagerProxy.PersistShoppingcart(TrackingID)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub

    '''<summary>
    '''Undo of last remove item from cart
    '''</summary>
    Public Sub UndoRemove(ByVal notice As CommonEntities.Library.Common.Notify)
        Try
            Dim objNotification As INotification = CatalogManagerProxy.UndoRemove(TrackingID)
            notice.Invoke(objNotification)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub
    '''<summary>
    '''Adds valid option into Shoppingcart
    '''</summary>
    Public Sub AddOption(ByVal itemID As String, Optional ByVal Quantity As Integer = 0)
        ' When Quantity is omitted, 0 is passed on.
        Try
            CatalogManagerProxy.AddOption(TrackingID, itemID, Quantity)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub

    '''<summary>
    '''Removes valid option into Shoppingcart
    '''</summary>
    Public Sub RemoveOption(ByVal itemID As String)
        Try
            CatalogManagerProxy.RemoveOption(TrackingID, itemID)
        Catch ex As Exception
            Throw ex		'Rethrow
        End Try
    End Sub

End Class
Public Class ProviderSectionHandler
    Implements System.Configuration.IConfigurationSectionHandler
    Private _providers As XmlNode
    Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal section As System.Xml.XmlNode) As Object Implements System.Configuration.IConfigurationSectionHandler.Create
        ' Only these two section names are handled; any other section yields Nothing. For the
        ' providers section, the handler itself is returned so that callers can look nodes up
        ' through ProviderData.
        Select Case section.Name
            Case "Rennotor.Website.ECommerceGateway.Providers"
                _providers = section
                Return Me
            Case "Receivers"
                Dim dictionary As New Dictionary(Of String, BLCommon.Receivers)
                For Each node As XmlNode In section.ChildNodes
                    ' Each child node needs a numeric ID attribute. For example, a node with
                    ' ID="2" and text "Box" maps "Box" to the Receivers value 2. A node
                    ' without ID, a non-numeric ID or a repeated text throws, and the
                    ' configuration section then fails to load.
                    dictionary.Add(node.InnerText, CType(CInt(node.Attributes("ID").Value), BLCommon.Receivers))
                Next
                Return dictionary
        End Select
        Return Nothing
    End Function
    Public ReadOnly Property ProviderData(ByVal name As String) As XmlNode
        Get
            ' This throws NullReferenceException if Create never received the providers
            ' section, and also if any child lacks a "name" attribute. The first matching node
            ' wins, and Nothing means no match.
            For Each node As XmlNode In _providers
                If node.Attributes("name").Value = name Then
                    Return node
                End If
            Next
            Return Nothing
        End Get
    End Property
End Class
''' <summary>
''' Marked Serializable so that instances can be serialized. Parent must stay serializable as
''' well, because it is held in ParentList.
''' </summary>
<Serializable()> Public Class ServicePlanFeatures
    Private _featureList As Dictionary(Of String, String)
    Private _parentList As Dictionary(Of String, Parent)

    Public Sub New()
        _featureList = New Dictionary(Of String, String)
        _parentList = New Dictionary(Of String, Parent)

    End Sub

    ''' <summary>
    ''' This hands out the live dictionary, so callers can change the stored features directly.
    ''' Keys are feature IDs and values are parent IDs.
    ''' </summary>
    Public ReadOnly Property FeatureList() As Dictionary(Of String, String)
        Get
            Return _featureList
        End Get

    End Property

    ''' <summary>
    ''' Keys are parent IDs, and each one is expected to match the values stored in FeatureList.
    ''' </summary>
    Public ReadOnly Property ParentList() As Dictionary(Of String, Parent)
        Get
            Return _parentList
        End Get
    End Property

    Public Sub AddFeature(ByVal featureID As String, ByVal ParentID As String)
        ' Dictionary.Add throws ArgumentException when a feature ID is added twice.
        _featureList.Add(featureID, ParentID)

    End Sub

    Public Sub AddParent(ByVal ParentID As String, ByVal objParent As Parent)
        ' Adding the same parent ID twice throws ArgumentException.
        _parentList.Add(ParentID, objParent)
    End Sub

End Class
<Serializable()> Public Class Parent
    Private _Min As Integer
    Private _Max As Integer
    Private _AllowedMin As Integer
    Private _Allowedmax As Integer
    ''' <summary>
    ''' Arguments are taken in the order Min, Max, AllowedMin, Allowedmax and stored as given,
    ''' without range checks.
    ''' </summary>
    Sub New(ByVal Min As Integer, ByVal max As Integer, ByVal AllowedMin As Integer, ByVal Allowedmax As Integer)

        _Min = Min
        _Max = max
        _AllowedMin = AllowedMin
        _Allowedmax = Allowedmax
    End Sub
    Public Property Min() As Integer
        Get
            Return _Min
        End Get
        Set(ByVal value As Integer)
            _Min = value
        End Set
    End Property

    Public Property Max() As Integer
        Get
            Return _Max
        End Get
        Set(ByVal value As Integer)
            _Max = value
        End Set
    End Property
    Public Property AllowedMin() As Integer
        Get
            Return _AllowedMin
        End Get
        Set(ByVal value As Integer)
            _AllowedMin = value
        End Set
    End Property
    Public Property Allowedmax() As Integer
        Get
            Return _Allowedmax
        End Get
        Set(ByVal value As Integer)
            _Allowedmax = value
        End Set
    End Property

End Class
