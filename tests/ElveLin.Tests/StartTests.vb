Public Class StartTests
    <Fact>
    Public Sub MsgBoxIsAnswered()
        Dim seen = AnsweringDialogs(Sub() MsgBox("hello there", MsgBoxStyle.YesNo), DialogResult.No)
        Assert.Single(seen)
        Assert.Contains("hello there", seen(0))
    End Sub
End Class
