' Holds a customer's cart of bundles and service plans keyed by ID and prices it on demand.
' MonthlyTotal walks each top-level item down through its plans and features via
' TotalServicePlanPrice. OneTimeTotal rebuilds the install and one-time charge list through
' GetOneTimeChargeItems and CalculateOneTimeCharge, which both add into the shared m_oneTimeTotal
' field. The lookup methods walk the same tree to find an item, a feature, a choice or a choice's
' parent feature by ID. That tree runs from cart item to service plan to feature to choice; a
' plain service plan's Children are treated as its features.
Imports DraviVio.CommonEntities.Library.Enumerations
Imports DraviVio.CommonEntities.Library.Interfaces

''' <summary>
''' Marked Serializable, so serializing a cart also serializes the items it holds, and those must be
''' serializable as well.
''' </summary>
<Serializable()> Public Class BLShoppingCart
    Implements ICart


    ''' <summary>
    ''' Only top-level items are stored here, keyed by ID; plans, features and choices are reached
    ''' through each item's Children and Features.
    ''' </summary>
    Private m_cartItems As Dictionary(Of String, ICartItem)
    ''' <summary>
    ''' Running sum written by GetOneTimeChargeItems and CalculateOneTimeCharge; it is reset to 0 at
    ''' the start of each rebuild and by Clear.
    ''' </summary>
    Private m_oneTimeTotal As Decimal
    ''' <summary>
    ''' Last charge list built when OneTimeTotal is read; it stays Nothing until the first such
    ''' read.
    ''' </summary>
    Private m_oneTimeCharges As Dictionary(Of String, Decimal)
    ''' <summary>
    ''' Public and writable from outside; CanUndo only reads it and Clear sets it back to False.
    ''' </summary>
    Public m_undo As Boolean = False
    ''' <summary>
    ''' Backing flag shared by the read-only Submitted and the writable OrderSubmitted.
    ''' </summary>
    Private m_submitted As Boolean

#Region "Properties"

    Public Sub New()
        m_cartItems = New Dictionary(Of String, ICartItem)
        m_submitted = False
        m_oneTimeTotal = 0
    End Sub

#Region "CartItems Property"
    ''' <summary>
    ''' Dictionary of CartItems has Customer selected options. 
    ''' </summary>
    Public ReadOnly Property CartItems() As Dictionary(Of String, ICartItem) Implements ICart.CartItems
        Get
            Return m_cartItems
        End Get
    End Property
#End Region

#Region "CanUndo Property"
    Public ReadOnly Property CanUndo() As Boolean Implements ICart.CanUndo
        Get
            Return m_undo
        End Get
    End Property
#End Region

#Region "MonthlyTotal Property"
    Public ReadOnly Property MonthlyTotal() As Decimal Implements ICart.MonthlyTotal
        Get
            Dim totalAmount As Decimal = 0
            Try
                For Each component As ICartItem In m_cartItems.Values
                    ' A bundle adds its own Price plus the feature totals of each child plan; the
                    ' child plans' own Price values are not added.
                    If component.Type = ItemType.Bundle Then
                        Dim b As BLBundle = CType(component, BLBundle)
                        totalAmount = totalAmount + b.Price
                        For Each sp As BLServicePlan In component.Children.Values
                            totalAmount = totalAmount + TotalServicePlanPrice(sp)
                        Next
                    Else
                        ' Every non-bundle item must be a BLServicePlan, or the cast throws
                        ' InvalidCastException. Example: Price 30 plus a selected monthly Number
                        ' feature with price 5 and quantity 2 gives 30 + 10 = 40.
                        Dim sp As BLServicePlan = CType(component, BLServicePlan)
                        totalAmount = totalAmount + sp.Price
                        totalAmount = totalAmount + TotalServicePlanPrice(sp)
                    End If
                Next
                Return totalAmount
            Catch ex As Exception
                Throw ex
            End Try

        End Get
    End Property
#End Region


#Region "OneTimeTotal Property"
    Public ReadOnly Property OneTimeTotal() As Decimal Implements ICart.OneTimeTotal
        Get
            ' Each read rebuilds both the charge list and m_oneTimeTotal from the current items,
            ' so the result tracks later selection changes.
            m_oneTimeCharges = GetOneTimeChargeItems() 'm_oneTimeCharges will be updated when called GetOneTimeChargeItems
            Return m_oneTimeTotal
        End Get
    End Property


#End Region

#Region "OneTimeTotal Property"
    Public ReadOnly Property GrandTotal() As Decimal Implements ICart.GrandTotal
        Get
            ' Reading GrandTotal also refreshes OneTimeChargeItems, because it reads OneTimeTotal.
            Return MonthlyTotal + OneTimeTotal
        End Get
    End Property

    Public ReadOnly Property OneTimeChargeItems() As Dictionary(Of String, Decimal) Implements ICart.OneTimeChargeItems
        Get
            ' Returns the list from the most recent OneTimeTotal read without recomputing it.
            Return m_oneTimeCharges
        End Get

    End Property

    ''' <summary>
    ''' Builds a fresh name-to-amount list and total from install prices and the one-time feature
    ''' charges of every plan. Example: an install price of 50 and a selected one-time feature
    ''' priced 20 with quantity 1 give a total of 70 and two entries.
    ''' </summary>
    Private Function GetOneTimeChargeItems() As Dictionary(Of String, Decimal)
        Dim iRes As New Dictionary(Of String, Decimal)
        m_oneTimeTotal = 0

        Try
            If Not m_cartItems Is Nothing AndAlso m_cartItems.Count > 0 Then
                For Each cartItem As ICartItem In m_cartItems.Values
                    ' Zero install prices add no entry. A description that matches a later feature
                    ' name makes CalculateOneTimeCharge skip that feature.
                    If Not cartItem.InstallPrice = 0 Then
                        m_oneTimeTotal += cartItem.InstallPrice
                        ' Keyed by InstallDescription: items with the same description share one
                        ' entry holding the sum of their install prices.
                        iRes(cartItem.InstallDescription) = If(iRes.ContainsKey(cartItem.InstallDescription), iRes(cartItem.InstallDescription), 0D) + cartItem.InstallPrice
                    End If
                    ' For a bundle, only its child plans' features are scanned, not features on
                    ' the bundle itself.
                    If cartItem.Type = ItemType.Bundle Then

                        For Each subCartItem As BLServicePlan In cartItem.Children.Values
                            CalculateOneTimeCharge(subCartItem, iRes)
                        Next
                    Else
                        CalculateOneTimeCharge(CType(cartItem, BLServicePlan), iRes)
                    End If

                Next
            End If
            Return iRes
        Catch ex As Exception
            Throw ex
        End Try

    End Function


