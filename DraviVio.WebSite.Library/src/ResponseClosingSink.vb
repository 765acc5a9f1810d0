Option Explicit On
Option Strict On
Imports System.Collections
Imports System.IO
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Messaging
''' <summary>
''' Client channel sink (and its provider) set behind the binary formatter: reads each response
''' into memory and closes the HTTP response stream, which the formatter leaves open, so that the
''' call's connection to the gateway is given back.
''' </summary>
''' <remarks></remarks>
Public Class ResponseClosingSink
    Implements IClientChannelSinkProvider, IClientChannelSink

    ''' <summary>
    ''' The provider to follow this one in the chain; CreateSink asks it for the sink that each new
    ''' instance wraps.
    ''' </summary>
    Private _nextProvider As IClientChannelSinkProvider
    ''' <summary>
    ''' Set only on instances built by CreateSink, and every sink member below relies on it.
    ''' </summary>
    Private _nextSink As IClientChannelSink

#Region " IClientChannelSinkProvider Members "
    Public Property [Next]() As IClientChannelSinkProvider Implements IClientChannelSinkProvider.Next
        Get
            Return _nextProvider
        End Get
        Set(ByVal value As IClientChannelSinkProvider)
            _nextProvider = value
        End Set
    End Property

    Public Function CreateSink(ByVal channel As IChannelSender, ByVal url As String, ByVal remoteChannelData As Object) As IClientChannelSink Implements IClientChannelSinkProvider.CreateSink
        Dim sink As New ResponseClosingSink()
        ' A fresh instance wraps each sink the next provider builds for this channel and URL, so
        ' this step sits between the formatter and the sinks after it.
        sink._nextSink = _nextProvider.CreateSink(channel, url, remoteChannelData)
        Return sink
    End Function
#End Region

#Region " IClientChannelSink Members "
    Public Sub ProcessMessage(ByVal msg As IMessage, ByVal requestHeaders As ITransportHeaders, ByVal requestStream As Stream, ByRef responseHeaders As ITransportHeaders, ByRef responseStream As Stream) Implements IClientChannelSink.ProcessMessage
        ' The later sinks fill responseStream first; it is then swapped for an in-memory copy, so
        ' the formatter above reads the copy after the network stream is already closed.
        _nextSink.ProcessMessage(msg, requestHeaders, requestStream, responseHeaders, responseStream)
        responseStream = InMemory(responseStream)
    End Sub

    Public Sub AsyncProcessRequest(ByVal sinkStack As IClientChannelSinkStack, ByVal msg As IMessage, ByVal headers As ITransportHeaders, ByVal stream As Stream) Implements IClientChannelSink.AsyncProcessRequest
        ' Pushing Me with no state has the stack call AsyncProcessResponse here when the reply
        ' arrives.
        sinkStack.Push(Me, Nothing)
        _nextSink.AsyncProcessRequest(sinkStack, msg, headers, stream)
    End Sub

    Public Sub AsyncProcessResponse(ByVal sinkStack As IClientResponseChannelSinkStack, ByVal state As Object, ByVal headers As ITransportHeaders, ByVal stream As Stream) Implements IClientChannelSink.AsyncProcessResponse
        ' The same swap as the synchronous path, made before the reply moves up the stack.
        sinkStack.AsyncProcessResponse(headers, InMemory(stream))
    End Sub

    Public Function GetRequestStream(ByVal msg As IMessage, ByVal headers As ITransportHeaders) As Stream Implements IClientChannelSink.GetRequestStream
        ' Requests pass through unchanged; only responses are buffered.
        Return _nextSink.GetRequestStream(msg, headers)
    End Function

    Public ReadOnly Property NextChannelSink() As IClientChannelSink Implements IClientChannelSink.NextChannelSink
        Get
            Return _nextSink
        End Get
    End Property

    Public ReadOnly Property Properties() As IDictionary Implements IChannelSinkBase.Properties
        Get
            Return _nextSink.Properties
        End Get
    End Property
#End Region

    Private Shared Function InMemory(ByVal stream As Stream) As Stream
        ' A missing response stays Nothing.
        If stream Is Nothing Then Return Nothing
        Dim buffer As New MemoryStream()
        Try
            stream.CopyTo(buffer)
        Finally
            ' Closing in Finally releases the response stream even if the copy fails, at the cost
            ' of holding the whole reply in memory.
            stream.Close()
        End Try
        ' After copying, say, 512 bytes, Position is 512; rewinding to 0 lets the reader start at
        ' the first byte.
        buffer.Position = 0
        Return buffer
    End Function

End Class
