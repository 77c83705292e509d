''' <summary>
''' Groups an IAsyncResult, a caller object and a Boolean flag, each behind a property that only
''' reads or writes its field, with no checks or other effects.
''' </summary>
Public Class mythreads

    ''' <summary>
    ''' Stays Nothing until a value is set.
    ''' </summary>
    Private _myIasyncresult As IAsyncResult
    Private _caller As Object
    ''' <summary>
    ''' Starts as False, the Boolean default.
    ''' </summary>
    Private _closedByMe As Boolean

    Public Property closedByMe As Boolean
        Get
            Return _closedByMe
        End Get
        Set(value As Boolean)
            _closedByMe = value
        End Set
    End Property

    Public Property myIasyncresult As IAsyncResult
        Get
            Return _myIasyncresult
        End Get
        Set(value As IAsyncResult)
            _myIasyncresult = value
        End Set
    End Property

    Public Property caller As Object
        Get
            Return _caller
        End Get
        Set(value As Object)
            _caller = value
        End Set
    End Property
End Class
