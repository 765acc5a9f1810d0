Imports System.Web
Imports System.Collections.Generic

''' <summary>
''' Abstract client for affiliate orders. It mirrors OrderClient step for step but works with
''' IAffiliateOrder types. Confirmations come back as a list rather than a category-keyed
''' dictionary, so several confirmations of one category can coexist. There is no SendELOA.
''' Every member takes the tracking ID as an argument instead of reading the inherited
''' TrackingID property. GetSchedule, GetConfirmationInfo and GetAppointments return their
''' results through ByRef arguments, so callers must pass variables, not expressions.
''' ClearShoppingCart is documented to be called only after the order is scheduled.
''' </summary>
Public MustInherit Class AffiliateOrderClient
    Inherits GenericClient

    ''' <summary>
    ''' Submit orders
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function SubmitOrder(ByVal trackingID As String) As Boolean

    ''' <summary>
    ''' Gets order confirmations
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function GetOrderConfirmations(ByVal trackingID As String) As List(Of IAffiliateOrder.IAffiliateOrderConfirmation)
    ''' <summary>
    ''' Gets Confirmation infos
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub GetConfirmationInfo(ByVal trackID As String, ByRef list As Dictionary(Of String, IConfirmation))
    ''' <summary>
    ''' Gets Schedule
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub GetSchedule(ByVal trackingID As String, ByRef schedule1 As IAffiliateOrder.IAffiliateSchedule, ByRef schedule2 As IAffiliateOrder.IAffiliateSchedule)
    ''' <summary>
    ''' Submit schedules
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Function SubmitSchedules(ByVal trackingID As String, ByVal type1 As String, ByVal schedule1 As List(Of String), ByVal type2 As String, ByVal schedule2 As List(Of String)) As Boolean
    ''' <summary>
    ''' Gets Installation appointments;
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub GetAppointments(ByVal trackingID As String, ByRef list As Dictionary(Of Enumerations.ScheduleType, IAffiliateOrder.IAffiliateAppointment))
    ''' <summary>
    ''' Clears Shopping cart;
    ''' gets called after order is scheduled;
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub ClearShoppingCart(ByVal trackingID As String)
    ''' <summary>
    ''' Sends order confirmations to user;
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Function SendOrderConfirmationEmail(ByVal trackingID As String) As Boolean
End Class
