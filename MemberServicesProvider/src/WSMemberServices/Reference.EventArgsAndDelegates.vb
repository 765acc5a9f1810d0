Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSMemberServices
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class deleteModemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply values exactly as handed in. Arrays are reference types, so this is the
        ''' caller's array, not a copy, and later changes to it show through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build one. A Nothing or empty results array is
        ''' accepted here and only fails once Result is read after a successful call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base keeps exception, cancelled and userState behind Error, Cancelled and
            ' UserState, which are the values RaiseExceptionIfNecessary tests.
            MyBase.New(exception, cancelled, userState)
            ' Stored after the base call because VB requires MyBase.New to be the first statement
            ' in a constructor. The assignment never looks at the array's length or contents. For
            ' example, results = New Object() {} with no error and no cancellation is stored
            ' without complaint, and the failure appears only at the first read of Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' This check must stay ahead of the index below. If Error was passed in, it throws
                ' a TargetInvocationException wrapping it. Otherwise, if the call was cancelled,
                ' it throws InvalidOperationException. Either way a failed call reports its own
                ' error rather than whatever reading results would raise.
                Me.RaiseExceptionIfNecessary
                ' Only element 0 is read. An empty array raises IndexOutOfRangeException and a
                ' Nothing array raises NullReferenceException. A Nothing element comes back as
                ' Nothing, and an element of another type raises InvalidCastException. Nothing is
                ' cached, so every read repeats the check and the cast.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class resetModemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the resetModem reply values. Result reads element 0 and casts it, so the shape it
        ''' expects is a one-element array such as New Object() {r}, where r is a WSResult or
        ''' Nothing.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Takes the reply array, the failure if any, the cancel flag and the caller's token, and
        ''' checks none of them. A combination such as an exception together with cancelled = True
        ''' is accepted here, and Result later resolves it in favour of the exception.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Hands the three status values to AsyncCompletedEventArgs, whose Error, Cancelled and
            ' UserState properties then return them unchanged. When several resetModem calls are
            ' outstanding at once, userState is what lets a handler match this completion to the
            ' call that started it.
            MyBase.New(exception, cancelled, userState)
            ' The field keeps the reference and no copy is made. If whoever holds the array later
            ' writes results(0) = other, the next read of Result returns other.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Same order as deleteModemCompletedEventArgs: the error or cancellation is thrown
                ' first, so results(0) is read only for a call that neither failed nor was
                ' cancelled.
                Me.RaiseExceptionIfNecessary
                ' Worked case: with results = New Object() {r}, no exception and cancelled =
                ' False, this returns r. With the same array and cancelled = True, the guard above
                ' throws InvalidOperationException and r is never reached.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class transponderProvisioningCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 of this array is the transponderProvisioning reply. Result reads nothing else
        ''' from the array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Because the constructor is Friend, handlers in other assemblies receive instances but
        ''' cannot create them. Code in this assembly can, for example New
        ''' transponderProvisioningCompletedEventArgs(New Object() {r}, Nothing, False, Nothing),
        ''' which describes a successful call whose reply is r.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Must remain the first statement. VB rejects any statement placed before MyBase.New
            ' in a constructor.
            MyBase.New(exception, cancelled, userState)
            ' There is no length check, so an array of length 0 is stored just as readily as one
            ' of length 1.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' A cancelled or failed transponderProvisioning call throws here on every read of
                ' Result, not once, because nothing is remembered between reads.
                Me.RaiseExceptionIfNecessary
                ' With results = New Object() {Nothing}, this returns Nothing instead of throwing,
                ' because a null reference passes the cast.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class swapModemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Written once, in the constructor, and not reassigned by any code in this class. Every
        ''' read of Result therefore indexes the same array reference.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Passing both an exception and cancelled = True is allowed. Result then throws the
        ''' TargetInvocationException for the exception, and the cancel flag is never reported
        ''' through Result, although Cancelled still returns True.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The error, the cancel flag and the token live in the base class. The only state this
            ' class adds is the reply array.
            MyBase.New(exception, cancelled, userState)
            ' A Nothing array is accepted here. The failure is put off until the indexing in
            ' Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The swapModem reply is element 0. The check must come before it so the call's
                ' own error surfaces instead of an indexing or cast failure.
                Me.RaiseExceptionIfNecessary
                ' For example, with results = Nothing, no exception and cancelled = False,
                ' RaiseExceptionIfNecessary returns normally and indexing Nothing throws
                ' NullReferenceException.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class deleteVoipCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Declared as Object() rather than a typed array, so one field shape fits any reply. The
        ''' WSResult type is recovered only by the cast in Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception parameter is forwarded straight to the base class and is not kept in a
        ''' field of this class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error later returns exactly what was passed here, including Nothing for a successful
            ' deleteVoip call.
            MyBase.New(exception, cancelled, userState)
            ' Me. is needed to reach the field, because the parameter has the same name. Without
            ' it, the parameter would be assigned to itself and the field would stay Nothing.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' When Error is set it wins over Cancelled. The TargetInvocationException carries
                ' the deleteVoip error as its InnerException.
                Me.RaiseExceptionIfNecessary
                ' In the success case results = New Object() {r}, the guard passes, element 0 is
                ' r, and the cast returns that same reference typed as WSResult.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class DeleteVoiceLinesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Because the field is Private, callers reach the reply only through Result and its guard,
        ''' never as the raw array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' When cancelled is True, results may be Nothing without harm, because Result throws
        ''' before it ever reads the array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState stays readable even when Result throws, so a handler can still tell which
            ' DeleteVoiceLines call this was.
            MyBase.New(exception, cancelled, userState)
            ' The reference is held for as long as this object lives, which keeps the reply values
            ' reachable while the event args are kept.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Reading Result for a cancelled DeleteVoiceLines call throws
                ' InvalidOperationException, so handlers should test Cancelled before touching it.
                Me.RaiseExceptionIfNecessary
                ' An array longer than one, such as New Object() {r, x}, still yields r, and x is
                ' ignored.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class QueryNPACCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the QueryNPAC reply values. Element 0 must be a WSResult or Nothing for the cast
        ''' in Result to succeed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The parameters come in the order results, exception, cancelled, userState. The last
        ''' three match the base constructor's order, with the reply array added at the front.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' This single call sets up Error, Cancelled and UserState. Nothing in this class
            ' changes them afterwards.
            MyBase.New(exception, cancelled, userState)
            ' Whatever array arrives is stored without validation.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Handlers that only need to know whether QueryNPAC failed can read Error
                ' directly, which does not throw. Result always throws when Error is set.
                Me.RaiseExceptionIfNecessary
                ' Example of a cast failure: results = New Object() {"ok"} with no error makes
                ' this line throw InvalidCastException, because a String is not a WSResult.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class RescheduleSubscriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Like every class in this namespace that carries a reply, this one keeps a single array
        ''' field and no other state of its own.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' No argument has a default value. Every argument must be supplied, and each is forwarded
        ''' or stored exactly as given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing exception = Nothing and cancelled = False marks the call as successful, so
            ' RaiseExceptionIfNecessary will let Result through.
            MyBase.New(exception, cancelled, userState)
            ' After this line the object is fully built. No member shown here replaces the array
            ' afterwards.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Like the other wrappers, this returns element 0 of the stored array unchanged,
                ' so the RescheduleSubscription reply object is shared with whoever holds the
                ' array.
                Me.RaiseExceptionIfNecessary
                ' Each read returns whatever element 0 holds at that moment. If the array's holder
                ' replaces that element between two reads, the two reads return different objects.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class TenDigitTriggerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the TenDigitTrigger reply values, which Result exposes only after its guard
        ''' passes.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type as the e argument of TenDigitTriggerCompletedEventHandler,
        ''' declared further down in this namespace.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' With cancelled = True and no exception, every later read of Result throws
            ' InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
            ' Kept as is. A Nothing or empty array becomes a problem only at the first read of
            ' Result that gets past the guard.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' TenDigitTrigger follows the same rule: the error or cancellation is raised
                ' before results is touched, so a missing reply never masks the call's failure.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 typed as WSResult. The handler then works with that object
                ' itself, not with a copy of it.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class deleteSecurityKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the deleteSecurityKey reply values. Only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Instances of this class are what deleteSecurityKeyCompletedEventHandler passes to
        ''' handlers as its e argument.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' An exception passed here is what later becomes the InnerException of the
            ' TargetInvocationException thrown by Result.
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference. The array is not copied, cloned or inspected.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' A deleteSecurityKey reply of Nothing is returned as Nothing without error.
                ' Callers must still check for Nothing after a successful read.
                Me.RaiseExceptionIfNecessary
                ' The cast sits after the guard, so the reply's type is checked only for a
                ' deleteSecurityKey call that succeeded.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class activateModemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the activateModem reply values. Element 0 is the only slot Result reads.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Every argument is accepted as given. The checks happen in Result, not here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' After this line, Error returns the activateModem failure and Cancelled returns the
            ' flag, whether or not Result is ever read.
            MyBase.New(exception, cancelled, userState)
            ' If results is Nothing, it is stored as Nothing.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Errors from activateModem come wrapped in TargetInvocationException. Catch that
                ' type and read InnerException to get the service's exception.
                Me.RaiseExceptionIfNecessary
                ' A successful read returns the same WSResult reference every time, as long as
                ' element 0 is not replaced.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class activateSecurityKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the activateSecurityKey reply values, which the getter reads but never writes.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through activateSecurityKeyCompletedEventHandler, whose e parameter is
        ''' typed as this class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The cancel flag stored here is tested by the guard only when no exception was
            ' passed.
            MyBase.New(exception, cancelled, userState)
            ' The field is not ReadOnly, but no shown code assigns it outside this constructor.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Moving the index above this check would let an empty or Nothing results array
                ' hide the activateSecurityKey error behind an unrelated exception.
                Me.RaiseExceptionIfNecessary
                ' With results = New Object() {r} and a clean completion, this returns r. Any
                ' other type in that slot throws InvalidCastException.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class addCustomerLogCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the addCustomerLog reply values, one value expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers reach instances through addCustomerLogCompletedEventHandler. Only this assembly
        ''' can construct them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The userState passed here is returned by UserState unchanged, whatever its type,
            ' including Nothing.
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference, so the reply array and this object share the same elements.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' For addCustomerLog, Result throws on every read after a failure, so read it once
                ' in a handler and keep the value.
                Me.RaiseExceptionIfNecessary
                ' Casting Nothing gives Nothing. A handler that reads Result successfully may
                ' therefore still hold no reply object.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class authenticateCSRCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the authenticateCSR reply values, of which only element 0 is exposed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this class through authenticateCSRCompletedEventHandler as the e
        ''' argument.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState are set up by this call and are readable without
            ' touching Result.
            MyBase.New(exception, cancelled, userState)
            ' A Nothing array stored here causes no trouble unless Result is read after a clean
            ' completion.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The authenticateCSR reply is the first and only element read. Extra elements in
                ' results are ignored.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {r} and a clean completion, each read returns r.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeEmailFamilyHOHCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeEmailFamilyHOH reply values, one expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The matching handler delegate is changeEmailFamilyHOHCompletedEventHandler, which passes
        ''' this object as e.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing both exception and cancelled makes Error and Cancelled each report their own
            ' value, even though Result reports only the exception.
            MyBase.New(exception, cancelled, userState)
            ' The array is not copied or checked here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Cancellation is checked only after Error, so a changeEmailFamilyHOH call that
                ' both failed and was cancelled reports the failure.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is cast on every read. No value is kept between reads.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeEmailLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeEmailLogin reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through changeEmailLoginCompletedEventHandler. The constructor is
        ''' limited to this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState later returns the same object passed here, so identity comparisons against
            ' the original token work.
            MyBase.New(exception, cancelled, userState)
            ' Stored without a copy, so the getter sees any later change the array's holder makes
            ' to element 0.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Same rule for changeEmailLogin: a Nothing or empty results array matters only
                ' when there is no error and no cancellation.
                Me.RaiseExceptionIfNecessary
                ' With results = New Object() {Nothing} and a clean completion, this returns
                ' Nothing. Callers should test for it.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeEmailPasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeEmailPassword reply values, read only at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get instances as the e argument of changeEmailPasswordCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error keeps the unwrapped exception. The wrapping in TargetInvocationException
            ' happens only when Result is read.
            MyBase.New(exception, cancelled, userState)
            ' Nothing and empty arrays are both accepted here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The InvalidOperationException thrown for a cancelled changeEmailPassword call
                ' carries no reply, so test Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' For example, results = New Object() {} with a clean completion throws
                ' IndexOutOfRangeException here, because there is no element 0.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeFQDNCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeFQDN reply values, with element 0 as the reply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through changeFQDNCompletedEventHandler. Only this assembly can create
        ''' one.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' An exception passed here makes every read of Result throw, regardless of what
            ' results holds.
            MyBase.New(exception, cancelled, userState)
            ' Stored as given, with no validation of length or type.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The cast of element 0 to WSResult raises InvalidCastException for any other
                ' type. For changeFQDN, that can happen only after the error checks pass.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as a WSResult once the guard lets the read through.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeMSContactEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeMSContactEmail reply values, of which one is expected.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type through changeMSContactEmailCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Cancelled later returns the flag given here. Reading it never throws, unlike reading
            ' Result.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is shared with the caller that passed it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Reading Result is not free: each read repeats the changeMSContactEmail error
                ' check and the cast.
                Me.RaiseExceptionIfNecessary
                ' A clean completion with results = New Object() {r} returns r. Extra elements are
                ' never looked at.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeMSLoginCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeMSLogin reply values, read at index 0 only.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get this object as e from changeMSLoginCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' This forwards the outcome to the base class, which Result's guard consults on every
            ' read.
            MyBase.New(exception, cancelled, userState)
            ' No copy is taken, so the object and the caller see the same array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' As in every wrapper here, the reply array for changeMSLogin is shared, not
                ' copied, so changes made to it after construction are visible.
                Me.RaiseExceptionIfNecessary
                ' A non-WSResult element such as New Object() {42} throws InvalidCastException
                ' here, but only after a clean completion.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeMSPasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeMSPassword reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through changeMSPasswordCompletedEventHandler as its e argument.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing exception = Nothing and cancelled = True records a cancellation, which
            ' Result reports as InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
            ' Stored as given. Its contents matter only once the guard in Result passes.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' A failed changeMSPassword call throws TargetInvocationException here. Error
                ' holds the unwrapped exception without throwing.
                Me.RaiseExceptionIfNecessary
                ' When the guard passes, element 0 is returned as a WSResult, or Nothing if that
                ' slot is Nothing.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeMSSecurityQACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeMSSecurityQA reply values, one expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this class through changeMSSecurityQACompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState come from these three arguments and nowhere else.
            MyBase.New(exception, cancelled, userState)
            ' The caller's array becomes the field's value, with no copy made.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The check order matters for changeMSSecurityQA as well. Indexing first could
                ' throw before the call's own error is reported.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {r, Nothing} and a clean completion, this returns r.
                ' The second slot is ignored.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class changeWebspacePasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the changeWebspacePassword reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers as the e argument of changeWebspacePasswordCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' An exception given here takes precedence over the cancel flag when Result is read.
            MyBase.New(exception, cancelled, userState)
            ' A Nothing array is stored as Nothing. It fails only if Result reads it after a clean
            ' completion.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' changeWebspacePassword returns element 0 only after both the Error and the
                ' Cancelled tests pass.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 cast to WSResult, reading it anew on each call.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class createCustomerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the createCustomer reply values, read at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get instances through createCustomerCompletedEventHandler. Construction is
        ''' limited to this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState returns the token passed here, which lets a handler tell apart several
            ' createCustomer calls running at once.
            MyBase.New(exception, cancelled, userState)
            ' The field and the caller's variable refer to the same array from here on.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' For createCustomer, a Nothing reply element is passed through as Nothing, not
                ' treated as an error.
                Me.RaiseExceptionIfNecessary
                ' With results = Nothing and a clean completion, this throws
                ' NullReferenceException.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class createEmailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the createEmail reply values, one expected.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers as e through createEmailCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' When cancelled is False and exception is Nothing, the guard in Result does nothing
            ' and the reply is read.
            MyBase.New(exception, cancelled, userState)
            ' Stored unchecked. An empty array here throws only at a clean read of Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Cancelled createEmail calls throw InvalidOperationException here, and Error is
                ' Nothing in that case unless one was also passed in.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {r} with a clean completion, every read returns r.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class createMemberServiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the createMemberService reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type through createMemberServiceCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error later returns the exception given here without wrapping it. Result wraps it in
            ' TargetInvocationException before throwing.
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference, so the element Result returns is whatever the shared array holds
            ' at read time.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The createMemberService reply is read fresh each time. No value is cached, so
                ' the check runs again on each read.
                Me.RaiseExceptionIfNecessary
                ' A String or other non-WSResult element makes this throw InvalidCastException
                ' once the guard passes.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class createPackageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the createPackage reply values, with element 0 as the reply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers as the e argument of createPackageCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' With cancelled = True, Result throws InvalidOperationException unless an exception
            ' was also given, in which case it throws TargetInvocationException.
            MyBase.New(exception, cancelled, userState)
            ' No length or type check happens here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Keep the raise before the index for createPackage, so that an empty results
                ' array cannot replace the real failure.
                Me.RaiseExceptionIfNecessary
                ' With results = New Object() {r} and a clean completion, this returns r typed as
                ' WSResult.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class createWebspaceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the createWebspace reply values, read only at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get this object from createWebspaceCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The three status values are kept by the base class and read back through its
            ' properties.
            MyBase.New(exception, cancelled, userState)
            ' A Nothing array is accepted. Reading Result after a clean completion then throws
            ' NullReferenceException.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' createWebspace errors surface as TargetInvocationException with the service
                ' error as InnerException.
                Me.RaiseExceptionIfNecessary
                ' Each read casts element 0 again. Two reads with no change to the array return
                ' the same reference.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class emailCleanupUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the emailCleanupUpdate reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through emailCleanupUpdateCompletedEventHandler. The constructor is
        ''' limited to this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' An exception passed here makes Result throw on every read, with that exception as
            ' InnerException.
            MyBase.New(exception, cancelled, userState)
            ' The array is shared, not copied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' emailCleanupUpdate takes element 0 of results. Empty input raises
                ' IndexOutOfRangeException, but only when no error or cancellation came first.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {Nothing} with a clean completion, this returns
                ' Nothing without throwing.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class forgotPasswordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the forgotPassword reply values, one expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type as e from forgotPasswordCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState, Error and Cancelled can all be read safely whatever results holds. Only
            ' Result touches the array.
            MyBase.New(exception, cancelled, userState)
            ' Stored as given, with nothing checked.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' forgotPassword follows the shared rule: Error first, Cancelled second, then the
                ' cast of the first reply value.
                Me.RaiseExceptionIfNecessary
                ' With results = New Object() {} after a clean completion, this throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class getRduHealthCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the getRduHealth reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through getRduHealthCompletedEventHandler as its e argument.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing cancelled = False and exception = Nothing is the only combination in which
            ' Result reads the array.
            MyBase.New(exception, cancelled, userState)
            ' No copy is made, so later writes to the caller's array are visible through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' getRduHealth returns the same object on each successful read, because element 0
                ' is not copied.
                Me.RaiseExceptionIfNecessary
                ' A non-WSResult element throws InvalidCastException here, and only after the
                ' guard has passed.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class loginChangesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the loginChanges reply values, read at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get instances through loginChangesCompletedEventHandler. Only this assembly can
        ''' build one.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The exception given here is what Error returns and what Result wraps before
            ' throwing.
            MyBase.New(exception, cancelled, userState)
            ' Kept without validation.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' A cancelled loginChanges call never reaches the index, so its results array may
                ' be Nothing without a NullReferenceException.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {r} with a clean completion, this returns r on every
                ' read.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class mergeAccountsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the mergeAccounts reply values, with one expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers as e through mergeAccountsCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Cancelled = True with exception = Nothing makes Result throw
            ' InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
            ' The same array reference the caller holds is kept here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' mergeAccounts: read Error to inspect a failure without throwing. Reading Result
                ' on failure throws the wrapped exception.
                Me.RaiseExceptionIfNecessary
                ' An empty array after a clean completion throws IndexOutOfRangeException here.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class modemChangesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the modemChanges reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type through modemChangesCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState returns the token given here, which is Nothing if none was supplied.
            MyBase.New(exception, cancelled, userState)
            ' Nothing is checked here. A Nothing array fails only on a clean read of Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The cast to WSResult fails with InvalidCastException if modemChanges delivered a
                ' different type in element 0.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {r} with a clean completion, this returns r.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class openwaveSyncCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the openwaveSync reply values, read only at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through openwaveSyncCompletedEventHandler as its e argument.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' An exception given here wins over the cancel flag when Result is read.
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference, with no copy made.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' openwaveSync uses the same guard. The error or cancellation is thrown before any
                ' access to results.
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when element 0 is Nothing, and throws InvalidCastException when
                ' it holds a non-WSResult.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class packageChangesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the packageChanges reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get this object as e from packageChangesCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The outcome stored here is checked again on every read of Result.
            MyBase.New(exception, cancelled, userState)
            ' The array is kept unchecked and uncopied.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' For packageChanges, a Nothing results array causes NullReferenceException only
                ' on a call that neither failed nor was cancelled.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {r, s} with a clean completion, this returns r and s
                ' is ignored.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class registrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the registration reply values, one expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through registrationCompletedEventHandler. Construction is limited to
        ''' this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error later returns this exception unwrapped, while Result throws it wrapped in
            ' TargetInvocationException.
            MyBase.New(exception, cancelled, userState)
            ' Stored as given. An empty array throws only at a clean read of Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' registration: the TargetInvocationException thrown here wraps the original
                ' error, so catch handlers should unwrap InnerException.
                Me.RaiseExceptionIfNecessary
                ' A clean completion with results = New Object() {r} returns r.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class removeAccountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the removeAccount reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type through removeAccountCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' With cancelled = True and no exception, Result throws InvalidOperationException on
            ' every read.
            MyBase.New(exception, cancelled, userState)
            ' The caller's array is kept by reference.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Each read of the removeAccount Result re-runs the guard. A failure throws on
                ' every read, not just the first.
                Me.RaiseExceptionIfNecessary
                ' For results = Nothing after a clean completion, this throws
                ' NullReferenceException.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class removeEmailAccountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the removeEmailAccount reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers as e through removeEmailAccountCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState come from here and do not depend on results.
            MyBase.New(exception, cancelled, userState)
            ' No check on length or element type is made.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' removeEmailAccount reads element 0 only. Any further reply values in the array
                ' are never exposed.
                Me.RaiseExceptionIfNecessary
                ' With results = New Object() {r} after a clean completion, this returns r cast to
                ' WSResult.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class removeOpenWaveAccountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the removeOpenWaveAccount reply values, read at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get instances through removeOpenWaveAccountCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState later returns the token passed here, so a handler can match this
            ' completion to its request.
            MyBase.New(exception, cancelled, userState)
            ' Stored without copying.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Cancellation of removeOpenWaveAccount is reported as InvalidOperationException,
                ' but only when no Error was passed in.
                Me.RaiseExceptionIfNecessary
                ' A non-WSResult element throws InvalidCastException here after a clean
                ' completion.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class removeWebspaceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the removeWebspace reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through removeWebspaceCompletedEventHandler as its e argument.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' An exception given here makes every read of Result throw TargetInvocationException.
            MyBase.New(exception, cancelled, userState)
            ' The array is shared with the caller and is not checked.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' removeWebspace keeps the same order, so a failed call cannot be mistaken for an
                ' empty reply.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {Nothing} with a clean completion, this returns
                ' Nothing.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class securityKeyChangesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the securityKeyChanges reply values, one expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type through securityKeyChangesCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' With exception = Nothing and cancelled = False, the guard in Result lets the read go
            ' ahead.
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference, with no copy made.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' securityKeyChanges returns Nothing for a Nothing reply element and throws only
                ' on error, cancellation, bad index or wrong type.
                Me.RaiseExceptionIfNecessary
                ' With results = New Object() {r} after a clean completion, every read returns r.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class updateCustomerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the updateCustomer reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers as e from updateCustomerCompletedEventHandler. The constructor is
        ''' limited to this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The exception given here is returned unchanged by Error, and wrapped when Result
            ' throws.
            MyBase.New(exception, cancelled, userState)
            ' Stored without validation. A Nothing array fails only at a clean read of Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' updateCustomer shares the reply object with the array's owner, since neither the
                ' constructor nor this getter copies it.
                Me.RaiseExceptionIfNecessary
                ' An empty array after a clean completion throws IndexOutOfRangeException here.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class updatePackageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the updatePackage reply values, read at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get this object through updatePackageCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Cancelled = True with no exception makes Result throw InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
            ' The same array reference the caller passed is kept here.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' For updatePackage, test Cancelled or Error before reading Result if an exception
                ' is not wanted.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {r} with a clean completion, this returns r.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class updateSystemConfigValueCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the updateSystemConfigValue reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through updateSystemConfigValueCompletedEventHandler as e.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' UserState returns this token unchanged, whatever its type.
            MyBase.New(exception, cancelled, userState)
            ' No copy is made and nothing is checked.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' updateSystemConfigValue follows the same sequence: raise any stored error or
                ' cancellation, then cast element 0 of results.
                Me.RaiseExceptionIfNecessary
                ' A non-WSResult element makes this throw InvalidCastException once the guard
                ' passes.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub transponderProvisioningCompletedEventHandler(ByVal sender As Object, ByVal e As transponderProvisioningCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub updateCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As updateCustomerCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub updatePackageCompletedEventHandler(ByVal sender As Object, ByVal e As updatePackageCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub updateSystemConfigValueCompletedEventHandler(ByVal sender As Object, ByVal e As updateSystemConfigValueCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub upgradePackageCompletedEventHandler(ByVal sender As Object, ByVal e As upgradePackageCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub upgradePackageDataOnlyCompletedEventHandler(ByVal sender As Object, ByVal e As upgradePackageDataOnlyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub webspaceChangesCompletedEventHandler(ByVal sender As Object, ByVal e As webspaceChangesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub webspaceCleanupUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As webspaceCleanupUpdateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub webspaceCleanupSearchCompletedEventHandler(ByVal sender As Object, ByVal e As webspaceCleanupSearchCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddVoiceLineNoMacCompletedEventHandler(ByVal sender As Object, ByVal e As AddVoiceLineNoMacCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddVoiceLineNoMacWitheMtaCompletedEventHandler(ByVal sender As Object, ByVal e As AddVoiceLineNoMacWitheMtaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddVoiceLineNormalVoiceMailEmtaNoMacCompletedEventHandler(ByVal sender As Object, ByVal e As AddVoiceLineNormalVoiceMailEmtaNoMacCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddVoiceLineNormalVoiceMailNoMacCompletedEventHandler(ByVal sender As Object, ByVal e As AddVoiceLineNormalVoiceMailNoMacCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub BuildSubscriptionCompletedEventHandler(ByVal sender As Object, ByVal e As BuildSubscriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CancelSubscriptionCompletedEventHandler(ByVal sender As Object, ByVal e As CancelSubscriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CancelTenDigitTriggerCompletedEventHandler(ByVal sender As Object, ByVal e As CancelTenDigitTriggerCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DeleteVoiceLinesCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteVoiceLinesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub QueryNPACCompletedEventHandler(ByVal sender As Object, ByVal e As QueryNPACCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RescheduleSubscriptionCompletedEventHandler(ByVal sender As Object, ByVal e As RescheduleSubscriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub TenDigitTriggerCompletedEventHandler(ByVal sender As Object, ByVal e As TenDigitTriggerCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub activateModemCompletedEventHandler(ByVal sender As Object, ByVal e As activateModemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub activateSecurityKeyCompletedEventHandler(ByVal sender As Object, ByVal e As activateSecurityKeyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub addCustomerLogCompletedEventHandler(ByVal sender As Object, ByVal e As addCustomerLogCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub authenticateCSRCompletedEventHandler(ByVal sender As Object, ByVal e As authenticateCSRCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeEmailFamilyHOHCompletedEventHandler(ByVal sender As Object, ByVal e As changeEmailFamilyHOHCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeEmailLoginCompletedEventHandler(ByVal sender As Object, ByVal e As changeEmailLoginCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeEmailPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As changeEmailPasswordCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeFQDNCompletedEventHandler(ByVal sender As Object, ByVal e As changeFQDNCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeMSContactEmailCompletedEventHandler(ByVal sender As Object, ByVal e As changeMSContactEmailCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeMSLoginCompletedEventHandler(ByVal sender As Object, ByVal e As changeMSLoginCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeMSPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As changeMSPasswordCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeMSSecurityQACompletedEventHandler(ByVal sender As Object, ByVal e As changeMSSecurityQACompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub changeWebspacePasswordCompletedEventHandler(ByVal sender As Object, ByVal e As changeWebspacePasswordCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub createCustomerCompletedEventHandler(ByVal sender As Object, ByVal e As createCustomerCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub createEmailCompletedEventHandler(ByVal sender As Object, ByVal e As createEmailCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub createMemberServiceCompletedEventHandler(ByVal sender As Object, ByVal e As createMemberServiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub createPackageCompletedEventHandler(ByVal sender As Object, ByVal e As createPackageCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub createWebspaceCompletedEventHandler(ByVal sender As Object, ByVal e As createWebspaceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub deleteModemCompletedEventHandler(ByVal sender As Object, ByVal e As deleteModemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub deleteSecurityKeyCompletedEventHandler(ByVal sender As Object, ByVal e As deleteSecurityKeyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub deleteVoipCompletedEventHandler(ByVal sender As Object, ByVal e As deleteVoipCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub emailCleanupUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As emailCleanupUpdateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub forgotPasswordCompletedEventHandler(ByVal sender As Object, ByVal e As forgotPasswordCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getRduHealthCompletedEventHandler(ByVal sender As Object, ByVal e As getRduHealthCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub loginChangesCompletedEventHandler(ByVal sender As Object, ByVal e As loginChangesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub mergeAccountsCompletedEventHandler(ByVal sender As Object, ByVal e As mergeAccountsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub modemChangesCompletedEventHandler(ByVal sender As Object, ByVal e As modemChangesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub openwaveSyncCompletedEventHandler(ByVal sender As Object, ByVal e As openwaveSyncCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub packageChangesCompletedEventHandler(ByVal sender As Object, ByVal e As packageChangesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub registrationCompletedEventHandler(ByVal sender As Object, ByVal e As registrationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub removeAccountCompletedEventHandler(ByVal sender As Object, ByVal e As removeAccountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub removeEmailAccountCompletedEventHandler(ByVal sender As Object, ByVal e As removeEmailAccountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub removeOpenWaveAccountCompletedEventHandler(ByVal sender As Object, ByVal e As removeOpenWaveAccountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub removeWebspaceCompletedEventHandler(ByVal sender As Object, ByVal e As removeWebspaceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub resetModemCompletedEventHandler(ByVal sender As Object, ByVal e As resetModemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub securityKeyChangesCompletedEventHandler(ByVal sender As Object, ByVal e As securityKeyChangesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub swapModemCompletedEventHandler(ByVal sender As Object, ByVal e As swapModemCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub authenticateMsExCompletedEventHandler(ByVal sender As Object, ByVal e As authenticateMsExCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getAccountInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getAccountInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CheckForVoiceSigmatizedAccountCompletedEventHandler(ByVal sender As Object, ByVal e As CheckForVoiceSigmatizedAccountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub authenticateCompletedEventHandler(ByVal sender As Object, ByVal e As authenticateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getProductCatalogCompletedEventHandler(ByVal sender As Object, ByVal e As getProductCatalogCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub authenticateEmailCompletedEventHandler(ByVal sender As Object, ByVal e As authenticateEmailCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getCustomerLogsCompletedEventHandler(ByVal sender As Object, ByVal e As getCustomerLogsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub customerSearchCompletedEventHandler(ByVal sender As Object, ByVal e As customerSearchCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub authenticateMsQACompletedEventHandler(ByVal sender As Object, ByVal e As authenticateMsQACompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getEmailFamilyInfoCompletedEventHandler(ByVal sender As Object, ByVal e As getEmailFamilyInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub emailCleanupSearchCompletedEventHandler(ByVal sender As Object, ByVal e As emailCleanupSearchCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getEmailPropertyCompletedEventHandler(ByVal sender As Object, ByVal e As getEmailPropertyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getEpayLinkCompletedEventHandler(ByVal sender As Object, ByVal e As getEpayLinkCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getModemPropertyCompletedEventHandler(ByVal sender As Object, ByVal e As getModemPropertyCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub OpenWaveQueryCompletedEventHandler(ByVal sender As Object, ByVal e As OpenWaveQueryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RDUQueryCompletedEventHandler(ByVal sender As Object, ByVal e As RDUQueryCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getSecurityQuestionsCompletedEventHandler(ByVal sender As Object, ByVal e As getSecurityQuestionsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSubByAccountCompletedEventHandler(ByVal sender As Object, ByVal e As GetSubByAccountCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSubByAccountWithVoiceCompletedEventHandler(ByVal sender As Object, ByVal e As GetSubByAccountWithVoiceCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getVoipInfoByFQDNCompletedEventHandler(ByVal sender As Object, ByVal e As getVoipInfoByFQDNCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getVoipInfoByMtaCompletedEventHandler(ByVal sender As Object, ByVal e As getVoipInfoByMtaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddVoiceLineGroupVoiceMailEmtaNoMacCompletedEventHandler(ByVal sender As Object, ByVal e As AddVoiceLineGroupVoiceMailEmtaNoMacCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddVoiceLineGroupVoiceMailNoMacCompletedEventHandler(ByVal sender As Object, ByVal e As AddVoiceLineGroupVoiceMailNoMacCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class upgradePackageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the upgradePackage reply values. Result reads only index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type through upgradePackageCompletedEventHandler. Only this
        ''' assembly can construct it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The exception, cancel flag and token are kept by the base class and come back
            ' through Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            ' Stored by reference without checks. Nothing or an empty array is accepted and fails
            ' only at a clean read of Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' Throws TargetInvocationException wrapping Error when an exception was given.
                ' Otherwise it throws InvalidOperationException when Cancelled is True. This must
                ' stay before the read below, so that a failed call reports its own failure rather
                ' than an indexing error.
                Me.RaiseExceptionIfNecessary
                ' With results = New Object() {r} and a clean completion, this returns r. A
                ' Nothing element gives Nothing, and another type throws InvalidCastException.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class upgradePackageDataOnlyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the upgradePackageDataOnly reply values, with one expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers as e through upgradePackageDataOnlyCompletedEventHandler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing exception = Nothing and cancelled = False is the only case in which Result
            ' goes on to read the array.
            MyBase.New(exception, cancelled, userState)
            ' The caller's array is kept as is. An empty array leads to IndexOutOfRangeException
            ' on a clean read of Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The stored error is raised first, wrapped, and the cancellation second. Each
                ' read of Result repeats this check.
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as a WSResult. For results = Nothing after a clean completion,
                ' this throws NullReferenceException.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class webspaceChangesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the webspaceChanges reply values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers get this object through webspaceChangesCompletedEventHandler. Construction is
        ''' limited to this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error returns the exception given here unwrapped, and reading it does not throw.
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference, so changes the caller makes to the array show through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' A failed or cancelled webspaceChanges call throws here, before results is
                ' touched, so a Nothing array never masks the failure.
                Me.RaiseExceptionIfNecessary
                ' For results = New Object() {r, x} after a clean completion, this returns r and x
                ' is ignored.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class webspaceCleanupUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the webspaceCleanupUpdate reply values, read at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Reaches handlers through webspaceCleanupUpdateCompletedEventHandler as its e argument.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' With cancelled = True and no exception, every read of Result throws
            ' InvalidOperationException.
            MyBase.New(exception, cancelled, userState)
            ' Stored without copying or validation.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WSResult
            Get
                ' The class carries DebuggerStepThroughAttribute, so the debugger steps over this
                ' getter rather than into it. A throw here shows up at the handler's read of
                ' Result.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element is returned as Nothing. A non-WSResult element throws
                ' InvalidCastException.
                Return CType(Me.results(0),WSResult)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class webspaceCleanupSearchCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the webspaceCleanupSearch reply values. Unlike the other holders in this
        ''' namespace, element 0 is expected to be a WebspaceCleanupInfo, not a WSResult.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Handlers receive this type through webspaceCleanupSearchCompletedEventHandler. The
        ''' constructor has the same four-argument contract as the other classes here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState come from these three arguments, and the guard in
            ' Result tests them.
            MyBase.New(exception, cancelled, userState)
            ' Kept by reference and unchecked. A Nothing or empty array fails only on a clean read
            ' of Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As WebspaceCleanupInfo
            Get
                ' Throws TargetInvocationException around Error, or InvalidOperationException when
                ' the search was cancelled, before the array is read.
                Me.RaiseExceptionIfNecessary
                ' The cast target here is WebspaceCleanupInfo. A WSResult placed in element 0, as
                ' the other classes expect, would throw InvalidCastException. With results = New
                ' Object() {info} after a clean completion, this returns info.
                Return CType(Me.results(0),WebspaceCleanupInfo)
            End Get
        End Property
    End Class
    
End Namespace
