' Shared helpers for the web library: a guarded one-time registration of the client remoting
' channel, thin wrappers over session state, and error logging to a message queue. Handlers call
' RegisterChannels before they use business proxies, and the constants are the session keys those
' proxies are stored under.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Web

Public Class Common

    ''' <summary>
    ''' Session keys; CatalogManager reads its stored value under CatalogManagerKey.
    ''' </summary>
    Friend Const CatalogManagerKey As String = "CatalogManager"
    Friend Const ContentManagerKey As String = "ContentManager"
    Friend Const AccountManagerKey As String = "AccountManager"
    Friend Const OrderManagerKey As String = "OrderManager"
    Friend Const SiteManagerKey As String = "SiteManager"
    Friend Const MyAccountRetUNameKey As String = "MyAccountRetUName"
    ''' <summary>
    ''' Shared lock, so concurrent requests cannot both see zero channels and register twice.
    ''' </summary>
    Private Shared ReadOnly channelLock As New Object()

    Public Shared Sub RegisterChannels()
        Dim channel As System.Runtime.Remoting.Channels.Http.HttpChannel = Nothing
        Dim properties As System.Collections.IDictionary = Nothing
        Try
            'Register our binary channel
            SyncLock channelLock
            ' Checks for any registered channel, not this one by name, so if a channel was
            ' registered elsewhere in the process this one is never added.
            If System.Runtime.Remoting.Channels.ChannelServices.RegisteredChannels.Length = 0 Then
                properties = New System.Collections.Hashtable()
                properties("name") = "Channel1"
                ' Behind the formatter, a sink that closes each HTTP response, so its connection is given back.
                Dim formatter As New System.Runtime.Remoting.Channels.BinaryClientFormatterSinkProvider()
                formatter.Next = New ResponseClosingSink()
                channel = New System.Runtime.Remoting.Channels.Http.HttpChannel(properties, formatter, New System.Runtime.Remoting.Channels.BinaryServerFormatterSinkProvider())
                ' The second argument, False, registers the channel without requiring channel
                ' security.
                System.Runtime.Remoting.Channels.ChannelServices.RegisterChannel(channel, False)
            End If
            End SyncLock
        Catch ex As Exception
            Throw ex
        Finally
            If Not properties Is Nothing Then
                properties = Nothing
            End If
            If Not channel Is Nothing Then
                channel = Nothing
            End If
        End Try

    End Sub

#Region "Session Managment Region"
    ''' <summary>
    ''' Session.Add overwrites an existing entry with the same name. Any failure, including having
    ''' no current session, becomes an ApplicationException with a fixed message.
    ''' </summary>
    Friend Shared Sub AddToSession(ByVal name As String, ByVal value As Object)
        Try
            System.Web.HttpContext.Current.Session.Add(name, value)
        Catch ex As Exception
            Throw New ApplicationException("Error adding data to session")
        End Try
    End Sub


    ''' <summary>
    ''' Returns Nothing when the name has no entry.
    ''' </summary>
    Friend Shared Function RetriveFromSession(ByVal name As String) As Object
        Try
            Return System.Web.HttpContext.Current.Session(name)
        Catch ex As Exception
            Throw New ApplicationException("Error retriving session data")
        End Try
    End Function


#End Region

#Region "Error Logging Functions"
    ''' <summary>
    ''' Logs a exception to the error queue
    ''' </summary>
    ''' <param name="ex"></param>
    ''' <param name="severity"></param>
    ''' <remarks></remarks>
    Public Shared Sub LogException(ByVal ex As Exception, ByVal severity As DraviVio.CommonEntities.Library.Enumerations.ExceptionSeverity)
        Try
            ' The queue path is the machine name followed directly by the application's
            ' ErrorQueueLocation value. A missing value converts to an empty string, which leaves
            ' just the machine name.
            Dim errorQueue As String = System.Environment.MachineName & CStr(System.Web.HttpContext.Current.Application("ErrorQueueLocation"))
            Dim errQ As DraviVio.CommonEntities.Library.MessageQComponent = New DraviVio.CommonEntities.Library.MessageQComponent()
            ' Only the message is sent, not the severity or stack trace. Any failure here is
            ' swallowed, so logging never throws into the caller.
            errQ.AddAMessage(errorQueue, ex.Message)
        Catch exe As Exception

        End Try

    End Sub


#End Region

End Class
