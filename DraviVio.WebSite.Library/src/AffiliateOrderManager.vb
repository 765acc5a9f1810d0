Imports DraviVio.CommonEntities.Library

''' <summary>
''' Same per-request pattern as AccountManager, with its own session key and business object. Both
''' classes key their calls by the same SessionID.
''' </summary>
Public Class AffiliateOrderManager
    Private _trackingID As String
    Private _om As BLAffiliateOrderManager

    Private Sub New()
        ' The key is the one BLAffiliateOrderManager saves its state under. The value must be a
        ' Dictionary(Of String, Object), or CType throws.
        Dim o As Object = System.Web.HttpContext.Current.Session(BLCommon.AffiliateOrderManagerKey)
        If Not o Is Nothing Then
            _om = New BLAffiliateOrderManager(CType(o, Dictionary(Of String, Object)))
        Else
            _om = New BLAffiliateOrderManager()
        End If

        _trackingID = System.Web.HttpContext.Current.Session.SessionID
    End Sub

    ''' <summary>Identify the current sioperson</summary>
    Friend ReadOnly Property TrackingID() As String
        Get
            Return _trackingID
        End Get
    End Property

    ''' <summary>Proxy for the real OrderManager instance</summary>
    Friend Property OrderManagerProxy() As BLAffiliateOrderManager
        Get
            Return _om
        End Get
        Set(ByVal value As BLAffiliateOrderManager)
            _om = value
        End Set
    End Property

    ''' <summary>Get a reference to the current OrderManager instance</summary>
    Public Shared Function Instance() As AffiliateOrderManager
        Try
            ' Builds a new wrapper on every call, as AccountManager.Instance does.
            Return New AffiliateOrderManager()
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>Submit the order and cease access to the order.</summary>
    Public Function SubmitOrder() As Boolean
        Try
            Return OrderManagerProxy.SubmitOrder(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetOrderConfirmations() As List(Of IAffiliateOrder.IAffiliateOrderConfirmation)
        Try

            Return OrderManagerProxy.GetOrderConfirmations(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>get payment confirmation info if applicable and set the result(s) to confirmation property of appropriate object in the list passed parameter.</summary>
    ''' <param name="list">List of products to place in the bill.</param>
    Public Sub GetConfirmationInfo(ByRef list As Dictionary(Of String, IConfirmation))
        Try
            ' ByRef, so the business layer may fill the caller's dictionary or replace it. The
            ' caller's variable sees either outcome.
            OrderManagerProxy.GetConfirmationInfo(TrackingID, list)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub GetSchedule(ByRef schedule1 As IAffiliateOrder.IAffiliateSchedule, ByRef schedule2 As IAffiliateOrder.IAffiliateSchedule)
        Try
            ' Both schedules are ByRef outputs, and any values passed in may be overwritten.
            OrderManagerProxy.GetSchedule(TrackingID, schedule1, schedule2)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function SubmitSchedules(ByVal type1 As String, ByVal schedule1 As List(Of String), ByVal type2 As String, ByVal schedule2 As List(Of String)) As Boolean
        Try
            Return OrderManagerProxy.SubmitSchedules(TrackingID, type1, schedule1, type2, schedule2)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Sub GetAppointments(ByRef list As Dictionary(Of Enumerations.ScheduleType, IAffiliateOrder.IAffiliateAppointment))
        Try
            ' ByRef, so the caller's dictionary may be filled in place or replaced.
            OrderManagerProxy.GetAppointments(TrackingID, list)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub ClearShoppingCart()
        Try
            OrderManagerProxy.ClearShoppingCart(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub SendOrderConfirmationEmail()
        Try
            OrderManagerProxy.SendOrderConfirmationEmail(TrackingID)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


End Class
