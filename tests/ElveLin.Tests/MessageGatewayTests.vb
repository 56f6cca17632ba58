''' <summary>
''' The message jobs that talk HTTP: sending through the SMS gateway, and reading a web page for a
''' web item. The HTTP stand-in (stubs/HttpStandIn) plays both on 127.0.0.1.
''' </summary>
Public Class MessageGatewayTests
    Implements IDisposable

    Private folder As String
    Private root As String
    Private ReadOnly standIn As HttpStandIn.StandIn

    Public Sub New()
        standIn = StartStandIn(root, folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        standIn.Stop()
        CloseForms()
        ElveLin.MainModule.ThruInternet = False
        ElveLin.MainModule.modUrl = ""
    End Sub

    ''' <summary>The gateway's log: one request a line, the numbers, a tab, the message.</summary>
    Private Function Requests() As String()
        Dim log = IO.Path.Combine(folder, "sms.log")
        Return If(IO.File.Exists(log), IO.File.ReadAllLines(log), {})
    End Function

    <Fact>
    Public Sub TipThroughTheGatewayGoesInBatchesOfNumbersWithTheCountryPrefix()
        Market()
        ElveLin.MainModule.ThruInternet = True
        ElveLin.MainModule.URL = root & "/sms?to=<mobileno>&text=<message>"
        ElveLin.MainModule.ResponseAnswer = "Message Sent"
        ElveLin.MainModule.MobileFormat = "International"
        ElveLin.MainModule.MobileRequest = 2
        ElveLin.MainModule.globaltext = ""
        Dim f = Open(Of ElveLin.frmTips)()
        f.cmbscript.Text = "All"
        f.txttip.Text = "Markets open late"
        Click(f.cmdsend)
        Assert.Equal({"919000000001,919000000002" & vbTab & "Markets open late" & Footer,
                      "919000000003" & vbTab & "Markets open late" & Footer}, Requests())
        Assert.Equal(4, CInt(DbTable("select smscredit from clientmaster where clientname='Asha'").Rows(0)(0)))
        Assert.Equal("", ElveLin.MainModule.globaltext)

        ' A reply without the expected answer is logged, newest first.
        ElveLin.MainModule.ResponseAnswer = "Delivered"
        Dim q = Open(Of ElveLin.frmQuickSMS)()
        Ctl(q, "txtmobile").Text = "9000000003"
        Click(q.cmdsend)
        Assert.Equal("919000000003" & vbTab & "GOLD1LTP:61000Chg:-150 " & Footer, Requests().Last())
        Assert.StartsWith("Error while Sending Request on URL : " & root & "/sms?to=919000000003", ElveLin.MainModule.globaltext)
    End Sub

    <Fact>
    Public Sub WebSettingShowsAPagesNumberedLinesAndTriesALine()
        IO.File.WriteAllText(IO.Path.Combine(folder, "rates.html"), "<html>" & vbLf & "<body>" & vbLf & "Gold price: 61000.50 today" & vbLf & "</body>" & vbLf)
        ' OK Done last left another page; the form opens on it.
        ElveLin.MainModule.modUrl = root & "/old.html"
        ElveLin.MainModule.modLineno = "1"
        ElveLin.MainModule.modStart = "1"
        ElveLin.MainModule.modLength = "4"
        Dim f = Open(Of ElveLin.frmWebSetting)()
        Assert.Equal(root & "/old.html", Ctl(f, "txturl").Text)
        ' Before Display has fetched a page there is nothing to try.
        Assert.Empty(Click(f.cmdtry))
        Ctl(f, "txturl").Text = root & "/rates.html"
        Click(f.cmddisplay)
        Assert.Equal({"0: <html>", "1: <body>", "2: Gold price: 61000.50 today", "3: </body>", ""}, f.rtbwebdata.Text.Split(ControlChars.Lf))
        ' An empty line number gives nothing to try.
        Ctl(f, "txtline").Text = ""
        Assert.Empty(Click(f.cmdtry))
        Ctl(f, "txtline").Text = "2"
        Ctl(f, "txtstart").Text = "13"
        Ctl(f, "txtlength").Text = "8"
        ' The window is activated again (as after each message box) and keeps what was typed.
        Raise(f, "Activated")
        Assert.Equal({"Line Number 2 = Gold price: 61000.50 today", "61000.50"}, Click(f.cmdtry))
        Assert.Equal("61000.50", Ctl(f, "txtvalue").Text)
        Click(f.cmdok)
        Assert.Equal({root & "/rates.html", "2", "13", "8"}, {ElveLin.MainModule.modUrl, ElveLin.MainModule.modLineno, ElveLin.MainModule.modStart, ElveLin.MainModule.modLength})
    End Sub
End Class
