' Declares the client-side WCF contract for a remote registration service. Each operation appears
' twice: once as a blocking call, and once as a Begin/End pair in the asynchronous programming
' model. Both forms carry the same SOAP Action, so the server sees one operation whichever form is
' used. A channel or proxy built on this interface turns each call into a request message and
' hands back the deserialized reply. Most operations pass plain strings, so any structure inside
' them is agreed between caller and service, not enforced here. Every Begin call must later be
' matched by its End call, which receives the IAsyncResult that Begin returned.
Namespace SeltevanRegistration
    
    ''' <summary>
    ''' ConfigurationName is the key the client endpoint's contract setting in the application
    ''' configuration must match. Renaming it without updating that configuration leaves the
    ''' endpoint unresolvable at channel creation. GeneratedCodeAttribute marks the interface as
    ''' tool output, so regenerating the service reference replaces any hand edits.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="SeltevanRegistration.ISeltevanRegistration")>  _
    Public Interface ISeltevanRegistration
        
        ''' <summary>
        ''' Action routes the request to the server's operation, and ReplyAction identifies the
        ''' response. Each reply action is the request action with "Response" appended. Both must
        ''' match the service's contract exactly, or the call fails with an action mismatch rather
        ''' than reaching the operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/test_wcf_service", ReplyAction:="http://tempuri.org/ISeltevanRegistration/test_wcf_serviceResponse")>  _
        Function test_wcf_service(ByVal value As String) As String
        
        ''' <summary>
        ''' AsyncPattern:=true tells WCF that this Begin method and the End method with the same
        ''' suffix are a single operation. That is why the Action is identical to the synchronous
        ''' version above. The callback runs when the reply is ready, and asyncState comes back
        ''' unchanged as IAsyncResult.AsyncState.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/test_wcf_service", ReplyAction:="http://tempuri.org/ISeltevanRegistration/test_wcf_serviceResponse")>  _
        Function Begintest_wcf_service(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' End methods carry no attribute of their own; WCF pairs them with their Begin method by
        ''' the name convention. End blocks until the reply arrives, and any fault or transport
        ''' error surfaces here rather than at Begin.
        ''' </summary>
        Function Endtest_wcf_service(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Takes one string and returns one string. The content of either is not constrained by the
        ''' contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/getLatestVersion", ReplyAction:="http://tempuri.org/ISeltevanRegistration/getLatestVersionResponse")>  _
        Function getLatestVersion(ByVal value As String) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/getLatestVersion", ReplyAction:="http://tempuri.org/ISeltevanRegistration/getLatestVersionResponse")>  _
        Function BegingetLatestVersion(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndgetLatestVersion(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Same string-in, string-out shape as getLatestVersion. Only the Action distinguishes the
        ''' two on the wire, so swapping the attributes would invoke the other server operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/getMachineExpirationDateAndVersion", ReplyAction:="http://tempuri.org/ISeltevanRegistration/getMachineExpirationDateAndVersionResponse")>  _
        Function getMachineExpirationDateAndVersion(ByVal value As String) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/getMachineExpirationDateAndVersion", ReplyAction:="http://tempuri.org/ISeltevanRegistration/getMachineExpirationDateAndVersionResponse")>  _
        Function BegingetMachineExpirationDateAndVersion(ByVal value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndgetMachineExpirationDateAndVersion(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' CompositeType is sent as the request body and read back as the reply body. Its
        ''' serialized shape must therefore agree with the service's definition in both directions.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContractResponse")>  _
        Function BeginGetDataUsingDataContract(ByVal composite As CompositeType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetDataUsingDataContract(ByVal result As System.IAsyncResult) As CompositeType
        
        ''' <summary>
        ''' Takes no parameters, so the request body carries only the operation wrapper. The
        ''' matching Begin method accordingly has just the callback and state arguments.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_states", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_statesResponse")>  _
        Function SeltevanWS_Get_us_states() As us_state()
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_states", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_statesResponse")>  _
        Function BeginSeltevanWS_Get_us_states(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSeltevanWS_Get_us_states(ByVal result As System.IAsyncResult) As us_state()
        
        ''' <summary>
        ''' Returns an array of world_country, deserialized from the reply in the order the service
        ''' sends it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countries", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countriesResponse")>  _
        Function SeltevanWS_Get_world_countries() As world_country()
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countries", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countriesResponse")>  _
        Function BeginSeltevanWS_Get_world_countries(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSeltevanWS_Get_world_countries(ByVal result As System.IAsyncResult) As world_country()
        
        ''' <summary>
        ''' Parameter names become element names in the request message. Renaming seltevan_key or
        ''' registration_id here changes the wire format even though callers compile unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registration", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registrationResponse")>  _
        Function SeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registration", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registrationResponse")>  _
        Function BeginSeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSeltevanWS_get_product_registration(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Returns a seltevan_product_registration object rather than a string, so that type must
        ''' be deserializable from the reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholder", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderResponse")>  _
        Function SeltevanWS_placeholder(ByVal seltevan_key As String) As seltevan_product_registration
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholder", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderResponse")>  _
        Function BeginSeltevanWS_placeholder(ByVal seltevan_key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSeltevanWS_placeholder(ByVal result As System.IAsyncResult) As seltevan_product_registration
        
        ''' <summary>
        ''' Takes the same single seltevan_key as SeltevanWS_placeholder but returns
        ''' MachineProductUsage; the two are separate operations with separate Actions.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderForMachine", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderForMachineResponse")>  _
        Function SeltevanWS_placeholderForMachine(ByVal seltevan_key As String) As MachineProductUsage
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderForMachine", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderForMachineResponse")>  _
        Function BeginSeltevanWS_placeholderForMachine(ByVal seltevan_key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSeltevanWS_placeholderForMachine(ByVal result As System.IAsyncResult) As MachineProductUsage
        
        ''' <summary>
        ''' Registration and deauthorization (below) have identical signatures, inreg plus
        ''' product_code, and differ only in Action. A wrong Action silently calls the opposite
        ''' operation on the server.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_productResponse")>  _
        Function SeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_productResponse")>  _
        Function BeginSeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSeltevanWS_register_product(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Mirrors SeltevanWS_register_product argument for argument. Each returns a string whose
        ''' meaning is decided by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_productResponse")>  _
        Function SeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_productResponse")>  _
        Function BeginSeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSeltevanWS_deauthorize_product(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Sends error details as one string. By contrast, SeltevanWS_dummy_error below takes a
        ''' structured errorTbl.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_report_error", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_report_errorResponse")>  _
        Function SeltevanWS_report_error(ByVal inError As String) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_report_error", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_report_errorResponse")>  _
        Function BeginSeltevanWS_report_error(ByVal inError As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndSeltevanWS_report_error(ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Because errorTbl appears as a parameter, its data contract is part of this service's
        ''' metadata. Its serialized shape therefore has to stay in step with the server.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_dummy_error", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_dummy_errorResponse")>  _
        Function SeltevanWS_dummy_error(ByVal inError As errorTbl) As String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_dummy_error", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_dummy_errorResponse")>  _
        Function BeginSeltevanWS_dummy_error(ByVal inError As errorTbl, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Last End method, pairing with BeginSeltevanWS_dummy_error. Like the others, it must
        ''' receive the IAsyncResult from that Begin call, not from a different operation.
        ''' </summary>
        Function EndSeltevanWS_dummy_error(ByVal result As System.IAsyncResult) As String
    End Interface
    
End Namespace
