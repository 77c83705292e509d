''' <summary>
''' Plain holder for two integers, a record and an approximation, whose properties store and return
''' values without any checks.
''' </summary>
Public Class reporting_rec
    Private _approximation As Int32
    Private _record As Int32

    Public Property approximation As Int32
        Get
            Return _approximation
        End Get
        Set(ByVal value As Int32)
            _approximation = value
        End Set
    End Property

    Public Property record As Int32
        Get
            Return _record
        End Get
        Set(ByVal value As Int32)
            _record = value
        End Set
    End Property
End Class
