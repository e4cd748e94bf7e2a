Public Class SmokeTests
    <Fact>
    Public Sub GlucoseListOpens()
        Fresh()
        Dim msgs = Answer(Sub() Host(New BGDataList("nobody")))
        Assert.Empty(msgs)
    End Sub
End Class
