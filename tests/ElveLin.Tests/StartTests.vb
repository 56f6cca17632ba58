Public Class StartTests
    <Fact>
    Public Sub ProgramBuilds()
        Assert.NotNull(GetType(ElveLin.frmMain))
    End Sub
End Class
