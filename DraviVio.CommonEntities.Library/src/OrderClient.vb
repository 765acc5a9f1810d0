' Declares the abstract order flow a concrete client supplies, with every member keyed by a
' tracking ID. The flow covers submitting the order, reading confirmations by category, fetching
' and submitting two installation schedules, reading appointments by schedule type, clearing the
' cart and sending confirmation email. GetSchedule, GetAppointments and GetConfirmationInfo hand
' results back through ByRef parameters instead of return values. SubmitSchedules takes each
' schedule as a type String plus a List of Strings, two of each.
Imports System.Web
Imports System.Collections.Generic

''' <summary>
''' Matches AffiliateOrderClient member for member, with three differences. Confirmations come back
''' as a Dictionary keyed by Enumerations.Category, so there is at most one per category, rather
''' than as a list. The schedule and appointment types are the IOrder ones. SendELOA is added; it
''' takes twenty-one positional Strings, tracking ID included, then a String array, so swapped
''' arguments still compile.
''' </summary>
Public MustInherit Class OrderClient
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
    Public MustOverride Function GetOrderConfirmations(ByVal trackingID As String) As Dictionary(Of Enumerations.Category, IOrder.IOrderConfirmation)
    ''' <summary>
    ''' Gets Confirmation infos
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub GetConfirmationInfo(ByVal trackID As String, ByRef list As Dictionary(Of String, IConfirmation))
    ''' <summary>
    ''' Gets Schedule
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub GetSchedule(ByVal trackingID As String, ByRef schedule1 As IOrder.ISchedule, ByRef schedule2 As IOrder.ISchedule)
    ''' <summary>
    ''' Submit schedules
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Function SubmitSchedules(ByVal trackingID As String, ByVal type1 As String, ByVal schedule1 As List(Of String), ByVal type2 As String, ByVal schedule2 As List(Of String)) As Boolean
    ''' <summary>
    ''' Gets Installation appointments;
    ''' </summary>
    ''' <remarks></remarks>
    Public MustOverride Sub GetAppointments(ByVal trackingID As String, ByRef list As Dictionary(Of Enumerations.ScheduleType, IOrder.IAppointment))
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
    ''' <summary>
    ''' Sends ELOA to AFL 
    ''' </summary>
    ''' <param name="trackingID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride Function SendELOA(ByVal trackingID As String, _
                                  ByVal userIDField As String, _
                                  ByVal passwordField As String, _
                                  ByVal eLOANameField As String, _
                                  ByVal versionField As String, _
                                  ByVal dNISField As String, _
                                  ByVal telephoneNbrField As String, _
                                  ByVal firstNameField As String, _
                                  ByVal lastNameField As String, _
                                  ByVal affiliateIDField As String, _
                                  ByVal affiliateNameField As String, _
                                  ByVal affiliateTypeField As String, _
                                  ByVal decisionMakerField As String, _
                                  ByVal securityTypeField As String, _
                                  ByVal securityValueField As String, _
                                  ByVal localField As String, _
                                  ByVal localTollField As String, _
                                  ByVal longDistanceField As String, _
                                  ByVal e911Field As String, _
                                  ByVal statusField As String, _
                                  ByVal reasonCodeField As String, _
                                  ByVal wTNsField() As String) As Boolean

End Class
