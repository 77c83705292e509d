''' <summary>
''' Pairs two integers, approximation and record, each a plain get and set over its private field;
''' both start at 0 and accept any Integer without checks.
''' </summary>
Public Class reporting_rec
    Public Property approximation As Integer
        Get
            Return _approximation
        End Get
        Set(ByVal value As Integer)
            _approximation = value
        End Set
    End Property
    Public Property record As Integer
        Get
            Return _record
        End Get
        Set(ByVal value As Integer)
            _record = value
        End Set
    End Property

    Dim _approximation As Integer
    Dim _record As Integer
End Class
