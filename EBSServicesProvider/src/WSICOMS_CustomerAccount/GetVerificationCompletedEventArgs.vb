' Wraps the outcome of an asynchronous GetVerification call so handlers can read a typed response,
' with the call's error or cancellation raised only when Result is read.
Option Strict On
Option Explicit On


Namespace WSICOMS_CustomerAccount
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetVerificationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw return values of the service call; only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As GetVerificationResponse
            Get
                ' Throws the stored error, wrapped, or a cancellation error first, so a failed or
                ' cancelled call never reaches the cast below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetVerificationResponse)
            End Get
        End Property
    End Class
    
End Namespace
