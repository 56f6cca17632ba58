''' <summary>The Jet rules that the program's jobs rest on, through the program's own calls.</summary>
Public Class DatabaseTests
    <Fact>
    Public Sub StartupPathHoldsTheSchema()
        FreshDatabase()
        Assert.True(IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "ODINData.mdb")))
        Assert.Equal(1, DbTable("select count(*) from settings").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub SmokeCheckActive()
        FreshDatabase()
        DbTable("insert into clientmaster values ('a','c','1','x','According To Date','" & Today.AddDays(-1) & "','" & Today & "',0,True)")
        DbTable("insert into clientmaster values ('b','c','2','x','According To Date','" & Today.AddDays(1) & "','" & Today.AddDays(3) & "',0,True)")
        DbTable("insert into clientmaster values ('c','c','3','x','According To Credit','','',0,True)")
        MainModule.CheckActiveClients()
        MainModule.CheckActiveClientScripts()
        Dim t = DbTable("select clientname, active, startdate from clientmaster order by clientname")
        Assert.Equal("a True " & Today.AddDays(-1), t.Rows(0)(0) & " " & t.Rows(0)(1) & " " & CDate(t.Rows(0)(2)))
        Assert.Equal(False, t.Rows(1)(1))
        Assert.Equal(False, t.Rows(2)(1))
    End Sub
End Class
