' Gives the program a typed client for a SOAP registration service. Four data contract classes
' describe what goes over the wire, ISeltevanRegistration names each operation and its action
' string, and SeltevanRegistrationClient forwards every call through the channel that ClientBase
' builds. A call runs from the client method into the channel, which serializes the arguments with
' DataContractSerializer, sends them, and turns the reply back into these classes, keeping unknown
' reply elements in ExtensionData. The data classes raise PropertyChanged only when a setter
' replaces a value, so they can be bound to a user interface. A client must be built with a
' resolvable endpoint before any operation is called.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace SeltevanRegistration
    
    ''' <summary>
    ''' Carried in both directions by GetDataUsingDataContract. The serializer matches this type by
    ''' the contract Name and namespace given here, not by the class name. The class can be renamed
    ''' freely, but changing either attribute value stops replies from filling it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="CompositeType", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class CompositeType
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this field out of the binary formatter path that the Serializable
        ''' attribute enables. Under DataContractSerializer, this field receives any reply elements
        ''' this class does not declare. They are written back out when the same instance is sent
        ''' again, so a round trip keeps data a newer service added.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary stream that lacks this field still deserialize, leaving the
        ''' default False. The data contract serializer ignores this attribute and works through the
        ''' DataMember property below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BoolValueField As Boolean
        
        ''' <summary>
        ''' Stays Nothing when the reply has no StringValue element, because the member is not
        ''' marked as required.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StringValueField As String
        
        ''' <summary>
        ''' Browsable(false) hides this from property grids. Code that builds a fresh instance from
        ''' another must copy this property too, or the elements held here are not sent again.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name given, the wire element is named after the property, so renaming BoolValue
        ''' changes the XML and the service no longer matches it. With no Order set, members are
        ''' written in alphabetical order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BoolValue() As Boolean
            Get
                Return Me.BoolValueField
            End Get
            Set
                ' Boolean Equals compares values, so assigning True over True returns without
                ' raising the event; only a real flip notifies.
                If (Me.BoolValueField.Equals(value) <> true) Then
                    Me.BoolValueField = value
                    ' Raised after the field is stored, so a handler that reads BoolValue sees the
                    ' new value.
                    Me.RaisePropertyChanged("BoolValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StringValue() As String
            Get
                Return Me.StringValueField
            End Get
            Set
                ' ReferenceEquals compares object identity, not text. Assigning Nothing over
                ' Nothing raises nothing, while Nothing versus "" counts as a change. Two separate
                ' String instances holding the same characters also count as a change and raise
                ' the event.
                If (Object.ReferenceEquals(Me.StringValueField, value) <> true) Then
                    Me.StringValueField = value
                    Me.RaisePropertyChanged("StringValue")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With no handler attached, RaiseEvent does nothing, so setters behave the same with or
        ''' without listeners.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed must match the property name exactly, because binding code finds the
        ''' changed property by this string. Renaming a property means editing the literal in its
        ''' setter too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously on the thread that called the setter, before the setter
            ' returns. During deserialization the serializer also goes through the setters, but
            ' the instance is new then and has no handlers yet.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' List item returned by SeltevanWS_Get_us_states. The contract Name "us_state" and the
    ''' namespace must match the service for the two members to be filled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="us_state", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class us_state
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements of a us_state reply that the two declared members do not cover.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Filled through the state_abbrev property, whose name is also the wire element name.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private state_abbrevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private state_nameField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing when the service omits the element, so list code that shows or compares
        ''' abbreviations has to allow for Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property state_abbrev() As String
            Get
                Return Me.state_abbrevField
            End Get
            Set
                ' Uses identity comparison as in CompositeType.StringValue: the same text in a new
                ' String instance still raises state_abbrev.
                If (Object.ReferenceEquals(Me.state_abbrevField, value) <> true) Then
                    Me.state_abbrevField = value
                    Me.RaisePropertyChanged("state_abbrev")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional on the wire like state_abbrev; a reply carrying only the abbreviation leaves
        ''' this Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property state_name() As String
            Get
                Return Me.state_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.state_nameField, value) <> true) Then
                    Me.state_nameField = value
                    Me.RaisePropertyChanged("state_name")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by the two setters, each passing its own property name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' List item returned by SeltevanWS_Get_world_countries. It has the same shape as us_state, but
    ''' it uses its own contract name and its own member names, country_code and country_name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="world_country", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class world_country
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unknown reply elements for world_country land here and are sent back with the instance.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private country_codeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private country_nameField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name must stay country_code to match the service.
        ''' seltevan_product_registration has a member with the same name and type, but nothing in
        ''' this code ties the two together or checks one against the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property country_code() As String
            Get
                Return Me.country_codeField
            End Get
            Set
                ' Reference comparison, so the event fires on any new String instance, whether or
                ' not the text is equal.
                If (Object.ReferenceEquals(Me.country_codeField, value) <> true) Then
                    Me.country_codeField = value
                    Me.RaisePropertyChanged("country_code")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Optional like country_code; a missing element leaves Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property country_name() As String
            Get
                Return Me.country_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.country_nameField, value) <> true) Then
                    Me.country_nameField = value
                    Me.RaisePropertyChanged("country_name")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Controls bound to a country list learn of changes through this event only when a setter
        ''' replaces a value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries one registration record. Of its twenty-three data members, seventeen are String,
    ''' three are Nullable(Of Date), one is Nullable(Of Boolean), one is Boolean and one is Integer.
    ''' Every member is optional on the wire, so any subset may come back filled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="seltevan_product_registration", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class seltevan_product_registration
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps reply elements not declared on this class, so they survive when the record is sent
        ''' back.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private address1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private address2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private company_nameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private country_codeField As String
        
        ''' <summary>
        ''' Nullable, so a missing or nil element gives Nothing rather than Date.MinValue. Callers
        ''' test HasValue before reading Value, which throws when empty.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private date_expiresField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private date_read_agreementField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Same Nothing-when-absent rule as date_expires.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private date_registeredField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private electronic_signatureField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private email_addressField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seltevan_keyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seltevan_messageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seltevan_productField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private file_imageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private first_nameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ip_addressField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private last_nameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private phone1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private postalField As String
        
        ''' <summary>
        ''' Unlike registered, this keeps three states: Nothing means the element was absent or nil,
        ''' which is separate from an explicit False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private read_agreementField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' A plain Boolean: a reply without this element reads as False, the same as an explicit
        ''' False, so absence cannot be detected.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private registeredField As Boolean
        
        ''' <summary>
        ''' Defaults to 0 when the element is missing, so a 0 cannot be told apart from a missing
        ''' id.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private registration_idField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private state_codeField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each DataMember property below takes its wire name from the property name. Renaming any
        ''' of them changes the XML and breaks the match with the service.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property address1() As String
            Get
                Return Me.address1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.address1Field, value) <> true) Then
                    Me.address1Field = value
                    Me.RaisePropertyChanged("address1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property address2() As String
            Get
                Return Me.address2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.address2Field, value) <> true) Then
                    Me.address2Field = value
                    Me.RaisePropertyChanged("address2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cityField, value) <> true) Then
                    Me.cityField = value
                    Me.RaisePropertyChanged("city")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property company_name() As String
            Get
                Return Me.company_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.company_nameField, value) <> true) Then
                    Me.company_nameField = value
                    Me.RaisePropertyChanged("company_name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property country_code() As String
            Get
                Return Me.country_codeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.country_codeField, value) <> true) Then
                    Me.country_codeField = value
                    Me.RaisePropertyChanged("country_code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property date_expires() As System.Nullable(Of Date)
            Get
                Return Me.date_expiresField
            End Get
            Set
                ' Nullable Equals treats Nothing against Nothing as equal, so no event is raised.
                ' Nothing against a date, or a date against Nothing, raises one. Two dates are
                ' compared by ticks only, so values that differ just in Kind count as equal and
                ' raise nothing.
                If (Me.date_expiresField.Equals(value) <> true) Then
                    Me.date_expiresField = value
                    Me.RaisePropertyChanged("date_expires")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property date_read_agreement() As System.Nullable(Of Date)
            Get
                Return Me.date_read_agreementField
            End Get
            Set
                If (Me.date_read_agreementField.Equals(value) <> true) Then
                    Me.date_read_agreementField = value
                    Me.RaisePropertyChanged("date_read_agreement")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property date_registered() As System.Nullable(Of Date)
            Get
                Return Me.date_registeredField
            End Get
            Set
                If (Me.date_registeredField.Equals(value) <> true) Then
                    Me.date_registeredField = value
                    Me.RaisePropertyChanged("date_registered")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property electronic_signature() As String
            Get
                Return Me.electronic_signatureField
            End Get
            Set
                If (Object.ReferenceEquals(Me.electronic_signatureField, value) <> true) Then
                    Me.electronic_signatureField = value
                    Me.RaisePropertyChanged("electronic_signature")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property email_address() As String
            Get
                Return Me.email_addressField
            End Get
            Set
                If (Object.ReferenceEquals(Me.email_addressField, value) <> true) Then
                    Me.email_addressField = value
                    Me.RaisePropertyChanged("email_address")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The key is a plain String; no format or length check happens on this side.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seltevan_key() As String
            Get
                Return Me.seltevan_keyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seltevan_keyField, value) <> true) Then
                    Me.seltevan_keyField = value
                    Me.RaisePropertyChanged("seltevan_key")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seltevan_message() As String
            Get
                Return Me.seltevan_messageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seltevan_messageField, value) <> true) Then
                    Me.seltevan_messageField = value
                    Me.RaisePropertyChanged("seltevan_message")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seltevan_product() As String
            Get
                Return Me.seltevan_productField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seltevan_productField, value) <> true) Then
                    Me.seltevan_productField = value
                    Me.RaisePropertyChanged("seltevan_product")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property file_image() As String
            Get
                Return Me.file_imageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.file_imageField, value) <> true) Then
                    Me.file_imageField = value
                    Me.RaisePropertyChanged("file_image")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property first_name() As String
            Get
                Return Me.first_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.first_nameField, value) <> true) Then
                    Me.first_nameField = value
                    Me.RaisePropertyChanged("first_name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ip_address() As String
            Get
                Return Me.ip_addressField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ip_addressField, value) <> true) Then
                    Me.ip_addressField = value
                    Me.RaisePropertyChanged("ip_address")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property last_name() As String
            Get
                Return Me.last_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.last_nameField, value) <> true) Then
                    Me.last_nameField = value
                    Me.RaisePropertyChanged("last_name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property phone1() As String
            Get
                Return Me.phone1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.phone1Field, value) <> true) Then
                    Me.phone1Field = value
                    Me.RaisePropertyChanged("phone1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property postal() As String
            Get
                Return Me.postalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.postalField, value) <> true) Then
                    Me.postalField = value
                    Me.RaisePropertyChanged("postal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property read_agreement() As System.Nullable(Of Boolean)
            Get
                Return Me.read_agreementField
            End Get
            Set
                ' Three-state comparison: Nothing to False is a change and raises read_agreement,
                ' while False to False is not.
                If (Me.read_agreementField.Equals(value) <> true) Then
                    Me.read_agreementField = value
                    Me.RaisePropertyChanged("read_agreement")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property registered() As Boolean
            Get
                Return Me.registeredField
            End Get
            Set
                ' Value comparison on Boolean, so reassigning the same flag raises nothing.
                If (Me.registeredField.Equals(value) <> true) Then
                    Me.registeredField = value
                    Me.RaisePropertyChanged("registered")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property registration_id() As Integer
            Get
                Return Me.registration_idField
            End Get
            Set
                ' Integer Equals compares values: setting 5 over 5 raises nothing, while 5 over 0
                ' raises registration_id.
                If (Me.registration_idField.Equals(value) <> true) Then
                    Me.registration_idField = value
                    Me.RaisePropertyChanged("registration_id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property state_code() As String
            Get
                Return Me.state_codeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.state_codeField, value) <> true) Then
                    Me.state_codeField = value
                    Me.RaisePropertyChanged("state_code")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Shared by all twenty-three setters, each passing its own property name.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace

Namespace SeltevanRegistration
    
    ''' <summary>
    ''' ConfigurationName is the contract name an endpoint in the application configuration must use
    ''' so that SeltevanRegistrationClient can find it. Changing it here means changing the
    ''' configuration to match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.ServiceModel.ServiceContractAttribute(ConfigurationName:="SeltevanRegistration.ISeltevanRegistration")>  _
    Public Interface ISeltevanRegistration
        
        ''' <summary>
        ''' The service dispatches on Action, and the client expects ReplyAction on the reply. Both
        ''' are fixed text, so renaming this method leaves the wire unchanged. Editing either string
        ''' breaks the match unless the service changes too.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/test_wcf_service", ReplyAction:="http://tempuri.org/ISeltevanRegistration/test_wcf_serviceResponse")>  _
        Function test_wcf_service(ByVal value As String) As String
        
        ''' <summary>
        ''' Both the argument and the result are serialized through the CompositeType contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/ISeltevanRegistration/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContract(ByVal composite As ZenvaTo.SeltevanRegistration.CompositeType) As ZenvaTo.SeltevanRegistration.CompositeType
        
        ''' <summary>
        ''' Each call is a new round trip that returns a new array; nothing in this proxy caches the
        ''' list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_states", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_us_statesResponse")>  _
        Function SeltevanWS_Get_us_states() As ZenvaTo.SeltevanRegistration.us_state()
        
        ''' <summary>
        ''' Returns world_country items, which are kept apart from us_state by their own contract
        ''' name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countries", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_Get_world_countriesResponse")>  _
        Function SeltevanWS_Get_world_countries() As ZenvaTo.SeltevanRegistration.world_country()
        
        ''' <summary>
        ''' Takes the key and an Integer id and returns a String rather than a
        ''' seltevan_product_registration; this proxy parses nothing inside that String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registration", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_get_product_registrationResponse")>  _
        Function SeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer) As String
        
        ''' <summary>
        ''' Returns the typed registration record for a key. The members listed on
        ''' seltevan_product_registration may come back Nothing, False or 0 when the service leaves
        ''' them out.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholder", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_placeholderResponse")>  _
        Function SeltevanWS_placeholder(ByVal seltevan_key As String) As ZenvaTo.SeltevanRegistration.seltevan_product_registration
        
        ''' <summary>
        ''' Both arguments travel as plain strings, and inreg is passed on untouched, so its format
        ''' is whatever the caller and the service agree on.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_register_productResponse")>  _
        Function SeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String) As String
        
        ''' <summary>
        ''' Takes the same shape of input as SeltevanWS_register_product but reverses it for the
        ''' given key and product code.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_product", ReplyAction:="http://tempuri.org/ISeltevanRegistration/SeltevanWS_deauthorize_productResponse")>  _
        Function SeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String) As String
    End Interface
    
    ''' <summary>
    ''' Every operation forwards to MyBase.Channel, the typed channel that ClientBase builds for the
    ''' endpoint chosen at construction. Exceptions from a call reach the caller unchanged, such as
    ''' a FaultException from the service, a CommunicationException or a TimeoutException. After
    ''' such a failure the client can be left Faulted. Close then throws, so Abort is needed, and a
    ''' new client must be built to go on.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanRegistrationClient
        Inherits System.ServiceModel.ClientBase(Of ZenvaTo.SeltevanRegistration.ISeltevanRegistration)
        Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration
        
        ''' <summary>
        ''' Reads the single client endpoint in the configuration for contract
        ''' "SeltevanRegistration.ISeltevanRegistration". Construction throws if there is none, or
        ''' if more than one makes the choice ambiguous.
        ''' </summary>
        Public Sub New()
            ' Opens nothing yet; the channel is created and opened on the first operation call or
            ' an explicit Open.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the client endpoint whose name attribute equals endpointConfigurationName, which
        ''' settles the choice when several endpoints share the contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding from the named endpoint but replaces its address with remoteAddress.
        ''' The address must parse as an absolute URI or the constructor throws.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Works like the string form, but the EndpointAddress can also carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Reads no configuration; binding and address are used as given, so the binding must match
        ''' what the service expects.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Sends value and returns the String reply as received.
        ''' </summary>
        Public Function test_wcf_service(ByVal value As String) As String Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration.test_wcf_service
            Return MyBase.Channel.test_wcf_service(value)
        End Function
        
        ''' <summary>
        ''' Returns a separate instance built from the reply, not the object passed in, so changes
        ''' the service made appear only on the returned one.
        ''' </summary>
        Public Function GetDataUsingDataContract(ByVal composite As ZenvaTo.SeltevanRegistration.CompositeType) As ZenvaTo.SeltevanRegistration.CompositeType Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration.GetDataUsingDataContract
            Return MyBase.Channel.GetDataUsingDataContract(composite)
        End Function
        
        Public Function SeltevanWS_Get_us_states() As ZenvaTo.SeltevanRegistration.us_state() Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_Get_us_states
            ' The call has no parentheses, which Visual Basic allows; the list comes back as a new
            ' array built from the reply.
            Return MyBase.Channel.SeltevanWS_Get_us_states
        End Function
        
        Public Function SeltevanWS_Get_world_countries() As ZenvaTo.SeltevanRegistration.world_country() Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_Get_world_countries
            Return MyBase.Channel.SeltevanWS_Get_world_countries
        End Function
        
        ''' <summary>
        ''' registration_id is sent as an Integer element, and the String result comes straight from
        ''' the reply.
        ''' </summary>
        Public Function SeltevanWS_get_product_registration(ByVal seltevan_key As String, ByVal registration_id As Integer) As String Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_get_product_registration
            Return MyBase.Channel.SeltevanWS_get_product_registration(seltevan_key, registration_id)
        End Function
        
        ''' <summary>
        ''' The returned record is built fresh from the reply, and its ExtensionData keeps any
        ''' elements this class does not declare.
        ''' </summary>
        Public Function SeltevanWS_placeholder(ByVal seltevan_key As String) As ZenvaTo.SeltevanRegistration.seltevan_product_registration Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_placeholder
            Return MyBase.Channel.SeltevanWS_placeholder(seltevan_key)
        End Function
        
        Public Function SeltevanWS_register_product(ByVal inreg As String, ByVal product_code As String) As String Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_register_product
            ' inreg and product_code are forwarded in that order. Because both are String, a
            ' swapped pair would not be caught here.
            Return MyBase.Channel.SeltevanWS_register_product(inreg, product_code)
        End Function
        
        Public Function SeltevanWS_deauthorize_product(ByVal inreg As String, ByVal product_code As String) As String Implements ZenvaTo.SeltevanRegistration.ISeltevanRegistration.SeltevanWS_deauthorize_product
            ' Forwards like SeltevanWS_register_product but under its own action, so the service
            ' tells the two calls apart only by that action string.
            Return MyBase.Channel.SeltevanWS_deauthorize_product(inreg, product_code)
        End Function
    End Class
End Namespace
