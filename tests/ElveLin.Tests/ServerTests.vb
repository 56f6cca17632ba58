''' <summary>
''' The main window's send, alert, auto-reply and post servers, each from its start button, on a
''' fresh database. The SMS modem's queue folders are the folders that the code names, under the
''' working folder (MONO_IOMAP=all).
''' </summary>
Public Class ServerTests
    Private Shared ReadOnly Queue As String = IO.Path.Combine(Environment.CurrentDirectory, "C:", "Brasatix", "Sms", "Queue")
    Private Shared ReadOnly Pending As String = IO.Path.Combine(Queue, "PendingMessages")
    Private Shared ReadOnly Received As String = IO.Path.Combine(Queue, "receivedMessages")
    Private Shared ReadOnly Urgent As String = IO.Path.Combine(Queue, "PendingUrgentMessages")

    ''' <summary>
    ''' Empties the queue folders, puts setup's rows in a fresh database and opens the main window;
    ''' its servers' start buttons are enabled as a running feed leaves them.
    ''' </summary>
    Private Shared Function OpenMain(ByVal setup As Action) As frmMain
        For Each folder In {Pending, Received, Urgent}
            For Each f In IO.Directory.GetFiles(folder)
                IO.File.Delete(f)
            Next
        Next
        FreshDatabase()
        setup()
        Dim main As New frmMain
        Assert.Empty(AnsweringDialogs(Sub()
                                          main.Show()
                                          Pump()
                                      End Sub))
        For Each b In {main.cmdstartsend, main.cmdstartalert, main.cmdstartautoreply, main.cmdstartpost}
            b.Enabled = True
        Next
        Return main
    End Function

    ''' <summary>
    ''' Clicks stop, ends the server's threads (asleep once their work is seen) and closes the
    ''' windows; the workers' own connections close as they are collected, before the next test's
    ''' fresh database replaces the file.
    ''' </summary>
    Private Shared Sub StopAll(ByVal stopButton As Button, ByVal ParamArray threads() As Threading.Thread)
        stopButton.PerformClick()
        For Each t In threads.Where(Function(x) x IsNot Nothing AndAlso x.IsAlive)
            WaitFor(Function() (t.ThreadState And Threading.ThreadState.WaitSleepJoin) <> 0)
            t.Abort()
            ' A worker that catches the abort sleeps again in its Catch; woken, the abort ends it.
            If Not t.Join(500) Then t.Interrupt()
            Assert.True(t.Join(5000))
        Next
        CloseForms()
        For Each slots As Array In {MainModule.C_same_scr, MainModule.C_diff_scr, MainModule.C_var_same_scr, MainModule.C_var_diff_scr}
            Array.Clear(slots, 0, slots.Length)
        Next
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal ms As Integer = 15000)
        Dim sw = Stopwatch.StartNew()
        While Not done() AndAlso sw.ElapsedMilliseconds < ms
            Pump(100)
        End While
    End Sub

    Private Shared Sub AddClient(ByVal name As String, ByVal mobile As String, ByVal type As String, ByVal credit As Integer, ByVal group As String)
        DbTable("insert into clientmaster values (?,?,?,?,?,?,?," & credit & ",True ) ", name, "City", mobile, "", type, Today.AddDays(-1), Today.AddDays(30))
        DbTable("insert into groupclient values(?,?,?,True) ", name, mobile, group)
    End Sub

    ''' <summary>A script ACC with its last trade, quoted by group's scripts.</summary>
    Private Shared Sub AddScript(ByVal group As String)
        DbTable("insert into scriptinfo values ('ACC','ACC',120.5,1.5,'15:29',119,121,118,119,1000)")
        DbTable("insert into groupscript values (?,'ACC',True)", group)
    End Sub

    ''' <summary>A read beside the running workers takes its turn on MainModule.con as they do.</summary>
    Private Shared Function Value(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        SyncLock MainModule.con
            Return DbTable(sql, values).Rows(0)(0)
        End SyncLock
    End Function

    Private Shared Function Credit(ByVal mobile As String) As Integer
        Return Value("select smscredit from clientmaster where mobileno=?", mobile)
    End Function

    ''' <summary>
    ''' Through the queue folder a fixed group in its time window sends its quote to each active
    ''' member at once: a credit client pays a credit, and a file still waiting for the modem is
    ''' kept, the new one taking _1. A different-scripts group gives its member that member's own
    ''' scripts in the group's Script Setting layout, with one footer.
    ''' </summary>
    <Fact>
    Public Sub FixedGroupQueuesItsQuoteForEachMember()
        Dim main = OpenMain(Sub()
                                DbTable("insert into fixedgroup values ('G1',5,'00:00','23:59:59',True,True)")
                                AddScript("G1")
                                AddClient("credit", "9000000001", "According To Credit", 5, "G1")
                                AddClient("dated", "9000000002", "According To Date", 0, "G1")
                                IO.File.WriteAllText(IO.Path.Combine(Pending, "9000000001.txt"), "waiting")
                                AddDifferentScriptsGroup("G2", "9000000003")
                            End Sub)
        Dim own = IO.Path.Combine(Pending, "9000000003.txt")
        Try
            main.cmdstartsend.PerformClick()
            Assert.False(main.cmdstartsend.Enabled)
            Assert.True(main.cmdstopsend.Enabled)
            WaitFor(Function() IO.File.Exists(IO.Path.Combine(Pending, "9000000002.txt")) AndAlso Credit("9000000001") = 4 AndAlso IO.File.Exists(own))
            Assert.Equal("waiting", IO.File.ReadAllText(IO.Path.Combine(Pending, "9000000001.txt")))
            Assert.Contains("LTP:120.5", IO.File.ReadAllText(IO.Path.Combine(Pending, "9000000001_1.txt")))
            Assert.Contains("LTP:120.5", IO.File.ReadAllText(IO.Path.Combine(Pending, "9000000002.txt")))
            Assert.Equal(4, Credit("9000000001"))
            WaitFor(Function() IO.File.ReadAllText(own) <> "")
            Assert.Equal("FS ACC=120.50 ok" & If(MainModule.isRegisteredUser, "", " Powered by smsmgr.example"), IO.File.ReadAllText(own))
            Assert.Equal(4, IO.Directory.GetFiles(Pending).Length)
        Finally
            StopAll(main.cmdstopsend, MainModule.thr_g(0), MainModule.thr_diff_scr(0))
        End Try
    End Sub

    ''' <summary>
    ''' A fixed group of different scripts (its Script Setting: a Space separator, a header, each
    ''' script as short name=last trade to two decimals, a footer) with one member quoting ACC.
    ''' </summary>
    Private Shared Sub AddDifferentScriptsGroup(ByVal group As String, ByVal mobile As String)
        DbTable("insert into fixedgroup values (?,5,'00:00','23:59:59',True,False)", group)
        DbTable("insert into groupscriptsetting values (?,False,'','Space','FS','<shortname,-1>=<lasttrade,2>','ok')", group)
        AddClient("own", mobile, "According To Date", 0, group)
        DbTable("insert into clientscript values ('own',?,'ACC',True)", mobile)
    End Sub

    ''' <summary>
    ''' A group's text template names a script, a field and its decimals: the sent quote is
    ''' rounded to those decimals.
    ''' </summary>
    <Fact>
    Public Sub TextTemplateRoundsToItsDecimals()
        Dim main = OpenMain(Sub()
                                DbTable("insert into fixedgroup values ('G1',5,'00:00','23:59:59',True,True)")
                                DbTable("insert into grouptextsetting values ('G1','Space','Rate <ACC,lasttrade,2>')")
                                AddScript("G1")
                                AddClient("dated", "9000000002", "According To Date", 0, "G1")
                            End Sub)
        Try
            main.cmdstartsend.PerformClick()
            WaitFor(Function() IO.File.Exists(IO.Path.Combine(Pending, "9000000002.txt")))
            Assert.StartsWith("Rate 120.50", IO.File.ReadAllText(IO.Path.Combine(Pending, "9000000002.txt")))
        Finally
            StopAll(main.cmdstopsend, MainModule.thr_g(0))
        End Try
    End Sub

    ''' <summary>
    ''' A variable group sends once a time of its list has passed since its last send, and moves
    ''' its last send on; a group that has sent since its time waits.
    ''' </summary>
    <Fact>
    Public Sub VariableGroupSendsAtItsTime()
        Dim due = Now.AddSeconds(-2).ToString("HH:mm:ss")
        Dim main = OpenMain(Sub()
                                DbTable("insert into variablegroup values ('V1',?,True,True,?)", due, Now.AddMinutes(-30))
                                DbTable("insert into variablegroup values ('V2',?,True,True,?)", due, Now)
                                AddScript("V1")
                                AddClient("one", "9000000001", "According To Date", 0, "V1")
                                AddClient("two", "9000000002", "According To Date", 0, "V2")
                            End Sub)
        Try
            main.cmdstartsend.PerformClick()
            WaitFor(Function() CDate(Value("select lasttime from variablegroup where groupname='V1'")) > Now.AddMinutes(-1))
            Assert.Contains("LTP:120.5", IO.File.ReadAllText(IO.Path.Combine(Pending, "9000000001.txt")))
            Assert.Equal(1, IO.Directory.GetFiles(Pending).Length)
        Finally
            StopAll(main.cmdstopsend, MainModule.thr_v(0), MainModule.thr_v(1))
        End Try
    End Sub

    ''' <summary>
    ''' An alert whose script's last trade has crossed its value sends its text and turns to
    ''' 'Process'; one not crossed stays 'Pending'.
    ''' </summary>
    <Fact>
    Public Sub AlertFiresWhenLastTradeCrossesItsValue()
        Dim main = OpenMain(Sub()
                                AddScript("G1")
                                For Each a In {"A100", "A200"}
                                    DbTable("insert into alertmaster values (?,'ACC','LTP','GreaterEqual',?,'Mobile','9000000001','<Script> crossed <Value> at <LastTrade>','Pending')", a, CInt(a.Substring(1)))
                                Next
                            End Sub)
        Try
            main.cmdstartalert.PerformClick()
            Assert.True(main.cmdstopalert.Enabled)
            WaitFor(Function() Value("select alertstatus from alertmaster where alertname='A100'") = "Process")
            Assert.Equal("Process", Value("select alertstatus from alertmaster where alertname='A100'"))
            Assert.Equal("Pending", Value("select alertstatus from alertmaster where alertname='A200'"))
            Assert.StartsWith("ACC crossed 100 at 120.5", IO.File.ReadAllText(IO.Path.Combine(Pending, "9000000001.txt")))
        Finally
            StopAll(main.cmdstopalert, MainModule.thr_alert)
        End Try
    End Sub

    ''' <summary>
    ''' A received SMS naming a group gets the group's quote as its reply and is removed; one from a
    ''' number that is no client gets no reply and is removed too. The group is a fixed one, or a
    ''' variable one where no fixed group exists.
    ''' </summary>
    <Theory>
    <InlineData("insert into fixedgroup values ('G1',5,'00:00','23:59:59',True,True)")>
    <InlineData("insert into variablegroup values ('G1','09:30',True,False,'')")>
    Public Sub ReceivedSmsGetsItsReplyAndIsRemoved(ByVal group As String)
        Dim main = OpenMain(Sub()
                                DbTable(group)
                                AddScript("G1")
                                AddClient("asker", "9000000001", "According To Credit", 5, "G1")
                                IO.File.WriteAllText(IO.Path.Combine(Received, "9000000001.txt"), "g1" & vbNewLine)
                                IO.File.WriteAllText(IO.Path.Combine(Received, "9123456782.txt"), "G1" & vbNewLine)
                            End Sub)
        Try
            main.cmdstartautoreply.PerformClick()
            Assert.True(main.cmdstopautoreply.Enabled)
            WaitFor(Function() IO.Directory.GetFiles(Received).Length = 0)
            Assert.Empty(IO.Directory.GetFiles(Received))
            Assert.Contains("LTP:120.5", IO.File.ReadAllText(IO.Path.Combine(Urgent, "9000000001.txt")))
            Assert.Equal({"9000000001.txt"}, IO.Directory.GetFiles(Urgent).Select(Function(p) IO.Path.GetFileName(p)))
            Assert.Equal(4, Credit("9000000001"))
        Finally
            StopAll(main.cmdstopautoreply, MainModule.thr_auto)
        End Try
    End Sub
    ''' <summary>
    ''' Through the gateway a fixed group runs the thread count of its own gateway row (2, not the
    ''' settings' 3); the workers take turns by batches of a request's numbers, and each member's
    ''' number reaches the gateway with the group's quote. A group whose members fit in one request
    ''' logs its send too, and a different-scripts group's Space separator is a blank.
    ''' </summary>
    <Fact>
    Public Sub GatewayGetsEveryMemberThroughTheGroupsThreads()
        Dim root = "", folder = ""
        Dim gateway = StartStandIn(root, folder)
        Dim url = root & "/sms?to=<mobileno>&text=<message>"
        Dim main = OpenMain(Sub()
                                DbTable("update settings set smsthruinternet=True, interneturl=?, mobperrequest=1, threadcount=3, response='Message Sent'", url)
                                DbTable("insert into gsettings values ('G1',?,'National',1,2,'Message Sent')", url)
                                DbTable("insert into gsettings values ('G2',?,'National',1,1,'Message Sent')", url)
                                DbTable("insert into gsettings values ('G3',?,'National',5,1,'Message Sent')", url)
                                DbTable("insert into fixedgroup values ('G1',5,'00:00','23:59:59',True,True)")
                                DbTable("insert into fixedgroup values ('G3',5,'00:00','23:59:59',True,True)")
                                AddScript("G1")
                                DbTable("insert into groupscript values ('G3','ACC',True)")
                                For k = 1 To 3
                                    AddClient("c" & k, "900000000" & k, "According To Credit", 5, "G1")
                                Next
                                AddDifferentScriptsGroup("G2", "9000000004")
                                AddClient("c5", "9000000005", "According To Date", 0, "G3")
                                MainModule.globaltext = ""
                            End Sub)
        Dim log = IO.Path.Combine(folder, "sms.log")
        Try
            main.cmdstartsend.PerformClick()
            WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllLines(log).Length >= 5 AndAlso MainModule.globaltext.Contains("Generated SMS for Group G3"))
            Dim sent = IO.File.ReadAllLines(log).Select(Function(l) l.Split(vbTab)).ToDictionary(Function(l) l(0), Function(l) l(1))
            Assert.Equal({"9000000001", "9000000002", "9000000003", "9000000004", "9000000005"}, sent.Keys.OrderBy(Function(n) n))
            Assert.All({1, 2, 3, 5}, Sub(k) Assert.StartsWith("ACCLTP:120.5Chg:1.5", sent("900000000" & k)))
            Assert.StartsWith("FS ACC=120.50 ok", sent("9000000004"))
            ' G1's two threads and G3's one.
            Assert.Equal(3, MainModule.C_same_scr.Count(Function(c) c IsNot Nothing))
            Assert.Contains("Generated SMS for Group G3", MainModule.globaltext)
            Assert.Empty(IO.Directory.GetFiles(Pending))
        Finally
            StopAll(main.cmdstopsend, MainModule.thr_same_scr(0), MainModule.thr_same_scr(1), MainModule.thr_same_scr(2), MainModule.thr_diff_scr(0))
            gateway.Stop()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>The post server posts the message of each group of its setting to its URL.</summary>
    <Fact>
    Public Sub PostServerReceivesTheGroupsMessage()
        Dim root = "", folder = ""
        Dim server = StartStandIn(root, folder)
        Dim main = OpenMain(Sub()
                                DbTable("insert into postsetting values (?,?,1)", "'G1','G2'", root & "/post")
                                AddScript("G1")
                            End Sub)
        Dim log = IO.Path.Combine(folder, "posts.log")
        Try
            main.cmdstartpost.PerformClick()
            Assert.True(main.cmdstoppost.Enabled)
            WaitFor(Function() IO.File.Exists(log))
            Assert.StartsWith("G1|ACC LTP:120.5 Chg:1.5 #G2|#", IO.File.ReadAllLines(log)(0))
        Finally
            StopAll(main.cmdstoppost, MainModule.thr_post)
            server.Stop()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub
End Class
