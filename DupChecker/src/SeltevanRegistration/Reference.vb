' Defines completion-argument classes for asynchronous service calls, each carrying the outcome of
' a finished call to the handler of its completed event. Every class follows the same path: the
' constructor hands the error, the cancellation flag and the caller's state object to
' AsyncCompletedEventArgs and keeps the raw result array, and Result later checks that outcome
' before casting element 0 to the call's return type. Handlers should therefore confirm that Error
' is Nothing and Cancelled is False before reading Result, or the read throws. Option Strict On is
' why every one of those conversions is written as an explicit CType.
Option Strict On
Option Explicit On

Namespace SeltevanRegistration
    
    ''' <summary>
    ''' Carries the string answer of the test_wcf_service call; the classes below repeat this
    ''' pattern unchanged and differ only in their name and the type Result casts to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class test_wcf_serviceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw reply values; only element 0 is ever read, so any further elements are
        ''' kept but ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The array is stored by reference, not copied, so changes the caller makes to it
        ''' afterwards show up through Result.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing exception and cancelled to the base class is what later lets
            ' RaiseExceptionIfNecessary decide whether Result may be read; VB requires this call
            ' to be the constructor's first statement.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                ' Checks Error first and throws a TargetInvocationException wrapping it, then
                ' throws InvalidOperationException if Cancelled is True, so a failed or cancelled
                ' call never reaches the array.
                Me.RaiseExceptionIfNecessary
                ' A Nothing or empty results array makes this index throw rather than return
                ' Nothing, while a Nothing element comes back as Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class getLatestVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same contract as the first class: state and error go to the base, and the reply array is
        ''' kept for Result.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result is the only point where a stored failure turns into an exception;
                ' constructing the object never throws for a failed call.
                Me.RaiseExceptionIfNecessary
                ' For a results array of {"x"} with Error Nothing and Cancelled False, Result
                ' returns "x"; with Cancelled True the same array is never touched.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class getMachineExpirationDateAndVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept as given; nothing is checked here, so validation waits until Result is read.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is a single String, and no parsing happens here, so any splitting of its
                ' content is left to the handler.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GetDataUsingDataContractCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The same array reference is kept, so the CompositeType object in it is shared with
            ' whoever built the array.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As CompositeType
            Get
                ' Guards the cast below in the same order as every other Result: Error, then
                ' Cancelled.
                Me.RaiseExceptionIfNecessary
                ' The object in element 0 is returned as is; it is a reference cast, so no new
                ' CompositeType is built.
                Return CType(Me.results(0),CompositeType)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_Get_us_statesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored without inspection, so its element 0 may be any object until
            ' Result casts it.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As us_state()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is itself the whole us_state array, not the first state; Result
                ' returns that array in a single cast.
                Return CType(Me.results(0),us_state())
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_Get_world_countriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same storage rule as above; the reply array is neither copied nor inspected here.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As world_country()
            Get
                Me.RaiseExceptionIfNecessary
                ' Result returns the same world_country array reference on every read, so edits a
                ' handler makes to it change what later reads of Result see.
                Return CType(Me.results(0),world_country())
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_get_product_registrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reply for the product registration query until a handler asks for Result.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the registration reply as a single String; any structure inside it is
                ' left to the handler to interpret.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_placeholderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As seltevan_product_registration
            Get
                ' Checking first means a handler sees the call's own error rather than whatever
                ' the array happens to hold.
                Me.RaiseExceptionIfNecessary
                ' Unlike the string-returning calls, this one yields a
                ' seltevan_product_registration object. A value of another type throws
                ' InvalidCastException instead of being converted.
                Return CType(Me.results(0),seltevan_product_registration)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_placeholderForMachineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' As in every class here, the reply array is kept as given and checked only when
            ' Result is read.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As MachineProductUsage
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the MachineProductUsage object from element 0 by reference; a Nothing
                ' element yields Nothing.
                Return CType(Me.results(0),MachineProductUsage)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_register_productCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Holds the reply of the product registration call for Result.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The String returned here is the only value this class exposes from the call;
                ' later elements of the array are never read.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_deauthorize_productCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Holds the reply of the deauthorize call; as elsewhere, the array is stored by
            ' reference.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A cancelled deauthorize call throws here instead of yielding a string, so a
                ' handler that ignores Cancelled sees InvalidOperationException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_report_errorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reply of the report_error call; Error and Cancelled travel through the
            ' base class as in every class here.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' If the call to report an error failed itself, its exception surfaces here
                ' wrapped in TargetInvocationException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Dieser Code wurde von Microsoft generiert.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanWS_dummy_errorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same storage as every class above: the base gets the outcome, this field gets the
            ' reply.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Dieser Code wurde von Microsoft generiert.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 as a String once Error and Cancelled have both been checked,
                ' exactly as the other string-returning classes do.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
