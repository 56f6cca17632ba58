''' <summary>
''' The main window's five quote feeds: each start button runs its worker, which writes scriptinfo
''' from input the test made, and each stop button ends the worker.
''' </summary>
Public Class FeedTests

    ''' <summary>
    ''' Opens the main window on a fresh database. TextChanged of txtdelay and txtwebdelay saves to
    ''' the registry, so their values are put back by CloseMain.
    ''' </summary>
    Private Function OpenMain() As frmMain
        saved = {Application.CommonAppDataRegistry.GetValue("Delay"), Application.CommonAppDataRegistry.GetValue("WebDelay")}
        FreshDatabase()
        Dim f As New frmMain
        Assert.Empty(AnsweringDialogs(Sub() f.Show()))
        MainModule.globaltext = ""
        Return f
    End Function

    Private saved() As Object

    Private Sub CloseMain()
        CloseForms()
        For Each k In {0, 1}
            Dim name = {"Delay", "WebDelay"}(k)
            If saved(k) Is Nothing Then Application.CommonAppDataRegistry.DeleteValue(name, False) Else Application.CommonAppDataRegistry.SetValue(name, saved(k))
        Next
    End Sub

    Private Shared Function Box(ByVal f As Form, ByVal name As String) As TextBox
        Return CType(f.Controls.Find(name, True)(0), TextBox)
    End Function

    ''' <summary>Clicks a button on a tab of the main window, as a user would after opening the tab.</summary>
    Private Shared Sub Click(ByVal f As frmMain, ByVal b As Button)
        f.TabControl1.SelectedTab = CType(b.Parent, TabPage)
        b.PerformClick()
    End Sub

    ''' <summary>Waits (without pumping window messages) until the query returns a row.</summary>
    Private Shared Function WaitRow(ByVal sql As String, ParamArray values() As Object) As DataRow
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < 15000
            Dim t = DbTable(sql, values)
            If t.Rows.Count > 0 Then Return t.Rows(0)
            Threading.Thread.Sleep(100)
        End While
        Throw New TimeoutException(sql)
    End Function

    <Fact>
    Public Sub ExtractStoresMarketWatchLines()
        Dim f = OpenMain()
        Try
            DbTable("insert into scriptmaster values ('ACC','ACC Ltd','Equity',True)")
            DbTable("insert into scriptmaster values ('NIFTY1C250','Nifty Call','Index',True)")
            DbTable("insert into datesetting values ('Index','NOV-2026','DEC-2026','','','','')")
            ' The first line is the market watch's header; an option row gets its month's digit, its
            ' option letter and strike, and a doubled minus sign is read as one.
            MainModule.StrData = "Symbol" & vbLf &
                "ACC" & vbTab & "EQ" & vbTab & "1234.50" & vbTab & "1.25" & vbTab & "1220" & vbTab & "1240" & vbTab & "1215" & vbTab & "1222" & vbTab & "34500" & vbTab & "15:29:10" & vbTab & "" & vbTab & "" & vbLf &
                "NIFTY" & vbTab & "NOV2026" & vbTab & "88.5" & vbTab & "--1.5" & vbTab & "90" & vbTab & "95" & vbTab & "85" & vbTab & "90" & vbTab & "1200" & vbTab & "15:29:11" & vbTab & "250.00" & vbTab & "CE"
            Box(f, "txtdelay").Text = "1"
            Click(f, f.cmdstartextract)
            Assert.False(Box(f, "txtdelay").Enabled)
            Assert.True(f.Timer2.Enabled)
            Assert.True(f.cmdstartsend.Enabled)
            Dim acc = WaitRow("select * from scriptinfo where scriptname='ACC'")
            Dim opt = WaitRow("select * from scriptinfo where scriptname='NIFTY1C250'")
            Assert.Equal("ACC Ltd 1234.5 1.25 15:29:10 1220 1240 1215 1222 34500", String.Join(" ", acc.ItemArray.Skip(1)))
            Assert.Equal("Nifty Call 88.5 -1.5", String.Join(" ", opt.ItemArray.Skip(1).Take(3)))
            Click(f, f.cmdstopextract)
            Assert.True(MainModule.thr_e.Join(5000))
            Assert.False(f.Timer2.Enabled)
            Assert.True(f.cmdstartextract.Enabled)
        Finally
            MainModule.gflag1 = True
            CloseMain()
        End Try
    End Sub

    ''' <summary>The "Data Update Stopped" notice goes each time to 91 and the stored number.</summary>
    <Fact>
    Public Sub StopNoticeKeepsTheStoredNumber()
        Dim root = "", folder = ""
        Dim s = StartStandIn(root, folder)
        Dim f = OpenMain()
        Try
            MainModule.ThruInternet = True
            MainModule.MobileFormat = "International"
            MainModule.URL = root & "/sms?to=<mobileno>&text=<message>"
            MainModule.ResponseAnswer = "Message Sent"
            MainModule.OdinStopNo = "9876543210"
            MainModule.StrData = ""
            Box(f, "txtdelay").Text = "2"
            Click(f, f.cmdstartextract)
            Threading.Thread.Sleep(300)
            ' The feed text has not changed for six passes.
            MainModule.gCounter = 6
            Dim tick = GetType(frmMain).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            AnsweringDialogs(Sub()
                                 tick.Invoke(f, {f.Timer1, EventArgs.Empty})
                                 tick.Invoke(f, {f.Timer1, EventArgs.Empty})
                             End Sub)
            Dim sent = IO.File.ReadAllLines(IO.Path.Combine(folder, "sms.log"))
            Assert.Equal(2, sent.Length)
            Assert.All(sent, Sub(line) Assert.StartsWith("919876543210" & vbTab & "Data Update Stopped thru Odin.", line))
            Assert.Equal("9876543210", MainModule.OdinStopNo)
            Click(f, f.cmdstopextract)
            Assert.True(MainModule.thr_e.Join(5000))
        Finally
            MainModule.gflag1 = True
            MainModule.ThruInternet = False
            CloseMain()
            s.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub WebFeedReadsItsPage()
        Dim root = "", folder = ""
        Dim s = StartStandIn(root, folder)
        Dim f = OpenMain()
        Try
            ' The rate is stored as read, with no single-precision noise (1234.43994140625).
            IO.File.WriteAllText(IO.Path.Combine(folder, "acc.html"), "<html>" & vbLf & "<b>ACC 1,234.44</b>" & vbLf & "</html>" & vbLf)
            DbTable("insert into itemmaster values ('ACC',?,1,8,8,True)", root & "/acc.html")
            DbTable("insert into scriptinfo values ('ACC','ACC Ltd',0,0,'',0,0,0,0,0)")
            Box(f, "txtwebdelay").Text = "1"
            Click(f, f.cmdstartweb)
            Assert.False(Box(f, "txtwebdelay").Enabled)
            WaitRow("select * from scriptinfo where scriptname='ACC' and lasttrade=1234.44")
            Click(f, f.cmdstopweb)
            Assert.True(MainModule.thr_w.Join(3000))
            Assert.True(Box(f, "txtwebdelay").Enabled)
        Finally
            MainModule.gflag4 = True
            CloseMain()
            s.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub FormulaFeedComputesOverTwoScripts()
        Dim f = OpenMain()
        Try
            DbTable("insert into scriptinfo values ('GOLD','',1500,0,'',0,0,0,0,0)")
            DbTable("insert into scriptinfo values ('GOLDM','',1234.5,0,'',0,0,0,0,0)")
            DbTable("insert into scriptinfo values ('SPREAD','',0,0,'',0,0,0,0,0)")
            ' A formula whose script is missing cannot be evaluated; the formulas after it still are.
            DbTable("insert into formulamaster values ('GOLD','SILVER * 2','0.00',True)")
            ' Each word is looked up, the last one too, and a name inside a longer one is left alone.
            DbTable("insert into formulamaster values ('SPREAD','GOLD - GOLDM','0.00',True)")
            Box(f, "txtfdelay").Text = "1"
            Click(f, f.cmdstartformula)
            Assert.False(Box(f, "txtfdelay").Enabled)
            WaitRow("select * from scriptinfo where scriptname='SPREAD' and lasttrade=265.5")
            Click(f, f.cmdstopformula)
            Assert.True(MainModule.thr_f.Join(3000))
        Finally
            MainModule.gflag5 = True
            CloseMain()
        End Try
    End Sub

    ''' <summary>Also where the worker's culture writes numbers with a decimal comma.</summary>
    <Theory>
    <InlineData("")>
    <InlineData("de-DE")>
    Public Sub LiveFeedReadsTheRateService(ByVal culture As String)
        Dim before = Globalization.CultureInfo.DefaultThreadCurrentCulture
        Dim root = "", folder = ""
        Dim s = StartStandIn(root, folder)
        Dim f = OpenMain()
        Try
            IO.File.WriteAllText(IO.Path.Combine(folder, "rates.txt"), "ACC,1234.5,12.5,1220,1240,1215,1222,34500,15:29" & vbLf & "NIFTY,1.5,0,1,2,1,1,10,15:29" & vbLf)
            DbTable("insert into scriptmaster values ('ACC','ACC Ltd','Equity',True)")
            Box(f, "txturl").Text = root & "/live"
            Box(f, "txtbdelay").Text = "1"
            If culture <> "" Then Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo(culture)
            Click(f, f.cmdstartlive)
            Assert.False(Box(f, "txturl").Enabled)
            Dim acc = WaitRow("select * from scriptinfo where scriptname='ACC'")
            Assert.Equal("ACC Ltd 1234.5 12.5 15:29 1220 1240 1215 1222 34500", String.Join(" ", acc.ItemArray.Skip(1).Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))
            ' A script missing from the script master has no short name, not the line before's.
            Assert.Equal("", WaitRow("select * from scriptinfo where scriptname='NIFTY'")("shortname"))
            Click(f, f.cmdstoplive)
            Assert.True(MainModule.thr_b.Join(3000))
            Assert.True(Box(f, "txturl").Enabled)
        Finally
            MainModule.glive = True
            Globalization.CultureInfo.DefaultThreadCurrentCulture = before
            CloseMain()
            s.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' The Excel feed reads its sheet; stopping it while extract runs leaves extract's delay box
    ''' and timer as they are.
    ''' </summary>
    <Fact>
    Public Sub ExcelFeedReadsItsSheet()
        Dim f = OpenMain()
        Try
            Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "feeds-quotes.xls")
            Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
            Dim row = wb.CreateSheet("Quotes").CreateRow(1)
            row.CreateCell(0).SetCellValue("GOLD-F")
            row.CreateCell(1).SetCellValue(100.5)
            row.CreateCell(2).SetCellValue(1.5)
            Using s = IO.File.Create(path)
                wb.Write(s)
            End Using
            DbTable("insert into excelsetting values (?,'Quotes','A2','C2','Column1','Column2','Column3','','','','','')", path)
            DbTable("insert into excelitems values ('GOLD','GLD','GOLD-F',True)")
            MainModule.StrData = ""
            Box(f, "txtdelay").Text = "1"
            Click(f, f.cmdstartextract)
            Box(f, "txtedelay").Text = "1"
            Click(f, f.cmdstartexcel)
            Assert.False(Box(f, "txtedelay").Enabled)
            Dim gold = WaitRow("select * from scriptinfo where scriptname='GOLD'")
            Assert.Equal("GLD 100.5 1.5", String.Join(" ", gold.ItemArray.Skip(1).Take(3)))
            Click(f, f.cmdstopexcel)
            Assert.True(MainModule.thr_ex.Join(3000))
            Assert.True(Box(f, "txtedelay").Enabled)
            Assert.False(Box(f, "txtdelay").Enabled)
            Assert.True(f.Timer2.Enabled)
            Click(f, f.cmdstopextract)
            Assert.True(MainModule.thr_e.Join(3000))
        Finally
            MainModule.gflag6 = True
            MainModule.gflag1 = True
            CloseMain()
        End Try
    End Sub
End Class
