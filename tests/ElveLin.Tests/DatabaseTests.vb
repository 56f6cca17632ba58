''' <summary>
''' The Jet rules that the program's jobs rest on, through the program's own calls where one
''' exists, and otherwise through the program's own SQL text on MainModule.con.
''' </summary>
Public Class DatabaseTests
    ''' <summary>
    ''' Every row gets city "City", mobile "9" &amp; name, an empty account and active True. The
    ''' dates reach the String parameters through an implicit conversion, so they arrive as text in
    ''' the current culture's format.
    ''' </summary>
    Private Shared Sub AddClient(ByVal name As String, ByVal type As String, ByVal start As String, ByVal finish As String, ByVal credit As Integer)
        ' frmClient's insert: seven ? marks, then the credit and the active flag in the text.
        DbTable("insert into clientmaster values (?,?,?,?,?,?,?," & credit & ",True ) ", name, "City", "9" & name, "", type, start, finish)
    End Sub

    ''' <summary>
    ''' Reads the active flag of the first row with that client name. The table name is joined into
    ''' the SQL, and the name is bound as a parameter.
    ''' </summary>
    Private Shared Function Active(ByVal table As String, ByVal name As String) As Boolean
        Return DbTable("select active from " & table & " where clientname=?", name).Rows(0)(0)
    End Function

    ' --- the jobs ---

    <Fact>
    Public Sub DateClientsAreActiveFromStartDayThroughEndDay()
        ' The class has no constructor, so each test starts its own database.
        FreshDatabase()
        ' Four date clients around today. The test expects active exactly when start <= today <=
        ' end, both ends counted.
        AddClient("endstoday", "According To Date", Today.AddDays(-5), Today, 0)
        AddClient("startstoday", "According To Date", Today, Today.AddDays(5), 0)
        AddClient("startstomorrow", "According To Date", Today.AddDays(1), Today.AddDays(5), 0)
        AddClient("endedyesterday", "According To Date", Today.AddDays(-5), Today.AddDays(-1), 0)
        MainModule.CheckActiveClients()
        Assert.True(Active("clientmaster", "endstoday"))
        Assert.True(Active("clientmaster", "startstoday"))
        Assert.False(Active("clientmaster", "startstomorrow"))
        Assert.False(Active("clientmaster", "endedyesterday"))
    End Sub

    <Fact>
    Public Sub CreditClientsAtZeroAreInactive()
        FreshDatabase()
        ' Credit 0 must come out inactive and credit 3 active, even though both rows were written
        ' with active True.
        AddClient("none", "According To Credit", "", "", 0)
        AddClient("some", "According To Credit", "", "", 3)
        MainModule.CheckActiveClients()
        Assert.False(Active("clientmaster", "none"))
        Assert.True(Active("clientmaster", "some"))
    End Sub

    <Fact>
    Public Sub LinksOfInactiveClientsAreInactive()
        FreshDatabase()
        AddClient("gone", "According To Credit", "", "", 0)
        AddClient("here", "According To Credit", "", "", 2)
        ' Each client gets one group link and one script link, all written as active.
        For Each c In {"gone", "here"}
            DbTable("insert into groupclient values(?,?,?,True) ", c, "9" & c, "G")
            DbTable("insert into clientscript values(?,?,?,True) ", c, "9" & c, "S")
        Next
        ' The clients' own flags are settled first, then the scripts job runs. In the end only the
        ' links of the zero-credit client, "gone", are inactive.
        MainModule.CheckActiveClients()
        MainModule.CheckActiveClientScripts()
        Assert.False(Active("groupclient", "gone"))
        Assert.False(Active("clientscript", "gone"))
        Assert.True(Active("groupclient", "here"))
        Assert.True(Active("clientscript", "here"))
    End Sub

    <Fact>
    Public Sub GenerateTakesTheLastCreditAndDeactivates()
        FreshDatabase()
        ' One credit left, so a single message uses it up.
        AddClient("last", "According To Credit", "", "", 1)
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "dbtests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        ' The path ends in a separator because the file name is appended to it. The test checks
        ' for "9last.txt" in the folder.
        MainModule.Filepath = folder & "/"
        Try
            MainModule.Generate("9last", "hello")
            Dim row = DbTable("select smscredit, active from clientmaster where clientname='last'").Rows(0)
            ' 1 - 1 = 0 credits, and the client is switched off in the same step.
            Assert.Equal(0, row(0))
            Assert.Equal(False, row(1))
            Assert.True(IO.File.Exists(IO.Path.Combine(folder, "9last.txt")))
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>A message over 160 characters is cut at the last space of its first 159, or at
    ''' 159 where there is none there (no space at all, or only the one that starts the rest).</summary>
    <Fact>
    Public Sub GenerateSmsCutsWhereverTheSpacesFall()
        FreshDatabase()
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "dbtests-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        MainModule.Filepath = folder & "/"
        ' The globals are set for this run and restored in Finally, so tests that run later see
        ' their old values.
        Dim saved = {MainModule.isRegisteredUser, MainModule.expire1, MainModule.expire2}
        MainModule.isRegisteredUser = True
        MainModule.expire1 = ""
        MainModule.expire2 = ""
        Try
            Dim cases = {
                (New String("X"c, 200), {New String("X"c, 159), New String("X"c, 41)}),
                (New String("A"c, 100) & " " & New String("B"c, 200), {New String("A"c, 100), " " & New String("B"c, 158), New String("B"c, 42)})}
            For i = 0 To cases.Length - 1
                Dim message = cases(i).Item1, mobile = "900000000" & i
                Dim failure As Exception = Nothing
                ' On a thread of its own, so that a split that never ends fails the test.
                Dim worker As New Threading.Thread(Sub()
                                                       Try
                                                           MainModule.GenerateSMS(mobile, message)
                                                       Catch ex As Exception
                                                           failure = ex
                                                       End Try
                                                   End Sub) With {.IsBackground = True}
                worker.Start()
                ' Waits up to 10 seconds for the split to finish.
                Dim ended = worker.Join(10000)
                ' Stops a worker that is still running before the assertion below reports the
                ' failure.
                If Not ended Then worker.Abort()
                Assert.True(ended, "GenerateSMS did not end")
                Assert.Null(failure)
                Assert.Equal(cases(i).Item2, Queued(folder, mobile))
            Next
        Finally
            MainModule.isRegisteredUser = CBool(saved(0))
            MainModule.expire1 = CStr(saved(1))
            MainModule.expire2 = CStr(saved(2))
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>frmMain_Load writes today's smscount row and finds it, as the stop buttons update
    ''' it, by a Date parameter; both must agree whatever the culture.</summary>
    <Theory>
    <InlineData("en-US")>
    <InlineData("en-GB")>
    <InlineData("de-DE")>
    Public Sub TodaysCountRowIsFoundAgain(ByVal culture As String)
        Dim before = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is changed only for this test and restored in Finally.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        Try
            FreshDatabase()
            ' The fresh table has no row for today.
            Assert.Equal(0, DbTable("select * from smscount where entrydate=? ", Now.Date()).Rows.Count)
            DbTable("insert into smscount values(?,0)", Now.Date())
            ' The counter is written into the SQL text, while the date is bound as a Date
            ' parameter, the same way the stop buttons find it.
            DbTable("update smscount set [counter]=" & 7 & " where entrydate=? ", Now.Date)
            Dim rows = DbTable("select * from smscount where entrydate=? ", Now.Date()).Rows
            ' The insert and the lookup both use Date parameters, so they match in every culture
            ' tried.
            Assert.Equal(1, rows.Count)
            Assert.Equal(7, rows(0)("Counter"))
            Assert.Equal(Today, rows(0)("entrydate"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    ''' <summary>Variablegroup's LastTime is written as CStr(Now) and read with GetDateTime by the
    ''' variable-group threads; the reminder rows are written and looked up by a Date
    ''' parameter.</summary>
    <Fact>
    Public Sub DateTextReadsBackAsTheDate()
        FreshDatabase()
        Dim now = DateTime.Now
        ' The time is cut to whole seconds, because CStr does not keep fractions. For example,
        ' 12:00:00.4567 becomes 12:00:00, so the value read back compares equal.
        now = now.AddTicks(-(now.Ticks Mod TimeSpan.TicksPerSecond))
        ' Group name, a time text, two flags, and the date written as CStr text.
        DbTable("insert into variablegroup values (?,?,?,?,? ) ", "V", "09:30", True, False, CStr(now))
        Assert.Equal(now, DbTable("Select LastTime from Variablegroup where groupname=?", "V").Rows(0)(0))
        ' VB names ignore case, so Now here is the local variable set above. Its Date is still
        ' today.
        DbTable("insert into ReminderEntry values (?,?,'Yes','Reminder') ", "123", Now.Date)
        Assert.Equal(1, DbTable("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder'", "123", Now.Date).Rows.Count)
    End Sub

    ' --- stand-in rules that the jobs rely on ---

    <Fact>
    Public Sub ParametersBindByPositionWhateverTheirNames()
        FreshDatabase()
        ' As frmClient2Group: names that sort otherwise than the ? marks.
        Dim cmd As Object = Activator.CreateInstance(GetType(MainModule).Assembly.GetType("System.Data.OleDb.OleDbCommand"), "insert into groupclient values(?,?,?,True) ", MainModule.con)
        ' The names sort as alpha, clientname, zeta, unlike the order of the ? marks. The row
        ' shows the values went in the order they were added.
        cmd.Parameters.AddWithValue("@zeta", "client")
        cmd.Parameters.AddWithValue("@alpha", "123")
        cmd.Parameters.AddWithValue("@clientname", "group")
        cmd.ExecuteNonQuery()
        Dim row = DbTable("select * from groupclient").Rows(0)
        Assert.Equal({"client", "123", "group"}, {row(0), row(1), row(2)})
    End Sub

    <Fact>
    Public Sub UnionWithOrderByInEachBranch()
        FreshDatabase()
        ' Zinc is added before Lead, so the sorted result below does not just follow insertion
        ' order.
        DbTable("insert into scriptmaster values (?,?,?,? ) ", "Zinc", "Z", "Market", True)
        DbTable("insert into scriptmaster values (?,?,?,? ) ", "Lead", "L", "Market", True)
        DbTable("insert into itemmaster values (?,?,?,?,?,?)", "Gold", "http://127.0.0.1/", 1, 1, 4, True)
        DbTable("insert into formulamaster values (?,?,?,?)", "Alpha", "Gold * 2", "0.00", True)
        Dim scripts = "'Zinc','Lead','Gold','Alpha'"
        ' frmQuickSMS's statement.
        Dim rows = DbTable("Select scriptname from scriptmaster where scriptname in (" & scripts & ") order by scriptname union Select scriptname from itemmaster where scriptname in (" & scripts & ") order by scriptname union Select scriptname from formulamaster where scriptname in (" & scripts & ") order by scriptname").Rows
        Assert.Equal({"Alpha", "Gold", "Lead", "Zinc"}, rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ''' <summary>frmScript's import writes the active flag as the text "True" or "False".</summary>
    <Fact>
    Public Sub YesNoTextReadsAsBoolean()
        FreshDatabase()
        ' The active flag is passed as the text "True" or "False", not as a Boolean.
        DbTable("insert into scriptmaster values (?,?,?,? )", "On", "o", "Market", "True")
        DbTable("insert into scriptmaster values (?,?,?,? )", "Off", "f", "Market", "False")
        Assert.Equal(True, DbTable("select active from scriptmaster where scriptname='On'").Rows(0)(0))
        ' The text "False" must match active=False, so only Off is found.
        Assert.Equal({"Off"}, DbTable("select scriptname from scriptmaster where active=False").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    ''' <summary>The send threads read on their own connections while others write.</summary>
    <Fact>
    Public Sub ReadersAndWritersOnSeveralConnectionsAndThreads()
        FreshDatabase()
        AddClient("a", "According To Credit", "", "", 50)
        AddClient("b", "According To Credit", "", "", 50)
        Dim outer As Object = Activator.CreateInstance(GetType(MainModule).Assembly.GetType("System.Data.OleDb.OleDbCommand"), "select * from clientmaster", MainModule.con)
        ' The reader stays open on the shared connection, holding its first row, while the other
        ' threads write.
        Dim reader As Object = outer.ExecuteReader()
        Assert.True(reader.Read())
        Dim failures As New List(Of Exception)
        Dim threads = Enumerable.Range(0, 4).Select(Function(i) New Threading.Thread(
            Sub()
                Try
                    ' Each thread opens its own connection from the same connection string.
                    Dim c As Object = Activator.CreateInstance(GetType(MainModule).Assembly.GetType("System.Data.OleDb.OleDbConnection"), MainModule.constr)
                    c.Open()
                    For n = 1 To 10
                        Dim w As Object = Activator.CreateInstance(GetType(MainModule).Assembly.GetType("System.Data.OleDb.OleDbCommand"), "update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", c)
                        ' Threads 0 and 2 update client a, and threads 1 and 3 update client b.
                        w.Parameters.AddWithValue("?", If(i Mod 2 = 0, "9a", "9b"))
                        w.ExecuteNonQuery()
                    Next
                    c.Close()
                Catch ex As Exception
                    SyncLock failures
                        failures.Add(ex)
                    End SyncLock
                End Try
            End Sub)).ToList()
        threads.ForEach(Sub(t) t.Start())
        threads.ForEach(Sub(t) t.Join())
        Assert.Empty(failures)
        ' The open reader can still move to its second row after all the writes.
        Assert.True(reader.Read())
        reader.Close()
        ' Each client is hit by two threads, ten times each: 50 - 2 × 10 = 30.
        Assert.Equal({30, 30}, DbTable("select smscredit from clientmaster order by clientname").Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
    End Sub
End Class