#End Region


    Public ReadOnly Property Submitted() As Boolean Implements ICart.Submitted
        Get
            Return m_submitted
        End Get
    End Property

    ''' <summary>
    ''' The only member here that can change the submitted flag.
    ''' </summary>
    Public Property OrderSubmitted() As Boolean
        Get
            Return m_submitted
        End Get
        Set(ByVal value As Boolean)
            m_submitted = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the selected one-time features and choices of one plan to the list and to
    ''' m_oneTimeTotal. A feature counts only if it is selected.
    ''' </summary>
    Private Sub CalculateOneTimeCharge(ByVal sp As BLServicePlan, ByVal list As Dictionary(Of String, Decimal))
        Try
            For Each feature As BLFeature In sp.Features.Values
                If feature.ISSelected Then
                    ' When a feature has choices, only its selected one-time choices are charged;
                    ' the feature's own price is ignored.
                    If feature.Children.Count > 0 Then
                        For Each choice As BLFeature In feature.Children.Values
                            If choice.ISSelected AndAlso choice.PriceFrequency = BLPriceFrequency.OneTime Then
                                ' The first entry for a name wins. Later features or choices with
                                ' the same name are not added to the list or to the total.
                                If Not list.ContainsKey(choice.Name) Then
                                    list.Add(choice.Name, choice.Price)
                                    m_oneTimeTotal += choice.Price
                                End If
                            End If
                        Next
                    Else
                        If (feature.PriceFrequency = BLPriceFrequency.OneTime) Then
                            If Not list.ContainsKey(feature.Name) Then
                                ' Example: price 20 and QuantitySelected 3 give 60. Choice prices
                                ' above are not multiplied by quantity.
                                list.Add(feature.Name, feature.Price * feature.QuantitySelected)
                                m_oneTimeTotal = m_oneTimeTotal + (feature.Price * feature.QuantitySelected)
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Wraps any failure, keeping the original as the inner exception.
            Throw New ApplicationException("Cannot calculate One time charges", ex)

        End Try

    End Sub

    ''' <summary>
    ''' Sums the recurring charges of one plan's features, excluding the plan's own Price. Unlike
    ''' CalculateOneTimeCharge, a choice is counted whether or not its parent feature is selected.
    ''' </summary>
    Private Function TotalServicePlanPrice(ByVal sp As BLServicePlan) As Decimal
        Dim totalAmount As Decimal = 0
        For Each feature As BLFeature In sp.Features.Values
            If feature.Children Is Nothing OrElse feature.Children.Count = 0 Then
                ' A leaf feature counts only if it is selected and is not of the IsIncluded type.
                If feature.ISSelected AndAlso feature.FeatureType <> FeatureType.IsIncluded Then
                    ' Number inputs count only monthly prices, multiplied by quantity; every other
                    ' input type adds Price once, whatever its frequency.
                    If feature.InputType = InputType.Number Then
                        If feature.PriceFrequency = BLPriceFrequency.Monthly Then
                            totalAmount = totalAmount + (feature.Price * feature.QuantitySelected)
                        End If
                    Else
                        totalAmount = totalAmount + (feature.Price)
                    End If
                End If
            Else
                For Each choice As BLFeature In feature.Children.Values
                    If choice.ISSelected AndAlso choice.PriceFrequency <> BLPriceFrequency.OneTime Then
                        ' Among selected non-one-time choices, customizations are always added.
                        ' Placeholders are added only for the listed categories or the two
                        ' configured IDs.
                        If choice.FeatureType = FeatureType.IsCustomization Then
                            totalAmount = totalAmount + (choice.Price)
                        ElseIf choice.FeatureType = FeatureType.IsPlaceholder Then
                            Select Case choice.FeatureCategory
                                Case Enumerations.FeatureCategory.Hours, Enumerations.FeatureCategory.Extras, Enumerations.FeatureCategory.ExtraHours, Enumerations.FeatureCategory.HDPackage
                                    totalAmount = totalAmount + (choice.Price)
                            End Select
                            ' Needs a live ASP.NET request, since HttpContext.Current is Nothing
                            ' outside one. The IDs are read from application state and compared as
                            ' strings.
                            If choice.ID = CStr(Web.HttpContext.Current.Application.Item("TOTALVIEWID")) Or choice.ID = CStr(Web.HttpContext.Current.Application.Item("DIGITALVIEWID")) Then
                                totalAmount = totalAmount + (choice.Price)
                            End If
                        End If
                    End If
                Next
            End If
        Next
        Return totalAmount
    End Function
#End Region

#Region "AddCartItem Method"
    ''' <summary>
    ''' Add the item to the cart
    ''' </summary>
    ''' <param name="item"></param>
    ''' <remarks>This function can be called as many times for the same item.
    ''' The code makes sure there is only one instance of a cart item in the cart</remarks>
    Public Sub AddCartItem(ByVal item As ICartItem)
        Dim component As ICartItem
        If m_cartItems Is Nothing Then
            m_cartItems = New Dictionary(Of String, ICartItem)
        End If
        ' The duplicate check also matches IDs of children of items already in the cart, so such
        ' an item is not added again at the top level.
        If Not ContainsThisKey(item.ID) Then
            ' Only bundles and service plans are added; any other item type is ignored without
            ' error.
            If item.Type = ItemType.Bundle Then
                Dim b As BLBundle
                b = CType(item, BLBundle)
                ' Adding an item marks it selected and not available, changing the caller's object
                ' rather than a copy.
                b.IsSelected = True
                b.IsAvailable = False
                component = b
                m_cartItems.Add(item.ID, component)
            ElseIf item.Type = ItemType.ServicePlan Then
                Dim sp As BLServicePlan
                sp = CType(item, BLServicePlan)
                sp.IsSelected = True
                sp.IsAvailable = False
                m_cartItems.Add(item.ID, sp)
            End If
        End If
    End Sub

#End Region

#Region "RemoveCartItem Method"
    Public Sub RemoveCartItem(ByVal ID As String)
        ' Removes only a top-level entry; an unknown ID leaves the cart unchanged.
        m_cartItems.Remove(ID)
    End Sub
#End Region

    ''' <summary>
    ''' Returns the feature whose Children contain a choice with the given ID, or Nothing. Bundles
    ''' are searched through each plan's Features, plain plans through their Children.
    ''' </summary>
    Public Function FindPlaceholder(ByVal ID As String) As BLFeature
        Try
            For Each item As ICartItem In m_cartItems.Values
                If item.Type = ItemType.Bundle Then
                    For Each sp As BLServicePlan In item.Children.Values
                        For Each placeholder As BLFeature In sp.Features.Values
                            For Each choice As BLFeature In placeholder.Children.Values
                                If choice.ID = ID Then
                                    Return placeholder
                                End If
                            Next
                        Next
                    Next
                ElseIf item.Type = ItemType.ServicePlan Then
                    For Each placeholder As BLFeature In item.Children.Values
                        For Each choice As BLFeature In placeholder.Children.Values
                            If choice.ID = ID Then
                                Return placeholder
                            End If
                        Next
                    Next
                End If
            Next
            Return Nothing
        Catch ex As Exception
            ' Wraps the failure with the original as the inner exception.
            Throw New ApplicationException("Error finding customization for the give choice", ex)
        End Try
    End Function

#Region "ContainsThisKey Method"
    ''' <summary>
    ''' Searches top-level IDs and one level of children, returning at the first match.
    ''' </summary>
    Public Function ContainsThisKey(ByVal ID As String) As Boolean
        For Each item As ICartItem In m_cartItems.Values
            If item.ID = ID Then
                Return True
            Else
                For Each subItem As ISubCartItem In item.Children.Values
                    If subItem.ID = ID Then
                        Return True
                    End If
                Next

            End If
        Next
        Return False
    End Function
