Imports System
Imports System.Messaging

<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Public Class MessageQComponent
    Inherits System.ComponentModel.Component

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
        
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso m_components IsNot Nothing Then
            m_components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private m_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MessageQueue1 = New System.Messaging.MessageQueue
        '
        'MessageQueue1
        '
        Me.MessageQueue1.Path = "mqhost.example\Private$\PortalErrorLogging"

    End Sub
    Friend WithEvents MessageQueue1 As System.Messaging.MessageQueue

    Public Sub AddAMessage(ByVal strPath As String, ByVal strMessage As String)
        MessageQueue1.Path = strPath
        MessageQueue1.Formatter = New System.Messaging.XmlMessageFormatter
        MessageQueue1.Send(strMessage)
    End Sub

    Public Sub AddAMessage(ByVal strPath As String, ByVal errObj As Object)
        MessageQueue1.Path = strPath
        MessageQueue1.Formatter = New System.Messaging.XmlMessageFormatter
        MessageQueue1.Send(errObj)
    End Sub

    Public Function GetAllMessages(ByVal strPath As String) As System.Messaging.Message()
        MessageQueue1.Path = strPath
        Return MessageQueue1.GetAllMessages()

    End Function

    Public Sub PurgeAllMessages(ByVal strPath As String)
        MessageQueue1.Path = strPath
        MessageQueue1.Purge()
    End Sub

End Class
