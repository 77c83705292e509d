Namespace SeltevanRegistration

    ''' <summary>
    ''' What the registration service is told about this machine (its id, the product and the
    ''' running version) and answers with (the machine's expiry date). It travels as XML, encrypted,
    ''' through registry.serialize_encrypt_class, so it keeps public read-write properties.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="MachineProductUsage", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),
     System.SerializableAttribute()>
    Public Class MachineProductUsage
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property machineID As String
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property seltevan_product As String
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property excelDBTCurrnetVersion As String
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property expirationDate As Date?
    End Class

    ''' <summary>
    ''' The error record SeltevanWS_dummy_error sends; nothing in the program fills it.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="errorTbl", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),
     System.SerializableAttribute()>
    Public Class errorTbl
    End Class
End Namespace
