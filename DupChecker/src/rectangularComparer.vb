''' <summary>
''' Orders row numbers of a String(,) by the text in one column, compared as StrComp with
''' CompareMethod.Text does (case ignored), which is how the matching passes compare prefixes.
''' Equal texts keep their row order, so a sort gives the same order every run.
''' </summary>
Public Class rectangularComparer
    Implements IComparer(Of Integer)

    Private ReadOnly srcarr As String(,)
    Private ReadOnly col As Integer

    Public Sub New(ByVal srcarr As String(,), ByVal col As Integer)
        Me.srcarr = srcarr
        Me.col = col
    End Sub

    Public Function Compare(ByVal x As Integer, ByVal y As Integer) As Integer Implements IComparer(Of Integer).Compare
        Dim res As Integer = StrComp(srcarr(x, col), srcarr(y, col), CompareMethod.Text)
        If res = 0 Then res = x.CompareTo(y)
        Return res
    End Function
End Class
