' Wraps a BLOrderManager for one web session and forwards order submission, confirmation,
' scheduling, appointment, cart, email and ELOA calls, sending the session ID as the tracking ID.
' Instance builds a new wrapper on each call, but every wrapper made in one session sends the same
' ID. Unlike ContentManager, it reads no session-stored configuration and always uses the default
' business constructor. Every forwarding method rethrows whatever the business object throws.
Imports DraviVio.CommonEntities.Library

Public Class OrderManager

#Region "Private & Plubic Vars "

    ''' <summary>
    ''' Session ID from the constructor, sent first on every business-object call.
    ''' </summary>
    Private _trackingID As String
    Private _om As BLOrderManager

#End Region

#Region "Constructor & Destroctor "
    ''' <summary>
    ''' Private; wrappers come only from Instance. Needs a current HttpContext with session state,
    ''' or the SessionID read fails.
    ''' </summary>
    Private Sub New()
        _om = New BLOrderManager()
        _trackingID = Web.HttpContext.Current.Session.SessionID
    End Sub

    Public Sub Destory()
        Try
            OrderManagerProxy.Destroy(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Properties "

    Friend ReadOnly Property TrackingID() As String
        Get
            Return _trackingID
        End Get
    End Property


    ''' <summary>
    ''' The forwarding methods read the business object through this property, so one assigned here
    ''' within the assembly receives their later calls.
    ''' </summary>
    Friend Property OrderManagerProxy() As BLOrderManager
        Get
            Return _om
        End Get
        Set(ByVal value As BLOrderManager)
            _om = value
        End Set
    End Property

#End Region

#Region "Public Methods "

    ''' <summary>
    ''' Returns a new wrapper on every call rather than a shared one.
    ''' </summary>
    Public Shared Function Instance() As OrderManager
        Try
            Return New OrderManager()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the business object's Boolean result unchanged.
    ''' </summary>
    Public Function SubmitOrder() As Boolean
        Try
            Return OrderManagerProxy.SubmitOrder(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetOrderConfirmations() As Dictionary(Of Enumerations.Category, IOrder.IOrderConfirmation)
        Try
            Return OrderManagerProxy.GetOrderConfirmations(TrackingID)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub GetConfirmationInfo(ByRef list As Dictionary(Of String, IConfirmation))
        Try
            OrderManagerProxy.GetConfirmationInfo(TrackingID, list)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub GetSchedule(ByRef schedule1 As IOrder.ISchedule, ByRef schedule2 As IOrder.ISchedule)
        Try
            OrderManagerProxy.GetSchedule(TrackingID, schedule1, schedule2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each of the two schedule types travels with its own list of strings, forwarded in the given
    ''' order.
    ''' </summary>
    Public Function SubmitSchedules(ByVal type1 As String, ByVal schedule1 As List(Of String), ByVal type2 As String, ByVal schedule2 As List(Of String)) As Boolean
        Try
            Return OrderManagerProxy.SubmitSchedules(TrackingID, type1, schedule1, type2, schedule2)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Sub GetAppointments(ByRef list As Dictionary(Of Enumerations.ScheduleType, IOrder.IAppointment))
        Try
            OrderManagerProxy.GetAppointments(TrackingID, list)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Forwards only the tracking ID; what the cart holds is decided by the business object.
    ''' </summary>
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

    ''' <summary>
    ''' The twenty-one ELOA fields are forwarded positionally after the tracking ID, so their order
    ''' must line up with the business object's SendELOA parameters.
    ''' </summary>
    Public Function SendELOA(ByVal userIDField As String, ByVal passwordField As String, ByVal eLOANameField As String, ByVal versionField As String, ByVal dNISField As String, ByVal telephoneNbrField As String, ByVal firstNameField As String, ByVal lastNameField As String, ByVal affiliateIDField As String, ByVal affiliateNameField As String, ByVal affiliateTypeField As String, ByVal decisionMakerField As String, ByVal securityTypeField As String, ByVal securityValueField As String, ByVal localField As String, ByVal localTollField As String, ByVal longDistanceField As String, ByVal e911Field As String, ByVal statusField As String, ByVal reasonCodeField As String, ByVal wTNsField As String()) As Boolean
        Try
            Return OrderManagerProxy.SendELOA(TrackingID, userIDField, passwordField, eLOANameField, versionField, dNISField, telephoneNbrField, firstNameField, lastNameField, affiliateIDField, affiliateNameField, affiliateTypeField, decisionMakerField, securityTypeField, securityValueField, localField, localTollField, longDistanceField, e911Field, statusField, reasonCodeField, wTNsField)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class