#End Region


#Region "Return Feature object from Cart"
    ''' <summary>
    ''' Returns the first matching feature or choice, or Nothing. A feature with choices is matched
    ''' only through its choices, never by its own ID.
    ''' </summary>
    Public Function ContainsThisFeature(ByVal ID As String) As BLFeature
        Try
            For Each item As ICartItem In m_cartItems.Values
                If item.Type = ItemType.Bundle Then
                    For Each sp As ISubCartItem In item.Children.Values
                        For Each feature As ISubCartItem In sp.Children.Values
                            Dim f As BLFeature
                            f = CType(feature, BLFeature)
                            ' Each child of a bundle's plan is cast to BLFeature, so it must be
                            ' one.
                            If Not f.Children Is Nothing AndAlso f.Children.Count > 0 Then
                                For Each choice As BLFeature In f.Children.Values
                                    If choice.ID = ID Then
                                        Return choice
                                    End If
                                Next
                            Else
                                If f.ID = ID Then
                                    Return f
                                End If
                            End If
                        Next
                    Next
                Else
                    For Each feature As BLFeature In item.Children.Values
                        If Not feature.Children Is Nothing AndAlso feature.Children.Count > 0 Then
                            For Each choice As BLFeature In feature.Children.Values
                                If choice.ID = ID Then
                                    Return choice
                                End If
                            Next
                        Else
                            If feature.ID = ID Then
                                Return feature
                            End If
                        End If
                    Next
                End If
            Next
            Return Nothing
        Catch ex As Exception
            Throw New ApplicationException("Error finding the feature in cart", ex)
        End Try

    End Function
