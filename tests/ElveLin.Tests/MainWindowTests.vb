Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly names As String() = {"Delay", "WebDelay", "FormulaDelay", "ExcelDelay", "BrasatixDelay", "BrasatixURL"}
    Private ReadOnly kept As Object()

    ''' <summary>The main window's stored settings are put back as they were after each test.</summary>
    Public Sub New()
        kept = names.Select(Function(n) Application.CommonAppDataRegistry.GetValue(n)).ToArray()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
        For i = 0 To names.Length - 1
            If kept(i) Is Nothing Then
                Application.CommonAppDataRegistry.DeleteValue(names(i), False)
            Else
                Application.CommonAppDataRegistry.SetValue(names(i), kept(i))
            End If
        Next
    End Sub

    ''' <summary>The main window on the test market, its lists filled as its activation fills them.</summary>
    Private Shared Function MainWindow() As ElveLin.frmMain
        Market()
        Dim m = Open(Of ElveLin.frmMain)()
        m.FillClient()
        m.FillGroup()
        Return m
    End Function

    <Fact>
    Public Sub PreviewUsesTheChosenGroupsLayoutOrElseDefaultAndTheClientsScripts()
        Dim m = MainWindow()
        m.cmbclient.Text = "Asha"
        Assert.Equal("NIFTY1LTP:1234.5Chg:12.25 ", m.txtmessage.Text)
        Assert.Equal("26", m.lblcount.Text)
        ' Gold has no layout of its own yet: Default's, with the scripts of Asha's Gold.
        m.cmbgroup.Text = "Gold"
        Assert.Equal("NIFTY1LTP:1234.5Chg:12.25 ", m.txtmessage.Text)
        DbTable("insert into smssetting values ('Gold',False,'','NewLine',False,True,False,False,False,False,True,False,False,False,'','S:','','','','','H:','','','','Gold','end')")
        ' Mona is not in Gold: her own scripts, in Gold's layout.
        m.cmbclient.Text = "Mona"
        Assert.Equal({"Gold", "S:GOLDH:61200", "end"}, m.txtmessage.Text.Replace(vbCr, "").Split(ControlChars.Lf))
        m.cmbclient.Text = "Asha"
        Assert.Equal({"Gold", "S:NIFTYH:1240", "end"}, m.txtmessage.Text.Replace(vbCr, "").Split(ControlChars.Lf))
    End Sub

    <Fact>
    Public Sub DelayBoxSetsTheTimersAndTheTickShowsTheLogUntilClearEmptiesIt()
        Dim m = MainWindow()
        Ctl(m, "txtdelay").Text = "1"
        Assert.Equal(1000, ElveLin.MainModule.gDelay)
        Assert.Equal(1000, m.Timer1.Interval)
        Assert.Equal(1000, m.Timer2.Interval)
        Assert.Equal("1", Application.CommonAppDataRegistry.GetValue("Delay"))
        ' Cleared to type a new value, or 0: the last delay stays, and the feed does not start.
        For Each typed In {"", "0"}
            Ctl(m, "txtdelay").Text = typed
            Assert.Equal(1000, m.Timer1.Interval)
            Assert.Equal("1", Application.CommonAppDataRegistry.GetValue("Delay"))
            m.cmdstartextract.PerformClick()
            Assert.True(m.cmdstartextract.Enabled)
        Next
        Ctl(m, "txtwebdelay").Text = "45"
        Assert.Equal(45, ElveLin.MainModule.gWebDelay)
        Assert.Equal("45", Application.CommonAppDataRegistry.GetValue("WebDelay"))

        ElveLin.MainModule.globaltext = "Error while Sending Request" & vbLf
        ElveLin.MainModule.gSMSCounter = 3
        Pump(1500)
        Assert.Contains("Error while Sending Request", m.rtbprocess.Text)
        Assert.Equal("3", m.lblcounter.Text)
        m.cmdclear.PerformClick()
        Pump(1500)
        Assert.Equal("", m.rtbprocess.Text)
    End Sub

    <Fact>
    Public Sub ExitSavesTheDelaysAndUrlAndClosesOnlyWhenTheUserAgrees()
        Dim m = MainWindow()
        Ctl(m, "txtdelay").Text = "12"
        Ctl(m, "txtwebdelay").Text = "35"
        Ctl(m, "txtfdelay").Text = "40"
        Ctl(m, "txtedelay").Text = "50"
        Ctl(m, "txtbdelay").Text = "15"
        Ctl(m, "txturl").Text = "http://127.0.0.1:9/live"
        Dim seen = AnsweringDialogs(Sub() m.mnuexit.PerformClick(), DialogResult.No)
        Assert.Equal({"Are You Sure Want To Quit From This Application ?"}, seen)
        Assert.True(m.Visible)
        Assert.Equal({"12", "35", "40", "50", "15", "http://127.0.0.1:9/live"}, names.Select(Function(n) CStr(Application.CommonAppDataRegistry.GetValue(n))))

        Ctl(m, "txtbdelay").Text = "20"
        ElveLin.MainModule.gflag6 = False
        AnsweringDialogs(Sub() m.mnuexit.PerformClick(), DialogResult.Yes)
        ' Application.Exit posts a quit message to this thread; taking it here keeps it from ending
        ' the next test's first message box.
        Pump()
        Assert.True(m.IsDisposed)
        Assert.Equal("20", Application.CommonAppDataRegistry.GetValue("BrasatixDelay"))
        Assert.True(ElveLin.MainModule.gflag2)
        ' The Excel feed is told to stop too.
        Assert.True(ElveLin.MainModule.gflag6)
    End Sub
End Class
