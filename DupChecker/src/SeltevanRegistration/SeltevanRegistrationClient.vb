' Gives the program a typed way to call the remote ISeltevanRegistration service through WCF.
' Blocking calls and Begin/End pairs go straight to the channel that ClientBase holds. Each
' XxxAsync method fills three per-operation delegate fields on first use, packs its arguments into
' an Object array and hands everything to ClientBase.InvokeAsync. InvokeAsync calls OnBeginXxx to
' unpack the array and start BeginXxx, then calls OnEndXxx to finish the call and wrap the reply
' in a one-element array. It then posts OnXxxCompleted to the caller's synchronization context,
' which raises the XxxCompleted event, so the packing order in each XxxAsync must match the index
' order its OnBeginXxx reads.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace SeltevanRegistration
    
    ''' <summary>
    ''' Client proxy for the ISeltevanRegistration contract. Each operation comes in three forms: a
    ''' blocking call, a Begin/End pair, and an Async method that reports through a Completed event.
    ''' Because of DebuggerStepThrough, the debugger steps over these members rather than into them.
    ''' Once a call fails with a communication error, the WCF channel is faulted and further calls
    ''' on the same instance fail as well, so a new client has to be built for the next attempt.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SeltevanRegistrationClient
        Inherits System.ServiceModel.ClientBase(Of Global.DupChecker.SeltevanRegistration.ISeltevanRegistration)
        Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration
        
        ''' <summary>
        ''' Reads the binding and address from the client endpoint in the application configuration
        ''' whose contract is ISeltevanRegistration. ClientBase throws InvalidOperationException if
        ''' it finds no such endpoint, or more than one, because it cannot choose between them.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the configured client endpoint whose name attribute equals
        ''' endpointConfigurationName, and takes both binding and address from it. An unknown name
        ''' makes ClientBase throw InvalidOperationException when the client is built.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The binding and behaviours still come from the named endpoint, but remoteAddress
        ''' replaces the configured address. The string must parse as an absolute URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Works like the string overload, but an EndpointAddress can also carry an identity and
        ''' address headers, which then travel with every call made through this client.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client without reading configuration at all, so the caller supplies the
        ''' binding, and with it the timeouts and message size quotas that every operation below
        ''' runs under.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each operation has three delegate fields: begin, end and completed. They start as
        ''' Nothing, the first XxxAsync call for that operation fills them, and later calls on this
        ''' instance reuse them, so repeated async calls create no new delegates.
        ''' </summary>
        Private onBegintest_wcf_serviceDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' End delegates turn the finished IAsyncResult into the Object array that ClientBase later
        ''' hands to the completed callback as its results.
        ''' </summary>
        Private onEndtest_wcf_serviceDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Completed callbacks have the SendOrPostCallback signature because ClientBase posts them
        ''' through the AsyncOperation it captured when the call started, and that is how the event
        ''' reaches the caller's thread.
        ''' </summary>
        Private ontest_wcf_serviceCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBegingetLatestVersionDelegate As BeginOperationDelegate
        
        Private onEndgetLatestVersionDelegate As EndOperationDelegate
        
        Private ongetLatestVersionCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBegingetMachineExpirationDateAndVersionDelegate As BeginOperationDelegate
        
        Private onEndgetMachineExpirationDateAndVersionDelegate As EndOperationDelegate
        
        Private ongetMachineExpirationDateAndVersionCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Unlike the string operations before it, this begin delegate unpacks a CompositeType from
        ''' inValues rather than a String.
        ''' </summary>
        Private onBeginGetDataUsingDataContractDelegate As BeginOperationDelegate
        
        Private onEndGetDataUsingDataContractDelegate As EndOperationDelegate
        
        Private onGetDataUsingDataContractCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The states and countries trios return arrays, so their end delegates box a whole array
        ''' as the single element of the results.
        ''' </summary>
        Private onBeginSeltevanWS_Get_us_statesDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_Get_us_statesDelegate As EndOperationDelegate
        
        Private onSeltevanWS_Get_us_statesCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginSeltevanWS_Get_world_countriesDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_Get_world_countriesDelegate As EndOperationDelegate
        
        Private onSeltevanWS_Get_world_countriesCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This begin delegate unpacks two elements of different types, a String at index 0 and a
        ''' boxed Integer at index 1.
        ''' </summary>
        Private onBeginSeltevanWS_get_product_registrationDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_get_product_registrationDelegate As EndOperationDelegate
        
        Private onSeltevanWS_get_product_registrationCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The two placeholder trios carry a single key string, but their end delegates box data
        ''' contracts, seltevan_product_registration and MachineProductUsage, instead of strings.
        ''' </summary>
        Private onBeginSeltevanWS_placeholderDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_placeholderDelegate As EndOperationDelegate
        
        Private onSeltevanWS_placeholderCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginSeltevanWS_placeholderForMachineDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_placeholderForMachineDelegate As EndOperationDelegate
        
        Private onSeltevanWS_placeholderForMachineCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginSeltevanWS_register_productDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_register_productDelegate As EndOperationDelegate
        
        Private onSeltevanWS_register_productCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginSeltevanWS_deauthorize_productDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_deauthorize_productDelegate As EndOperationDelegate
        
        Private onSeltevanWS_deauthorize_productCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginSeltevanWS_report_errorDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_report_errorDelegate As EndOperationDelegate
        
        Private onSeltevanWS_report_errorCompletedDelegate As System.Threading.SendOrPostCallback
        
        Private onBeginSeltevanWS_dummy_errorDelegate As BeginOperationDelegate
        
        Private onEndSeltevanWS_dummy_errorDelegate As EndOperationDelegate
        
        Private onSeltevanWS_dummy_errorCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Ontest_wcf_serviceCompleted raises this at most once per test_wcf_serviceAsync call, on
        ''' the synchronization context that was current when that call was made. If the async call
        ''' was started from a WinForms or WPF UI thread, handlers therefore run on that UI thread
        ''' and may touch controls directly.
        ''' </summary>
        Public Event test_wcf_serviceCompleted As System.EventHandler(Of test_wcf_serviceCompletedEventArgs)
        
        ''' <summary>
        ''' A handler attached after getLatestVersionAsync was called still receives the event,
        ''' because the check for subscribers happens only when the reply arrives, not when the call
        ''' starts.
        ''' </summary>
        Public Event getLatestVersionCompleted As System.EventHandler(Of getLatestVersionCompletedEventArgs)
        
        ''' <summary>
        ''' Several calls may be in flight on one client. Each completion raises this event
        ''' separately, and e.UserState is what tells the completions apart.
        ''' </summary>
        Public Event getMachineExpirationDateAndVersionCompleted As System.EventHandler(Of getMachineExpirationDateAndVersionCompletedEventArgs)
        
        ''' <summary>
        ''' The CompositeType a handler receives is a new instance deserialised from the reply, not
        ''' the object that was passed to GetDataUsingDataContractAsync.
        ''' </summary>
        Public Event GetDataUsingDataContractCompleted As System.EventHandler(Of GetDataUsingDataContractCompletedEventArgs)
        
        ''' <summary>
        ''' Handlers should read e.Error first. When the call failed, ClientBase builds the
        ''' completion arguments with Results set to Nothing, so there is no array to take the
        ''' states from.
        ''' </summary>
        Public Event SeltevanWS_Get_us_statesCompleted As System.EventHandler(Of SeltevanWS_Get_us_statesCompletedEventArgs)
        
        ''' <summary>
        ''' If the last handler is removed with RemoveHandler before the reply arrives, the
        ''' completion relay finds no subscriber and the country list is discarded without notice.
        ''' </summary>
        Public Event SeltevanWS_Get_world_countriesCompleted As System.EventHandler(Of SeltevanWS_Get_world_countriesCompletedEventArgs)
        
        Public Event SeltevanWS_get_product_registrationCompleted As System.EventHandler(Of SeltevanWS_get_product_registrationCompletedEventArgs)
        
        Public Event SeltevanWS_placeholderCompleted As System.EventHandler(Of SeltevanWS_placeholderCompletedEventArgs)
        
        Public Event SeltevanWS_placeholderForMachineCompleted As System.EventHandler(Of SeltevanWS_placeholderForMachineCompletedEventArgs)
        
        ''' <summary>
        ''' Exceptions thrown inside a handler are not caught by the relay that raises this event.
        ''' They escape on the thread the completion was posted to.
        ''' </summary>
        Public Event SeltevanWS_register_productCompleted As System.EventHandler(Of SeltevanWS_register_productCompletedEventArgs)
        
        Public Event SeltevanWS_deauthorize_productCompleted As System.EventHandler(Of SeltevanWS_deauthorize_productCompletedEventArgs)
        
        Public Event SeltevanWS_report_errorCompleted As System.EventHandler(Of SeltevanWS_report_errorCompletedEventArgs)
        
        Public Event SeltevanWS_dummy_errorCompleted As System.EventHandler(Of SeltevanWS_dummy_errorCompletedEventArgs)
        
        ''' <summary>
        ''' Blocks the calling thread until the reply arrives or the binding's SendTimeout expires.
        ''' TimeoutException, FaultException and CommunicationException reach the caller directly.
        ''' The first call through Channel opens the client if Open was not called beforehand.
        ''' </summary>
        Public Function test_wcf_service(ByVal value As String) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.test_wcf_service
            Return MyBase.Channel.test_wcf_service(value)
        End Function
        
        ''' <summary>
        ''' Returns at once. The callback runs on a WCF I/O thread rather than the caller's context,
        ''' and Endtest_wcf_service must later be called with the returned IAsyncResult to obtain
        ''' the reply or the exception the call ended with.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Begintest_wcf_service(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.Begintest_wcf_service
            Return MyBase.Channel.Begintest_wcf_service(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' If the call behind result has not finished yet, this blocks until it does. An error from
        ''' the call is thrown here rather than from Begintest_wcf_service.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Endtest_wcf_service(ByVal result As System.IAsyncResult) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.Endtest_wcf_service
            Return MyBase.Channel.Endtest_wcf_service(result)
        End Function
        
        ''' <summary>
        ''' ClientBase.InvokeAsync calls this with the Object array that test_wcf_serviceAsync
        ''' built. callback and asyncState belong to ClientBase and are passed through unchanged,
        ''' because ClientBase uses them to resume the pending operation when the reply arrives.
        ''' </summary>
        Private Function OnBegintest_wcf_service(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Option Strict requires the explicit CType here. Element 0 is the value string, and a
            ' Nothing element simply becomes a Nothing string.
            Dim value As String = CType(inValues(0),String)
            Return Me.Begintest_wcf_service(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Runs after the reply has arrived. ClientBase catches anything thrown here, including
        ''' service faults, and reports it as e.Error instead of letting it propagate.
        ''' </summary>
        Private Function OnEndtest_wcf_service(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.Endtest_wcf_service(result)
            ' Results always travel as an Object array so that one event-args shape can carry any
            ' operation's outputs. This operation has exactly one output, at index 0.
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' ClientBase posts this with its InvokeAsyncCompletedEventArgs as state. The check on the
        ''' compiler-generated test_wcf_serviceCompletedEvent field skips building typed event args
        ''' when no handler is attached, and in that case the reply or error is dropped.
        ''' </summary>
        Private Sub Ontest_wcf_serviceCompleted(ByVal state As Object)
            If (Not (Me.test_wcf_serviceCompletedEvent) Is Nothing) Then
                ' state arrives typed as Object because SendOrPostCallback has that signature. The
                ' cast recovers the arguments ClientBase built in its completion path.
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed into the operation-specific
                ' args type, so handlers get a typed view of the same completion data.
                RaiseEvent test_wcf_serviceCompleted(Me, New test_wcf_serviceCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passing Nothing as userState means e.UserState cannot tell overlapping test_wcf_service
        ''' calls apart. Use the two-argument overload when several calls may be outstanding at
        ''' once.
        ''' </summary>
        Public Overloads Sub test_wcf_serviceAsync(ByVal value As String)
            Me.test_wcf_serviceAsync(value, Nothing)
        End Sub
        
        ''' <summary>
        ''' Delegates are created on first use. The three If blocks only make sure each field is set
        ''' before InvokeAsync reads it, and later calls skip them.
        ''' </summary>
        Public Overloads Sub test_wcf_serviceAsync(ByVal value As String, ByVal userState As Object)
            If (Me.onBegintest_wcf_serviceDelegate Is Nothing) Then
                Me.onBegintest_wcf_serviceDelegate = AddressOf Me.OnBegintest_wcf_service
            End If
            If (Me.onEndtest_wcf_serviceDelegate Is Nothing) Then
                Me.onEndtest_wcf_serviceDelegate = AddressOf Me.OnEndtest_wcf_service
            End If
            If (Me.ontest_wcf_serviceCompletedDelegate Is Nothing) Then
                Me.ontest_wcf_serviceCompletedDelegate = AddressOf Me.Ontest_wcf_serviceCompleted
            End If
            ' InvokeAsync captures SynchronizationContext.Current at this point, so the thread
            ' that calls this method decides where test_wcf_serviceCompleted is raised. The method
            ' returns without waiting for the reply, and service errors reach the caller through
            ' e.Error.
            MyBase.InvokeAsync(Me.onBegintest_wcf_serviceDelegate, New Object() {value}, Me.onEndtest_wcf_serviceDelegate, Me.ontest_wcf_serviceCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Like test_wcf_service, one String goes in and one String comes out. The value goes to
        ''' the channel unmodified, and whatever String the service returns, Nothing included, is
        ''' handed back as is.
        ''' </summary>
        Public Function getLatestVersion(ByVal value As String) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.getLatestVersion
            Return MyBase.Channel.getLatestVersion(value)
        End Function
        
        ''' <summary>
        ''' EditorBrowsableState.Advanced keeps this out of the default IntelliSense lists.
        ''' getLatestVersionAsync is the event-based alternative.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetLatestVersion(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BegingetLatestVersion
            Return MyBase.Channel.BegingetLatestVersion(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this with exactly one IAsyncResult from BegingetLatestVersion. The reply, or the
        ''' exception the call ended with, can be obtained only here.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetLatestVersion(ByVal result As System.IAsyncResult) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndgetLatestVersion
            Return MyBase.Channel.EndgetLatestVersion(result)
        End Function
        
        ''' <summary>
        ''' inValues is the one-element array from getLatestVersionAsync. A shorter array would
        ''' throw IndexOutOfRangeException here, inside InvokeAsync, before any request is sent.
        ''' </summary>
        Private Function OnBegingetLatestVersion(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim value As String = CType(inValues(0),String)
            Return Me.BegingetLatestVersion(value, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The String reply is boxed as the only element. getLatestVersionCompletedEventArgs
        ''' receives it through e.Results.
        ''' </summary>
        Private Function OnEndgetLatestVersion(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndgetLatestVersion(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured by getLatestVersionAsync, so handler code does not need to
        ''' marshal back to that thread.
        ''' </summary>
        Private Sub OngetLatestVersionCompleted(ByVal state As Object)
            If (Not (Me.getLatestVersionCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent getLatestVersionCompleted(Me, New getLatestVersionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Suits callers that keep no more than one getLatestVersion call outstanding at a time,
        ''' since every completion then carries the same Nothing userState.
        ''' </summary>
        Public Overloads Sub getLatestVersionAsync(ByVal value As String)
            Me.getLatestVersionAsync(value, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several getLatestVersionAsync calls may overlap on the same client. The cached delegates
        ''' hold no per-call data, and each InvokeAsync call gets its own operation and userState.
        ''' </summary>
        Public Overloads Sub getLatestVersionAsync(ByVal value As String, ByVal userState As Object)
            If (Me.onBegingetLatestVersionDelegate Is Nothing) Then
                Me.onBegingetLatestVersionDelegate = AddressOf Me.OnBegingetLatestVersion
            End If
            If (Me.onEndgetLatestVersionDelegate Is Nothing) Then
                Me.onEndgetLatestVersionDelegate = AddressOf Me.OnEndgetLatestVersion
            End If
            If (Me.ongetLatestVersionCompletedDelegate Is Nothing) Then
                Me.ongetLatestVersionCompletedDelegate = AddressOf Me.OngetLatestVersionCompleted
            End If
            ' The single argument travels as element 0 of an array built for this call alone, so a
            ' later call cannot overwrite it.
            MyBase.InvokeAsync(Me.onBegingetLatestVersionDelegate, New Object() {value}, Me.onEndgetLatestVersionDelegate, Me.ongetLatestVersionCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' The reply is a single String, returned without parsing or checking.
        ''' </summary>
        Public Function getMachineExpirationDateAndVersion(ByVal value As String) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.getMachineExpirationDateAndVersion
            Return MyBase.Channel.getMachineExpirationDateAndVersion(value)
        End Function
        
        ''' <summary>
        ''' Begin and End for this operation must be called on the same client instance, because the
        ''' IAsyncResult belongs to that instance's channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BegingetMachineExpirationDateAndVersion(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BegingetMachineExpirationDateAndVersion
            Return MyBase.Channel.BegingetMachineExpirationDateAndVersion(value, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndgetMachineExpirationDateAndVersion(ByVal result As System.IAsyncResult) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndgetMachineExpirationDateAndVersion
            Return MyBase.Channel.EndgetMachineExpirationDateAndVersion(result)
        End Function
        
        ''' <summary>
        ''' Reads only index 0. Extra elements in inValues would be ignored.
        ''' </summary>
        Private Function OnBegingetMachineExpirationDateAndVersion(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim value As String = CType(inValues(0),String)
            Return Me.BegingetMachineExpirationDateAndVersion(value, callback, asyncState)
        End Function
        
        Private Function OnEndgetMachineExpirationDateAndVersion(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndgetMachineExpirationDateAndVersion(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' For calls made through getMachineExpirationDateAndVersionAsync the cast below succeeds,
        ''' because ClientBase posts its own InvokeAsyncCompletedEventArgs as state.
        ''' </summary>
        Private Sub OngetMachineExpirationDateAndVersionCompleted(ByVal state As Object)
            If (Not (Me.getMachineExpirationDateAndVersionCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent getMachineExpirationDateAndVersionCompleted(Me, New getMachineExpirationDateAndVersionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub getMachineExpirationDateAndVersionAsync(ByVal value As String)
            Me.getMachineExpirationDateAndVersionAsync(value, Nothing)
        End Sub
        
        Public Overloads Sub getMachineExpirationDateAndVersionAsync(ByVal value As String, ByVal userState As Object)
            If (Me.onBegingetMachineExpirationDateAndVersionDelegate Is Nothing) Then
                Me.onBegingetMachineExpirationDateAndVersionDelegate = AddressOf Me.OnBegingetMachineExpirationDateAndVersion
            End If
            If (Me.onEndgetMachineExpirationDateAndVersionDelegate Is Nothing) Then
                Me.onEndgetMachineExpirationDateAndVersionDelegate = AddressOf Me.OnEndgetMachineExpirationDateAndVersion
            End If
            If (Me.ongetMachineExpirationDateAndVersionCompletedDelegate Is Nothing) Then
                Me.ongetMachineExpirationDateAndVersionCompletedDelegate = AddressOf Me.OngetMachineExpirationDateAndVersionCompleted
            End If
            ' Replies to overlapping async calls on this client can complete in any order. Nothing
            ' here puts them in sequence.
            MyBase.InvokeAsync(Me.onBegingetMachineExpirationDateAndVersionDelegate, New Object() {value}, Me.onEndgetMachineExpirationDateAndVersionDelegate, Me.ongetMachineExpirationDateAndVersionCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' composite is serialised into the request by WCF, and the CompositeType returned is a
        ''' separate object deserialised from the reply. Edits to one are not reflected in the
        ''' other.
        ''' </summary>
        Public Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.GetDataUsingDataContract
            Return MyBase.Channel.GetDataUsingDataContract(composite)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetDataUsingDataContract(ByVal composite As CompositeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginGetDataUsingDataContract
            Return MyBase.Channel.BeginGetDataUsingDataContract(composite, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetDataUsingDataContract(ByVal result As System.IAsyncResult) As CompositeType Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndGetDataUsingDataContract
            Return MyBase.Channel.EndGetDataUsingDataContract(result)
        End Function
        
        ''' <summary>
        ''' Element 0 must be a CompositeType or Nothing. Anything else makes CType throw
        ''' InvalidCastException inside InvokeAsync.
        ''' </summary>
        Private Function OnBeginGetDataUsingDataContract(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim composite As CompositeType = CType(inValues(0),CompositeType)
            Return Me.BeginGetDataUsingDataContract(composite, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Storing the CompositeType as Object in the array lets it pass through ClientBase's
        ''' untyped results.
        ''' </summary>
        Private Function OnEndGetDataUsingDataContract(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As CompositeType = Me.EndGetDataUsingDataContract(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnGetDataUsingDataContractCompleted(ByVal state As Object)
            If (Not (Me.GetDataUsingDataContractCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetDataUsingDataContractCompleted(Me, New GetDataUsingDataContractCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub GetDataUsingDataContractAsync(ByVal composite As CompositeType)
            Me.GetDataUsingDataContractAsync(composite, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same queuing as the string operations, with a CompositeType as the only
        ''' array element.
        ''' </summary>
        Public Overloads Sub GetDataUsingDataContractAsync(ByVal composite As CompositeType, ByVal userState As Object)
            If (Me.onBeginGetDataUsingDataContractDelegate Is Nothing) Then
                Me.onBeginGetDataUsingDataContractDelegate = AddressOf Me.OnBeginGetDataUsingDataContract
            End If
            If (Me.onEndGetDataUsingDataContractDelegate Is Nothing) Then
                Me.onEndGetDataUsingDataContractDelegate = AddressOf Me.OnEndGetDataUsingDataContract
            End If
            If (Me.onGetDataUsingDataContractCompletedDelegate Is Nothing) Then
                Me.onGetDataUsingDataContractCompletedDelegate = AddressOf Me.OnGetDataUsingDataContractCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetDataUsingDataContractDelegate, New Object() {composite}, Me.onEndGetDataUsingDataContractDelegate, Me.onGetDataUsingDataContractCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments, so the service decides the entire list. The reply array may be
        ''' Nothing or empty, so callers should check both before indexing it.
        ''' </summary>
        Public Function SeltevanWS_Get_us_states() As us_state() Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_Get_us_states
            ' VB lets a parameterless method be called without parentheses. This is a remote call,
            ' not a property read.
            Return MyBase.Channel.SeltevanWS_Get_us_states
        End Function
        
        ''' <summary>
        ''' Only callback and asyncState are passed, because the operation has no inputs.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_Get_us_states(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_Get_us_states
            Return MyBase.Channel.BeginSeltevanWS_Get_us_states(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' A long list can exceed the binding's MaxReceivedMessageSize. That shows up here, or in
        ''' the blocking call, as a CommunicationException.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_Get_us_states(ByVal result As System.IAsyncResult) As us_state() Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_Get_us_states
            Return MyBase.Channel.EndSeltevanWS_Get_us_states(result)
        End Function
        
        ''' <summary>
        ''' inValues is declared only to fit the BeginOperationDelegate signature that InvokeAsync
        ''' expects.
        ''' </summary>
        Private Function OnBeginSeltevanWS_Get_us_states(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginSeltevanWS_Get_us_states(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The whole us_state array becomes element 0 of the results, so e.Results(0) holds the
        ''' array itself, not its first state.
        ''' </summary>
        Private Function OnEndSeltevanWS_Get_us_states(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As us_state() = Me.EndSeltevanWS_Get_us_states(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnSeltevanWS_Get_us_statesCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_Get_us_statesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_Get_us_statesCompleted(Me, New SeltevanWS_Get_us_statesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_Get_us_statesAsync()
            Me.SeltevanWS_Get_us_statesAsync(Nothing)
        End Sub
        
        Public Overloads Sub SeltevanWS_Get_us_statesAsync(ByVal userState As Object)
            If (Me.onBeginSeltevanWS_Get_us_statesDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_Get_us_statesDelegate = AddressOf Me.OnBeginSeltevanWS_Get_us_states
            End If
            If (Me.onEndSeltevanWS_Get_us_statesDelegate Is Nothing) Then
                Me.onEndSeltevanWS_Get_us_statesDelegate = AddressOf Me.OnEndSeltevanWS_Get_us_states
            End If
            If (Me.onSeltevanWS_Get_us_statesCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_Get_us_statesCompletedDelegate = AddressOf Me.OnSeltevanWS_Get_us_statesCompleted
            End If
            ' This operation takes no arguments, so Nothing is passed instead of an argument
            ' array. OnBeginSeltevanWS_Get_us_states never reads inValues, so the Nothing is never
            ' dereferenced.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_Get_us_statesDelegate, Nothing, Me.onEndSeltevanWS_Get_us_statesDelegate, Me.onSeltevanWS_Get_us_statesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Returns world_country elements through the same channel path as the states list. Each
        ''' call fetches the list again, because this client keeps no copy.
        ''' </summary>
        Public Function SeltevanWS_Get_world_countries() As world_country() Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_Get_world_countries
            Return MyBase.Channel.SeltevanWS_Get_world_countries
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_Get_world_countries(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_Get_world_countries
            Return MyBase.Channel.BeginSeltevanWS_Get_world_countries(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_Get_world_countries(ByVal result As System.IAsyncResult) As world_country() Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_Get_world_countries
            Return MyBase.Channel.EndSeltevanWS_Get_world_countries(result)
        End Function
        
        ''' <summary>
        ''' inValues arrives as Nothing from SeltevanWS_Get_world_countriesAsync and must not be
        ''' indexed.
        ''' </summary>
        Private Function OnBeginSeltevanWS_Get_world_countries(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginSeltevanWS_Get_world_countries(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Element 0 is the entire world_country array. For a reply of 200 countries, e.Results
        ''' still has Length 1, and the 200 entries are inside element 0.
        ''' </summary>
        Private Function OnEndSeltevanWS_Get_world_countries(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As world_country() = Me.EndSeltevanWS_Get_world_countries(result)
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' The event is raised only if a handler is attached. There is nowhere else the list is
        ''' kept, so a call completing with no handler loses it.
        ''' </summary>
        Private Sub OnSeltevanWS_Get_world_countriesCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_Get_world_countriesCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_Get_world_countriesCompleted(Me, New SeltevanWS_Get_world_countriesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_Get_world_countriesAsync()
            Me.SeltevanWS_Get_world_countriesAsync(Nothing)
        End Sub
        
        Public Overloads Sub SeltevanWS_Get_world_countriesAsync(ByVal userState As Object)
            If (Me.onBeginSeltevanWS_Get_world_countriesDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_Get_world_countriesDelegate = AddressOf Me.OnBeginSeltevanWS_Get_world_countries
            End If
            If (Me.onEndSeltevanWS_Get_world_countriesDelegate Is Nothing) Then
                Me.onEndSeltevanWS_Get_world_countriesDelegate = AddressOf Me.OnEndSeltevanWS_Get_world_countries
            End If
            If (Me.onSeltevanWS_Get_world_countriesCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_Get_world_countriesCompletedDelegate = AddressOf Me.OnSeltevanWS_Get_world_countriesCompleted
            End If
            ' As with the states list, no argument array is built.
            ' OnBeginSeltevanWS_Get_world_countries ignores inValues.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_Get_world_countriesDelegate, Nothing, Me.onEndSeltevanWS_Get_world_countriesDelegate, Me.onSeltevanWS_Get_world_countriesCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Sends the key string and an Integer id. registration_id always has a value, while
        ''' seltevan_key may be Nothing.
        ''' </summary>
        Public Function SeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_get_product_registration
            Return MyBase.Channel.SeltevanWS_get_product_registration(seltevan_key, registration_id)
        End Function
        
        ''' <summary>
        ''' The Begin form takes seltevan_key and registration_id first, then the callback and
        ''' state.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_get_product_registration
            Return MyBase.Channel.BeginSeltevanWS_get_product_registration(seltevan_key, registration_id, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_get_product_registration(ByVal result As System.IAsyncResult) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_get_product_registration
            Return MyBase.Channel.EndSeltevanWS_get_product_registration(result)
        End Function
        
        Private Function OnBeginSeltevanWS_get_product_registration(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim seltevan_key As String = CType(inValues(0),String)
            ' CType converts the boxed value back to Integer using VB's conversion rules, which
            ' Option Strict requires to be written out.
            Dim registration_id As Integer = CType(inValues(1),Integer)
            Return Me.BeginSeltevanWS_get_product_registration(seltevan_key, registration_id, callback, asyncState)
        End Function
        
        Private Function OnEndSeltevanWS_get_product_registration(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_get_product_registration(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnSeltevanWS_get_product_registrationCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_get_product_registrationCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_get_product_registrationCompleted(Me, New SeltevanWS_get_product_registrationCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_get_product_registrationAsync(ByVal seltevan_key As String, ByVal registration_id As Integer)
            Me.SeltevanWS_get_product_registrationAsync(seltevan_key, registration_id, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes third here, after both operation arguments.
        ''' </summary>
        Public Overloads Sub SeltevanWS_get_product_registrationAsync(ByVal seltevan_key As String, ByVal registration_id As Integer, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_get_product_registrationDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_get_product_registrationDelegate = AddressOf Me.OnBeginSeltevanWS_get_product_registration
            End If
            If (Me.onEndSeltevanWS_get_product_registrationDelegate Is Nothing) Then
                Me.onEndSeltevanWS_get_product_registrationDelegate = AddressOf Me.OnEndSeltevanWS_get_product_registration
            End If
            If (Me.onSeltevanWS_get_product_registrationCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_get_product_registrationCompletedDelegate = AddressOf Me.OnSeltevanWS_get_product_registrationCompleted
            End If
            ' The key goes at index 0 and the boxed registration_id at index 1.
            ' OnBeginSeltevanWS_get_product_registration reads them back by those positions, so
            ' reordering either side without the other breaks the call or throws
            ' InvalidCastException.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_get_product_registrationDelegate, New Object() {seltevan_key, registration_id}, Me.onEndSeltevanWS_get_product_registrationDelegate, Me.onSeltevanWS_get_product_registrationCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes the key and returns a seltevan_product_registration data contract rather than a
        ''' string.
        ''' </summary>
        Public Function SeltevanWS_placeholder(ByVal seltevan_key As String) As seltevan_product_registration Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_placeholder
            ' Each call deserialises a new seltevan_product_registration from the reply, or gives
            ' Nothing if the service sends none.
            Return MyBase.Channel.SeltevanWS_placeholder(seltevan_key)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_placeholder(ByVal seltevan_key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_placeholder
            Return MyBase.Channel.BeginSeltevanWS_placeholder(seltevan_key, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_placeholder(ByVal result As System.IAsyncResult) As seltevan_product_registration Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_placeholder
            Return MyBase.Channel.EndSeltevanWS_placeholder(result)
        End Function
        
        Private Function OnBeginSeltevanWS_placeholder(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim seltevan_key As String = CType(inValues(0),String)
            Return Me.BeginSeltevanWS_placeholder(seltevan_key, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The data contract is stored as Object so it can pass through ClientBase's results array.
        ''' </summary>
        Private Function OnEndSeltevanWS_placeholder(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As seltevan_product_registration = Me.EndSeltevanWS_placeholder(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnSeltevanWS_placeholderCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_placeholderCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_placeholderCompleted(Me, New SeltevanWS_placeholderCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_placeholderAsync(ByVal seltevan_key As String)
            Me.SeltevanWS_placeholderAsync(seltevan_key, Nothing)
        End Sub
        
        Public Overloads Sub SeltevanWS_placeholderAsync(ByVal seltevan_key As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_placeholderDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_placeholderDelegate = AddressOf Me.OnBeginSeltevanWS_placeholder
            End If
            If (Me.onEndSeltevanWS_placeholderDelegate Is Nothing) Then
                Me.onEndSeltevanWS_placeholderDelegate = AddressOf Me.OnEndSeltevanWS_placeholder
            End If
            If (Me.onSeltevanWS_placeholderCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_placeholderCompletedDelegate = AddressOf Me.OnSeltevanWS_placeholderCompleted
            End If
            ' Only the key is packed, and OnBeginSeltevanWS_placeholder reads it back from index
            ' 0.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_placeholderDelegate, New Object() {seltevan_key}, Me.onEndSeltevanWS_placeholderDelegate, Me.onSeltevanWS_placeholderCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes the same single key string as SeltevanWS_placeholder, but the reply is
        ''' deserialised into a MachineProductUsage.
        ''' </summary>
        Public Function SeltevanWS_placeholderForMachine(ByVal seltevan_key As String) As MachineProductUsage Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_placeholderForMachine
            Return MyBase.Channel.SeltevanWS_placeholderForMachine(seltevan_key)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_placeholderForMachine(ByVal seltevan_key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_placeholderForMachine
            Return MyBase.Channel.BeginSeltevanWS_placeholderForMachine(seltevan_key, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_placeholderForMachine(ByVal result As System.IAsyncResult) As MachineProductUsage Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_placeholderForMachine
            Return MyBase.Channel.EndSeltevanWS_placeholderForMachine(result)
        End Function
        
        ''' <summary>
        ''' Reads the key from index 0, matching the one-element array built in
        ''' SeltevanWS_placeholderForMachineAsync.
        ''' </summary>
        Private Function OnBeginSeltevanWS_placeholderForMachine(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim seltevan_key As String = CType(inValues(0),String)
            Return Me.BeginSeltevanWS_placeholderForMachine(seltevan_key, callback, asyncState)
        End Function
        
        Private Function OnEndSeltevanWS_placeholderForMachine(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As MachineProductUsage = Me.EndSeltevanWS_placeholderForMachine(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnSeltevanWS_placeholderForMachineCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_placeholderForMachineCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_placeholderForMachineCompleted(Me, New SeltevanWS_placeholderForMachineCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_placeholderForMachineAsync(ByVal seltevan_key As String)
            Me.SeltevanWS_placeholderForMachineAsync(seltevan_key, Nothing)
        End Sub
        
        Public Overloads Sub SeltevanWS_placeholderForMachineAsync(ByVal seltevan_key As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_placeholderForMachineDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_placeholderForMachineDelegate = AddressOf Me.OnBeginSeltevanWS_placeholderForMachine
            End If
            If (Me.onEndSeltevanWS_placeholderForMachineDelegate Is Nothing) Then
                Me.onEndSeltevanWS_placeholderForMachineDelegate = AddressOf Me.OnEndSeltevanWS_placeholderForMachine
            End If
            If (Me.onSeltevanWS_placeholderForMachineCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_placeholderForMachineCompletedDelegate = AddressOf Me.OnSeltevanWS_placeholderForMachineCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_placeholderForMachineDelegate, New Object() {seltevan_key}, Me.onEndSeltevanWS_placeholderForMachineDelegate, Me.onSeltevanWS_placeholderForMachineCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Both strings go to the channel exactly as given. The client does no trimming or
        ''' validation before sending them.
        ''' </summary>
        Public Function SeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_register_product
            Return MyBase.Channel.SeltevanWS_register_product(inreg, product_code)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_register_product
            Return MyBase.Channel.BeginSeltevanWS_register_product(inreg, product_code, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_register_product(ByVal result As System.IAsyncResult) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_register_product
            Return MyBase.Channel.EndSeltevanWS_register_product(result)
        End Function
        
        Private Function OnBeginSeltevanWS_register_product(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inreg As String = CType(inValues(0),String)
            Dim product_code As String = CType(inValues(1),String)
            Return Me.BeginSeltevanWS_register_product(inreg, product_code, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The service's String reply is boxed at index 0 without interpretation. Deciding what the
        ''' reply means is left to the SeltevanWS_register_productCompleted handler.
        ''' </summary>
        Private Function OnEndSeltevanWS_register_product(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_register_product(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnSeltevanWS_register_productCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_register_productCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_register_productCompleted(Me, New SeltevanWS_register_productCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_register_productAsync(ByVal inreg As String, ByVal product_code As String)
            Me.SeltevanWS_register_productAsync(inreg, product_code, Nothing)
        End Sub
        
        Public Overloads Sub SeltevanWS_register_productAsync(ByVal inreg As String, ByVal product_code As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_register_productDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_register_productDelegate = AddressOf Me.OnBeginSeltevanWS_register_product
            End If
            If (Me.onEndSeltevanWS_register_productDelegate Is Nothing) Then
                Me.onEndSeltevanWS_register_productDelegate = AddressOf Me.OnEndSeltevanWS_register_product
            End If
            If (Me.onSeltevanWS_register_productCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_register_productCompletedDelegate = AddressOf Me.OnSeltevanWS_register_productCompleted
            End If
            ' inreg goes at index 0 and product_code at index 1, matching the reads in
            ' OnBeginSeltevanWS_register_product. Both parameters are strings, so swapping them
            ' compiles and runs but sends the values in each other's places.
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_register_productDelegate, New Object() {inreg, product_code}, Me.onEndSeltevanWS_register_productDelegate, Me.onSeltevanWS_register_productCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes the same two strings in the same order as SeltevanWS_register_product.
        ''' </summary>
        Public Function SeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_deauthorize_product
            Return MyBase.Channel.SeltevanWS_deauthorize_product(inreg, product_code)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_deauthorize_product
            Return MyBase.Channel.BeginSeltevanWS_deauthorize_product(inreg, product_code, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_deauthorize_product(ByVal result As System.IAsyncResult) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_deauthorize_product
            Return MyBase.Channel.EndSeltevanWS_deauthorize_product(result)
        End Function
        
        Private Function OnBeginSeltevanWS_deauthorize_product(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index order must match SeltevanWS_deauthorize_productAsync, which puts inreg first
            ' and product_code second.
            Dim inreg As String = CType(inValues(0),String)
            Dim product_code As String = CType(inValues(1),String)
            Return Me.BeginSeltevanWS_deauthorize_product(inreg, product_code, callback, asyncState)
        End Function
        
        Private Function OnEndSeltevanWS_deauthorize_product(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_deauthorize_product(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnSeltevanWS_deauthorize_productCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_deauthorize_productCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_deauthorize_productCompleted(Me, New SeltevanWS_deauthorize_productCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_deauthorize_productAsync(ByVal inreg As String, ByVal product_code As String)
            Me.SeltevanWS_deauthorize_productAsync(inreg, product_code, Nothing)
        End Sub
        
        Public Overloads Sub SeltevanWS_deauthorize_productAsync(ByVal inreg As String, ByVal product_code As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_deauthorize_productDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_deauthorize_productDelegate = AddressOf Me.OnBeginSeltevanWS_deauthorize_product
            End If
            If (Me.onEndSeltevanWS_deauthorize_productDelegate Is Nothing) Then
                Me.onEndSeltevanWS_deauthorize_productDelegate = AddressOf Me.OnEndSeltevanWS_deauthorize_product
            End If
            If (Me.onSeltevanWS_deauthorize_productCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_deauthorize_productCompletedDelegate = AddressOf Me.OnSeltevanWS_deauthorize_productCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_deauthorize_productDelegate, New Object() {inreg, product_code}, Me.onEndSeltevanWS_deauthorize_productDelegate, Me.onSeltevanWS_deauthorize_productCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' The error is sent as one free-form string, unlike SeltevanWS_dummy_error, which takes a
        ''' typed errorTbl.
        ''' </summary>
        Public Function SeltevanWS_report_error(ByVal inError As String) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_report_error
            ' inError is sent as given, with no size check on the client. Whether a long string is
            ' accepted depends on the binding's quotas.
            Return MyBase.Channel.SeltevanWS_report_error(inError)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_report_error(ByVal inError As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_report_error
            Return MyBase.Channel.BeginSeltevanWS_report_error(inError, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_report_error(ByVal result As System.IAsyncResult) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_report_error
            Return MyBase.Channel.EndSeltevanWS_report_error(result)
        End Function
        
        Private Function OnBeginSeltevanWS_report_error(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim inError As String = CType(inValues(0),String)
            Return Me.BeginSeltevanWS_report_error(inError, callback, asyncState)
        End Function
        
        Private Function OnEndSeltevanWS_report_error(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_report_error(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnSeltevanWS_report_errorCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_report_errorCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_report_errorCompleted(Me, New SeltevanWS_report_errorCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_report_errorAsync(ByVal inError As String)
            Me.SeltevanWS_report_errorAsync(inError, Nothing)
        End Sub
        
        ''' <summary>
        ''' If no SeltevanWS_report_errorCompleted handler is attached, a failure to send the report
        ''' is not surfaced anywhere.
        ''' </summary>
        Public Overloads Sub SeltevanWS_report_errorAsync(ByVal inError As String, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_report_errorDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_report_errorDelegate = AddressOf Me.OnBeginSeltevanWS_report_error
            End If
            If (Me.onEndSeltevanWS_report_errorDelegate Is Nothing) Then
                Me.onEndSeltevanWS_report_errorDelegate = AddressOf Me.OnEndSeltevanWS_report_error
            End If
            If (Me.onSeltevanWS_report_errorCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_report_errorCompletedDelegate = AddressOf Me.OnSeltevanWS_report_errorCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_report_errorDelegate, New Object() {inError}, Me.onEndSeltevanWS_report_errorDelegate, Me.onSeltevanWS_report_errorCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Sends an errorTbl data contract, serialised by WCF. The returned String is handed back
        ''' without checks.
        ''' </summary>
        Public Function SeltevanWS_dummy_error(ByVal inError As errorTbl) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_dummy_error
            Return MyBase.Channel.SeltevanWS_dummy_error(inError)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSeltevanWS_dummy_error(ByVal inError As errorTbl, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.BeginSeltevanWS_dummy_error
            Return MyBase.Channel.BeginSeltevanWS_dummy_error(inError, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSeltevanWS_dummy_error(ByVal result As System.IAsyncResult) As String Implements Global.DupChecker.SeltevanRegistration.ISeltevanRegistration.EndSeltevanWS_dummy_error
            Return MyBase.Channel.EndSeltevanWS_dummy_error(result)
        End Function
        
        Private Function OnBeginSeltevanWS_dummy_error(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This cast is the only type check on the async path. SeltevanWS_dummy_errorAsync's
            ' signature already limits the argument to errorTbl or Nothing.
            Dim inError As errorTbl = CType(inValues(0),errorTbl)
            Return Me.BeginSeltevanWS_dummy_error(inError, callback, asyncState)
        End Function
        
        Private Function OnEndSeltevanWS_dummy_error(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As String = Me.EndSeltevanWS_dummy_error(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnSeltevanWS_dummy_errorCompleted(ByVal state As Object)
            If (Not (Me.SeltevanWS_dummy_errorCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs
                e = CType(state,System.ServiceModel.ClientBase(Of ISeltevanRegistration).InvokeAsyncCompletedEventArgs)
                RaiseEvent SeltevanWS_dummy_errorCompleted(Me, New SeltevanWS_dummy_errorCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        Public Overloads Sub SeltevanWS_dummy_errorAsync(ByVal inError As errorTbl)
            Me.SeltevanWS_dummy_errorAsync(inError, Nothing)
        End Sub
        
        Public Overloads Sub SeltevanWS_dummy_errorAsync(ByVal inError As errorTbl, ByVal userState As Object)
            If (Me.onBeginSeltevanWS_dummy_errorDelegate Is Nothing) Then
                Me.onBeginSeltevanWS_dummy_errorDelegate = AddressOf Me.OnBeginSeltevanWS_dummy_error
            End If
            If (Me.onEndSeltevanWS_dummy_errorDelegate Is Nothing) Then
                Me.onEndSeltevanWS_dummy_errorDelegate = AddressOf Me.OnEndSeltevanWS_dummy_error
            End If
            If (Me.onSeltevanWS_dummy_errorCompletedDelegate Is Nothing) Then
                Me.onSeltevanWS_dummy_errorCompletedDelegate = AddressOf Me.OnSeltevanWS_dummy_errorCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginSeltevanWS_dummy_errorDelegate, New Object() {inError}, Me.onEndSeltevanWS_dummy_errorDelegate, Me.onSeltevanWS_dummy_errorCompletedDelegate, userState)
        End Sub
        
    End Class
    
End Namespace