#End Region

#Region "Get ParentFeature"
    ''' <summary>
    ''' Returns the feature that owns the choice with the given ID. A childless feature whose own ID
    ''' matches is returned as itself.
    ''' </summary>
    Public Function GetParentFeature(ByVal ID As String, Optional ByVal parentid As String = Nothing) As ISubCartItem
        Try
            For Each item As ICartItem In m_cartItems.Values
                If item.Type = ItemType.Bundle Then
                    For Each sp As ISubCartItem In item.Children.Values
                        For Each feature As ISubCartItem In sp.Children.Values
                            If Not feature.Children Is Nothing AndAlso feature.Children.Count > 0 Then
                                For Each choice As ISubCartItem In feature.Children.Values
                                    If choice.ID = ID Then
                                        ' With parentid given, a matching choice under a different
                                        ' feature is passed over and the search continues.
                                        If Not parentid Is Nothing Then
                                            If feature.ID = parentid Then
                                                Return feature
                                            End If
                                        Else
                                            Return feature
                                        End If
                                    End If
                                Next
                            Else
                                If feature.ID = ID Then
                                    Return feature
                                End If
                            End If
                        Next
                    Next
                Else
                    For Each feature As ISubCartItem In item.Children.Values
                        If Not feature.Children Is Nothing AndAlso feature.Children.Count > 0 Then
                            For Each choice As ISubCartItem In feature.Children.Values
                                If choice.ID = ID Then
                                    If Not parentid Is Nothing Then
                                        If feature.ID = parentid Then
                                            Return feature
                                        End If
                                    Else
                                        Return feature
                                    End If
                                End If
                            Next
                        Else
                            If feature.ID = ID Then
                                Return feature
                            End If
                        End If
                    Next
                End If
            Next
            Return Nothing
        Catch ex As Exception
            Throw New ApplicationException("Error finding Customization for the given choice", ex)
        End Try
    End Function

#End Region


    Public Sub UpdateCartItemsPrice()

    End Sub

    ''' <summary>
    ''' Finds the category of a top-level item or a bundle's child. A matching bundle ID itself
    ''' gives UnSpecified.
    ''' </summary>
    Public Function GetCartItemCategory(ByVal id As String) As Enumerations.Category
        Try
            For Each item As ICartItem In m_cartItems.Values
                If item.Type = ItemType.Bundle Then
                    If item.ID = id Then
                        Return Enumerations.Category.UnSpecified
                    End If
                    For Each subItem As ISubCartItem In item.Children.Values
                        If subItem.ID = id Then
                            Return subItem.Category
                        End If
                    Next
                Else
                    If item.ID = id Then
                        Return item.Category
                    End If
                End If

            Next
        Catch ex As Exception
            Throw New ApplicationException("Cannot find item Category", ex)
        End Try
    End Function
    ''' <summary>
    ''' Empties the items and resets the undo flag and the one-time total. The submitted flag and
    ''' the last charge list keep their values.
    ''' </summary>
    Public Sub Clear()
        m_cartItems.Clear()
        m_undo = False
        m_oneTimeTotal = 0
    End Sub

End Class
