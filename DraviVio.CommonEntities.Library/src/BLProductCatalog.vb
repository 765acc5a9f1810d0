' Builds a cart-ready catalog from a ProductCatalog by wrapping each of its service plans and
' bundles in BLServicePlan and BLBundle objects, keyed by their IDs. It then keeps their selection
' and availability flags in step with the shopping cart. Bundles hold the same BLServicePlan
' instances that the catalog's ServicePlans dictionary holds, so refreshing one also changes what
' the other shows. Refresh and ClearCart drive the update: they walk from a bundle or plan down
' through its features and their child choices. RefreshFeature decides each feature's state from
' the cart selections and the feature's choice limits.
Imports DraviVio.CommonEntities.Library.Enumerations
Imports System.Web

<Serializable()> Public Class BLProductCatalog
    Implements ICatalog
#Region "   Member Variables    "
    Private m_catalog As ProductCatalog
    Private m_cart As ICart
    ''' <summary>
    ''' Plan keys are BLServicePlan.ID values, which carry the Analog category prefix, and bundle
    ''' keys are BLBundle IDs; Refresh looks items up by these same keys.
    ''' </summary>
    Private m_bundles As Dictionary(Of String, ICartItem)
    Private m_servicePlans As Dictionary(Of String, ICartItem)
#End Region

    ''' <summary>
    ''' Plans must be wrapped before bundles, because each bundle's children are looked up in
    ''' m_servicePlans by prefixed ID.
    ''' </summary>
    Public Sub New(ByVal objCatalog As ProductCatalog)
        m_bundles = New Dictionary(Of String, ICartItem)
        m_servicePlans = New Dictionary(Of String, ICartItem)
        m_cart = New BLShoppingCart
        m_catalog = objCatalog
        ' Holds back the plan whose ID matches Common.m_EBASIC_SERVICEPLAN_ID so that it is added
        ' after all other plans.
        Dim sp As BLServicePlan = Nothing
        For Each gwyPlan As ServicePlan In m_catalog.ServicePlans.Values
            Dim blService As BLServicePlan = New BLServicePlan(gwyPlan)
            If gwyPlan.ID <> Common.m_EBASIC_SERVICEPLAN_ID Then
                m_servicePlans.Add(blService.ID, blService)
            Else
                sp = blService
            End If
        Next
        If (sp IsNot Nothing) Then
            m_servicePlans.Add(sp.ID, sp)
        End If
        For Each gwyBundle As Bundle In m_catalog.Bundles.Values
            Dim spItems As Dictionary(Of String, ISubCartItem) = New Dictionary(Of String, ISubCartItem)
            For Each bundlesp As ServicePlan In gwyBundle.ServicePlans.Values
                ' Reuses the already-built catalog instance instead of making a new one, so bundle
                ' and catalog share state. If a bundle names a plan the catalog lacks, this throws
                ' KeyNotFoundException; a plan listed twice in one bundle makes Add throw.
                spItems.Add(Category.Analog & bundlesp.ID, CType(m_servicePlans(Category.Analog & bundlesp.ID), BLServicePlan))
            Next
            Dim bnd As BLBundle = New BLBundle(gwyBundle, spItems)
            m_bundles.Add(bnd.ID, bnd)
        Next
    End Sub

    ReadOnly Property Cart() As ICart Implements ICatalog.Cart
        Get
            Return m_cart
        End Get
    End Property

    ReadOnly Property Bundles() As Dictionary(Of String, ICartItem) Implements ICatalog.Bundles
        Get
            Return m_bundles
        End Get
    End Property

    ReadOnly Property ServicePlans() As Dictionary(Of String, ICartItem) Implements ICatalog.ServicePlans
        Get
            Return m_servicePlans
        End Get
    End Property

    ''' <summary>
    ''' Sets the plan's own flags, then pushes the same available and selected values into each of
    ''' its features.
    ''' </summary>
    Private Sub RefreshServicePlan(ByVal sp As BLServicePlan, ByVal available As Boolean, ByVal selected As Boolean, ByVal cartItems As Dictionary(Of String, CartSelections))
        sp.IsSelected = selected
        sp.IsAvailable = available
        For Each spFeature As BLFeature In sp.Features.Values
            RefreshFeature(spFeature, available, selected, cartItems)
        Next
    End Sub

    ''' <summary>
    ''' Handles three cases: included features mirror their parent, leaf features read the cart, and
    ''' features with children walk their choices. Any failure comes out as an ApplicationException.
    ''' The TOTALVIEWID, DIGITALVIEWID and VIEWPRICEADJUST lookups read
    ''' HttpContext.Current.Application, so a request context is needed.
    ''' </summary>
    Sub RefreshFeature(ByVal f As BLFeature, ByVal available As Boolean, ByVal selected As Boolean, ByVal cartItems As Dictionary(Of String, CartSelections))
        Dim isANCestorSelected As Boolean = False
        Try
            If (f.FeatureType = FeatureType.IsIncluded) Then
                f.ISSelected = selected
                f.IsAvailable = available
            ElseIf (f.Children Is Nothing OrElse f.Children.Count = 0) Then
                If (cartItems.ContainsKey(f.ID)) Then
                    f.ISSelected = True
                    If (f.QuantitySelected < f.MaxSelection) Then
                        f.IsAvailable = True
                    Else
                        f.IsAvailable = False
                    End If
                Else
                    f.IsAvailable = True
                    f.ISSelected = False
                    f.QuantitySelected = 0
                End If
            Else
                For Each child As BLFeature In f.Children.Values
                    If (f.SelectedChoices.Contains(child.ID)) Then
                        isANCestorSelected = True
                        ' Single-choice path. A child's position in SelectedChoices decides its
                        ' type. With MinChoiceSelection 2 and choices [A, B, C], A (index 0) and B
                        ' (index 1) become placeholders and C becomes a customization.
                        If (f.MaxSelection <= 1) Then
                            If (cartItems.ContainsKey(child.ID)) Then
                                Dim cartItem As CartSelections = cartItems(child.ID)
                                ' A cart entry marked IsIncluded leaves this child's type, price
                                ' and flags untouched.
                                If (cartItem.FeatureType <> FeatureType.IsIncluded) Then
                                    If (f.SelectedChoices.IndexOf(child.ID) < f.MinChoiceSelection) Then
                                        child.FeatureType = FeatureType.IsPlaceholder
                                        ' Only the two children whose IDs are set in application
                                        ' state get repriced. As placeholders they cost ListPrice
                                        ' less VIEWPRICEADJUST, when that value is set; as
                                        ' customizations they go back to ListPrice.
                                        If (child.ID = CStr(HttpContext.Current.Application("TOTALVIEWID")) Or child.ID = CStr(HttpContext.Current.Application("DIGITALVIEWID"))) Then
                                            If (HttpContext.Current.Application("VIEWPRICEADJUST") IsNot Nothing) Then
                                                child.Price = child.ListPrice - CDec(HttpContext.Current.Application("VIEWPRICEADJUST"))
                                            End If
                                        End If
                                    Else
                                        If (child.ID = CStr(HttpContext.Current.Application("TOTALVIEWID")) Or child.ID = CStr(HttpContext.Current.Application("DIGITALVIEWID"))) Then
                                            child.Price = child.ListPrice
                                        End If
                                        child.FeatureType = FeatureType.IsCustomization
                                    End If
                                    child.ISSelected = True
                                    child.IsAvailable = False
                                End If
                            Else
                                ' Same placeholder or customization rule as above, applied when
                                ' the child has no cart entry.
                                If (f.SelectedChoices.IndexOf(child.ID) < f.MinChoiceSelection) Then
                                    child.FeatureType = FeatureType.IsPlaceholder
                                    If (child.ID = CStr(HttpContext.Current.Application("TOTALVIEWID")) Or child.ID = CStr(HttpContext.Current.Application("DIGITALVIEWID"))) Then
                                        If (HttpContext.Current.Application("VIEWPRICEADJUST") IsNot Nothing) Then
                                            child.Price = child.ListPrice - CDec(HttpContext.Current.Application("VIEWPRICEADJUST"))
                                        End If
                                    End If
                                Else
                                    child.FeatureType = FeatureType.IsCustomization
                                    If (child.ID = CStr(HttpContext.Current.Application("TOTALVIEWID")) Or child.ID = CStr(HttpContext.Current.Application("DIGITALVIEWID"))) Then
                                        child.Price = child.ListPrice
                                    End If
                                End If
                                child.ISSelected = True
                                child.IsAvailable = False
                            End If
                        Else
                            ' Multi-choice path: the count is rebuilt from scratch by counting how
                            ' often the child's ID appears in SelectedChoices. For example,
                            ' choices [X, X] with MaxChoiceSelection 3 give quantity 2, and the
                            ' child stays available.
                            child.QuantitySelected = 0
                            For Each choice As String In f.SelectedChoices
                                If choice = child.ID Then
                                    child.ISSelected = True
                                    child.QuantitySelected += 1
                                    If child.QuantitySelected < f.MaxChoiceSelection Then
                                        child.IsAvailable = True
                                    Else
                                        child.IsAvailable = False
                                    End If
                                End If
                            Next
                        End If
                    Else
                        child.ISSelected = False
                        child.IsAvailable = True
                        child.QuantitySelected = 0
                    End If
                Next
                ' The parent counts as selected if at least one of its children is among its
                ' selected choices.
                f.ISSelected = isANCestorSelected
            End If
        Catch ex As Exception
            Throw New ApplicationException("Error refershing Feature", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each cart item is reset to available and unselected before the cart is emptied; once Clear
    ''' runs, the items are no longer there to iterate.
    ''' </summary>
    Sub ClearCart()
        For Each cartItem As ICartItem In m_cart.CartItems.Values
            Refresh(cartItem, True, False, New Dictionary(Of String, CartSelections))
        Next
        ' The cast relies on the constructor having created m_cart as a BLShoppingCart.
        CType(m_cart, BLShoppingCart).Clear()
    End Sub

    ''' <summary>
    ''' Dispatches on the item type. Bundles must exist in Bundles and plans in m_servicePlans under
    ''' item.ID, or the lookup fails and is wrapped as "Cannot refresh catalog".
    ''' </summary>
    Sub Refresh(ByVal item As ICartItem, ByVal available As Boolean, ByVal selected As Boolean, ByVal cartItems As Dictionary(Of String, CartSelections))
        Try
            Select Case item.Type
                Case ItemType.Bundle
                    Dim selectedBundle As BLBundle = CType(Bundles.Item(item.ID), BLBundle)
                    selectedBundle.IsSelected = selected
                    selectedBundle.IsAvailable = available
                    For Each child As BLServicePlan In selectedBundle.Children.Values
                        RefreshServicePlan(child, available, selected, cartItems)
                        ' Also refreshes the catalog's own entry for this plan ID, so the
                        ' standalone plan list shows the bundle's state.
                        If m_servicePlans.ContainsKey(child.ID) Then
                            RefreshServicePlan(CType(m_servicePlans(child.ID), BLServicePlan), available, selected, cartItems)
                        End If
                    Next
                Case ItemType.ServicePlan
                    Dim sp As BLServicePlan = CType(m_servicePlans.Item(item.ID), BLServicePlan)
                    RefreshServicePlan(sp, available, selected, cartItems)
                Case Else
                    Throw New ApplicationException("Unknown Type")
            End Select
        Catch aex As ApplicationException
            ' ApplicationExceptions, such as "Unknown Type" or a wrapped feature error, are
            ' rethrown as they are rather than wrapped a second time.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("Cannot refresh catalog", ex)
        End Try
    End Sub
End Class
