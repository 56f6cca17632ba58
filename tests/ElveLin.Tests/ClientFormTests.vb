''' <summary>The client forms: frmClient, frmClientSearch, frmClientAlertSetting, frmAssignCredit.</summary>
Public Class ClientFormTests
    Implements IDisposable

    ''' <summary>
    ''' The folder that Queued reads this instance's messages from. Dispose deletes it with
    ''' everything in it, so no test sees files that another left behind.
    ''' </summary>
    Private ReadOnly queue As String

    Public Sub New()
        FreshDatabase()
        queue = FreshQueue()
        ' The five ? marks bind in order: createmessage, welcomemessage, daysorcredit, numoftime,
        ' accounttype. The tests below expect <startdate>, <enddate> and <credit> to come back
        ' filled in.
        Dim notify = "update notificationsetting set createmessage=?, welcomemessage=?, daysorcredit=?, numoftime=? where accounttype=?"
        ' The date account's templates. The alert-setting test reads these texts back from the
        ' form.
        DbTable(notify, "From <startdate> to <enddate>", "Welcome, till <enddate>", 10, 2, "AccordingToDate")
        ' The credit account's templates. Its daysorcredit of 5 is the value the alert-setting
        ' form shows in txtrem2.
        DbTable(notify, "Credit <credit>", "Welcome, <credit> SMS", 5, 1, "AccordingToCredit")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are closed before the folder is deleted.
        CloseForms()
        IO.Directory.Delete(queue, True)
    End Sub

    ''' <summary>
    ''' Clicks add before filling, so the boxes are filled in add mode. It returns the same form, so
    ''' a call can wrap Open and the validation loop can reuse one form after each cancel.
    ''' </summary>
    Private Shared Function NewClient(ByVal f As frmClient, ByVal name As String, ByVal mobile As String, ByVal type As String) As frmClient
        f.cmdadd.PerformClick()
        f.Ctl("txtcliname").Text = name
        f.Ctl("cmbcity").Text = "Pune"
        f.Ctl("txtmobileno").Text = mobile
        f.cmbclitype.Text = type
        Return f
    End Function

    ''' <summary>
    ''' CloseUp is raised after each Value is set, so the form's handling of a closed date picker
    ''' runs, as it would after a user picks a date.
    ''' </summary>
    Private Shared Sub PickDates(ByVal f As frmClient, ByVal start As Date, ByVal finish As Date)
        f.dtpstart.Value = start
        Raise(f.dtpstart, "CloseUp")
        f.dtpend.Value = finish
        Raise(f.dtpend, "CloseUp")
    End Sub

    <Fact>
    Public Sub AddsDateClientWithCreateAndWelcomeSMS()
        Dim f = NewClient(Open(Of frmClient)(), "Asha Rao", "9000000001", "According To Date")
        PickDates(f, Today.AddDays(-1), Today.AddDays(9))
        ' The pickers' own text is kept, so the expected messages use the same date format the
        ' form puts into the templates.
        Dim start = f.dtpstart.Text, finish = f.dtpend.Text
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        Dim r = DbTable("select * from clientmaster where mobileno='9000000001'").Rows(0)
        Assert.Equal("Asha Rao", r("clientname"))
        Assert.Equal("According To Date", r("clienttype"))
        Assert.True(CBool(r("active")))
        ' Two messages for one new client: the create message first, then the welcome. Both
        ' assertions below depend on that order.
        Dim sms = Queued(queue, "9000000001")
        Assert.Equal(2, sms.Count)
        Assert.StartsWith("From " & start & " to " & finish, sms(0))
        Assert.StartsWith("Welcome, till " & finish, sms(1))
        Assert.Equal("1 Records", f.lblcount.Text)
    End Sub

    <Fact>
    Public Sub AddsCreditClientAndEachSMSCostsACredit()
        ' The account is given 5 credits before the save.
        Dim f = NewClient(Open(Of frmClient)(), "Ravi", "9000000002", "According To Credit")
        f.Ctl("txtsmscredit").Text = "5"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        Dim sms = Queued(queue, "9000000002")
        Assert.Equal(2, sms.Count)
        Assert.StartsWith("Credit 5", sms(0))
        Assert.StartsWith("Welcome, 5 SMS", sms(1))
        Dim r = DbTable("select smscredit, active from clientmaster where mobileno='9000000002'").Rows(0)
        ' Each of the two messages costs one credit: 5 - 2 = 3.
        Assert.Equal(3, CInt(r("smscredit")))
        Assert.True(CBool(r("active")))
    End Sub

    <Fact>
    Public Sub EditsClientAndWelcomesItOnlyWhenItTurnsActive()
        ' Saved inactive, so this edit is the save that turns the client active.
        AddClient("Ravi", "9000000002", type:="According To Credit", active:=False)
        Dim f = Open(Of frmClient)()
        PickRow(f.dgclient, 0)
        f.cmdedit.PerformClick()
        f.Ctl("cmbcity").Text = "Nashik"
        f.Ctl("txtmobileno").Text = "9000000009"
        f.Ctl("txtsmscredit").Text = "4"
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        ' The client is looked up by name, since the edit changed its mobile.
        Dim r = DbTable("select city, smscredit, active from clientmaster where clientname='Ravi'").Rows(0)
        Assert.Equal("Nashik", r("city"))
        ' 4 credits entered, minus one for the single welcome message = 3. No create message is
        ' sent on an edit.
        Assert.Equal(3, CInt(r("smscredit")))
        Assert.True(CBool(r("active")))
        ' The welcome goes to the edited number.
        Assert.Single(Queued(queue, "9000000009"))

        ' Saving it again while it stays active sends nothing more.
        PickRow(f.dgclient, 0)
        f.cmdedit.PerformClick()
        ' The client is already active, so this save must not queue a second welcome, and the
        ' count stays at one.
        f.Ctl("txtsmscredit").Text = "8"
        Click(f.cmdsave)
        Assert.Single(Queued(queue, "9000000009"))
    End Sub

    <Fact>
    Public Sub DeletesPickedClient()
        AddClient("Asha", "9000000001")
        ' Ravi is added with an empty city.
        AddClient("Ravi", "9000000002", "")
        Dim f = Open(Of frmClient)()
        ' Asha is picked first, so the city box holds a value that the next pick has to clear.
        PickRow(f.dgclient, 0)
        ' A picked client with no city clears the box.
        PickRow(f.dgclient, 1)
        Assert.Equal("", f.Ctl("cmbcity").Text)
        ' Delete acts on the row picked last, Ravi.
        Assert.Equal({"Record Deleted"}, Click(f.cmddelete))
        Assert.Equal({"Asha"}, Column("select clientname from clientmaster"))
        Assert.Equal("1 Records", f.lblcount.Text)
    End Sub

    <Fact>
    Public Sub LiveSearchFiltersAsTheUserTypes()
        AddClient("Asha", "9000000001", "Pune")
        AddClient("Asif", "9000000002", "Delhi")
        AddClient("Ravi", "9000000003", "Pune")
        ' Ashok is the only inactive client. The active filter drops him, while cancel shows him
        ' again.
        AddClient("Ashok", "9000000004", "Pune", active:=False)
        Dim f = Open(Of frmClient)()
        f.cmdsearch.PerformClick()
        ' Active filter alone: Asha, Asif and Ravi, which is 3.
        f.chkactive.Checked = True
        Assert.Equal("3 Records", f.lblcount.Text)
        ' "As" matches Asha and Asif. Ashok also starts with "As" but is inactive, so the count is
        ' 2.
        f.Ctl("txtcliname").Text = "As"
        Assert.Equal("2 Records", f.lblcount.Text)
        ' Adding the city Pune leaves only Asha, so the count is 1.
        f.Ctl("cmbcity").Text = "Pune"
        Assert.Equal("1 Records", f.lblcount.Text)
        Click(f.cmdcancel)
        ' Cancel drops every filter, inactive clients included, so all 4 show.
        Assert.Equal("4 Records", f.lblcount.Text)
    End Sub

    <Fact>
    Public Sub SaveRefusesDuplicateMobileAndMissingValues()
        AddClient("Asha", "9000000001")
        Dim f = NewClient(Open(Of frmClient)(), "Other", "9000000001", "According To Credit")
        f.Ctl("txtsmscredit").Text = "3"
        ' The mobile is already taken, so the save is refused even though every field is filled.
        Assert.Equal({"Record Already Exist."}, Click(f.cmdsave))
        f.cmdcancel.PerformClick()

        ' Each case lists name, mobile, type and credit text, then the one message expected. The
        ' last case picks a date type but no dates.
        Dim cases = {
            ({"", "9000000005", "According To Credit", "3"}, "Client Name Cannot be Null."),
            ({"X", "", "According To Credit", "3"}, "MobileNo Cannot be Null."),
            ({"X", "9000000005", "According To Credit", ""}, "Enter SMS Credit."),
            ({"X", "9000000005", "According To Date", ""}, "Enter Start and End Date.")}
        For Each c In cases
            NewClient(f, c.Item1(0), c.Item1(1), c.Item1(2))
            f.Ctl("txtsmscredit").Text = c.Item1(3)
            Assert.Equal({c.Item2}, Click(f.cmdsave))
            ' Cancel between cases leaves the form in a known state before the next NewClient.
            f.cmdcancel.PerformClick()
        Next
        ' None of the refused saves wrote a row or queued a file.
        Assert.Equal({"Asha"}, Column("select clientname from clientmaster"))
        Assert.Empty(IO.Directory.GetFiles(queue))
    End Sub

    <Fact>
    Public Sub ExpiredDateClientIsSavedInactiveWithoutWelcome()
        Dim f = NewClient(Open(Of frmClient)(), "Old", "9000000007", "According To Date")
        ' Both dates lie in the past, so the account ended yesterday.
        PickDates(f, Today.AddDays(-30), Today.AddDays(-1))
        ' Ticking active does not override the past end date.
        f.chkactive.Checked = True
        Click(f.cmdsave)
        Assert.False(CBool(DbTable("select active from clientmaster").Rows(0)(0)))
        ' Exactly one message is queued, where a current date client gets two. No welcome follows
        ' because the client stays inactive.
        Assert.Single(Queued(queue, "9000000007"))
    End Sub

    ''' <summary>Asha and Asif in Morning, Ravi in Evening, Nita in no group; Asif in Delhi.</summary>
    Private Shared Function OpenSearch() As frmClientSearch
        ' Nita gets no groupclient row, so no search below can find her.
        AddClient("Asha", "9000000001", "Pune")
        AddClient("Asif", "9000000002", "Delhi")
        AddClient("Ravi", "9000000003", "Pune")
        AddClient("Nita", "9000000004", "Pune")
        DbTable("insert into groupclient values ('Asha','9000000001','Morning',True)")
        DbTable("insert into groupclient values ('Asif','9000000002','Morning',True)")
        DbTable("insert into groupclient values ('Ravi','9000000003','Evening',True)")
        Dim f = Open(Of frmClientSearch)()
        ' Searches start with the active filter on.
        f.chkactive.Checked = True
        Return f
    End Function

    <Fact>
    Public Sub SearchByCityAndGroup()
        Dim f = OpenSearch()
        f.Ctl("cmbcity").Text = "Pune"
        ' Click returns no messages: a search shows no dialog. Pune finds Asha and Ravi, but not
        ' Nita, who has no group.
        Assert.Empty(Click(f.cmdsearch))
        Assert.Equal("2 Records", f.lblcount.Text)
        f.Ctl("cmbgroup").Text = "Morning"
        ' Pune plus Morning leaves only Asha.
        Click(f.cmdsearch)
        Assert.Equal("1 Records", f.lblcount.Text)
        ' Clear also unticks the active box, which is why it is ticked again here.
        f.cmdclear.PerformClick()
        f.chkactive.Checked = True
        f.Ctl("txtcliname").Text = "As"
        ' "As" with no city or group finds Asha and Asif.
        Click(f.cmdsearch)
        Assert.Equal("2 Records", f.lblcount.Text)
    End Sub

    <Fact>
    Public Sub SearchSendsSMSToTheClientsFound()
        Dim f = OpenSearch()
        ' Asha is in two groups, so a search with no group finds her twice; she gets one message.
        DbTable("insert into groupclient values ('Asha','9000000001','Evening',True)")
        f.Ctl("cmbcity").Text = "Pune"
        Click(f.cmdsearch)
        ' Asha appears once for each of her two groups, plus Ravi, which makes 3 rows.
        Assert.Equal("3 Records", f.lblcount.Text)
        f.cmdsendsms.PerformClick()
        f.txtmessage.Text = "Markets shut at 2"
        Assert.Equal({"Messages are Generated"}, Click(f.cmdsend))
        Assert.StartsWith("Markets shut at 2", Queued(queue, "9000000001").Single())
        Assert.Single(Queued(queue, "9000000003"))
        ' Two files, one for each distinct mobile, though the grid held three rows.
        Assert.Equal(2, IO.Directory.GetFiles(queue).Length)
    End Sub

    <Fact>
    Public Sub SendAndDeleteBeforeAnySearchDoNothing()
        Dim f = OpenSearch()
        ' The dialog is answered Yes, yet no message is seen at all: with no search done, delete
        ' does not even ask.
        Assert.Empty(Click(f.cmddelete, DialogResult.Yes))
        f.cmdsendsms.PerformClick()
        f.txtmessage.Text = "Markets shut at 2"
        Assert.Empty(Click(f.cmdsend))
        Assert.Equal(4, DbTable("select * from clientmaster").Rows.Count)
        Assert.Empty(IO.Directory.GetFiles(queue))
    End Sub

    <Fact>
    Public Sub SearchDeletesOnlyTheClientsFound()
        Dim f = OpenSearch()
        f.Ctl("cmbgroup").Text = "Morning"
        Click(f.cmdsearch)
        ' Answering No leaves all four clients in place.
        Assert.Equal({"Are You Sure Want To Delete all Searched Clients?"}, Click(f.cmddelete, DialogResult.No))
        Assert.Equal(4, DbTable("select * from clientmaster").Rows.Count)
        ' Yes removes the two Morning clients, Asha and Asif.
        Assert.Equal({"Are You Sure Want To Delete all Searched Clients?", "Records Deleted"}, Click(f.cmddelete, DialogResult.Yes))
        Assert.Equal({"Nita", "Ravi"}, Column("select clientname from clientmaster order by clientname"))

        ' Nita has no group, so a search by city does not find her, and the delete spares her.
        f.Ctl("cmbgroup").Text = ""
        f.Ctl("cmbcity").Text = "Pune"
        Click(f.cmdsearch)
        Assert.Equal("1 Records", f.lblcount.Text)
        Click(f.cmddelete, DialogResult.Yes)
        Assert.Equal({"Nita"}, Column("select clientname from clientmaster"))
    End Sub

    <Fact>
    Public Sub AlertSettingShowsAndReplacesTheMessages()
        Dim f = Open(Of frmClientAlertSetting)()
        ' The fields ending in 1 hold the date account's settings, and those ending in 2 the
        ' credit account's, as loaded from the rows set up in the constructor.
        Assert.Equal("From <startdate> to <enddate>", f.txtcreate1.Text)
        Assert.Equal("Welcome, <credit> SMS", f.txtwelcome2.Text)
        Assert.Equal("5", f.Ctl("txtrem2").Text)
        f.txtexpire1.Text = "Ends <enddate>"
        f.Ctl("txtnumtime1").Text = "3"
        f.txtcreate2.Text = "New <credit>"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        ' In descending order "AccordingToDate" sorts before "AccordingToCredit", so row 0 is the
        ' date account and row 1 the credit account.
        Dim t = DbTable("select * from notificationsetting order by accounttype desc")
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal("Ends <enddate>", t.Rows(0)("expiremessage"))
        Assert.Equal(3, CInt(t.Rows(0)("numoftime")))
        Assert.Equal("New <credit>", t.Rows(1)("createmessage"))
        ' The credit welcome, left untouched on the form, is saved back unchanged.
        Assert.Equal("Welcome, <credit> SMS", t.Rows(1)("welcomemessage"))
    End Sub

    <Fact>
    Public Sub AssignCreditAndValidityToActiveAutoReplyClients()
        ' ClientMasterAutoReply: name, city, mobile, account, type, start, end, credit, active.
        DbTable("insert into ClientMasterAutoReply values ('A','','9000000001','','According To Credit','','',2,True)")
        ' B gets the same credit as A but is inactive.
        DbTable("insert into ClientMasterAutoReply values ('B','','9000000002','','According To Credit','','',2,False)")
        ' C is a date account with a zero credit.
        DbTable("insert into ClientMasterAutoReply values ('C','','9000000003','','According To Date','01/01/2020','01/31/2020',0,True)")
        Dim f = Open(Of frmAssignCredit)()
        f.txtSMSCredit.Text = "50"
        Assert.Equal({"Record Saved Successfully"}, Click(f.btnSave))
        ' Only A, the active credit account, receives the 50. B, inactive, keeps 2, and C, a date
        ' account, keeps 0. The rows come back in name order: A, B, C.
        Assert.Equal({"50", "2", "0"}, Column("select smscredit from ClientMasterAutoReply order by clientname"))

        ' In the valid-days mode, the date account C is given today as its start and today plus 30
        ' days as its end.
        f.rdbValidDays.Checked = True
        f.txtValidDays.Text = "30"
        Click(f.btnSave)
        Dim r = DbTable("select startdate, enddate from ClientMasterAutoReply where clientname='C'").Rows(0)
        Assert.Equal(Today, CDate(r(0)))
        Assert.Equal(Today.AddDays(30), CDate(r(1)))
    End Sub
End Class
