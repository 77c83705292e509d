Public Class SearchTests
    <Fact>
    Public Sub Trial_placeholder()
        Dim c As New rectangularComparer({{"b"}, {"A"}}, 0)
        Assert.True(c.Compare(1, 0) < 0)
    End Sub
End Class
