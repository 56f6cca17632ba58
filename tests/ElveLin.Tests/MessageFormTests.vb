''' <summary>
''' Shared by the message, settings and main-window tests: a fresh database with two groups, three
''' clients and two quotes, and an empty queue folder for the SMS files that GenerateSMS writes.
''' Gold (same scripts) holds Asha, a credit client, and quotes NIFTY1; Silver holds Ravi and quotes
''' GOLD1; Mona is in no group and has GOLD1 as her own script.
''' </summary>
Friend Module MessageTestData
    Public Function Market() As String
        FreshDatabase()
        For Each statement In {
            "insert into clientmaster values ('Asha','Pune','9000000001','A1','According To Credit',#01/01/2026#,#12/01/2027#,5,True)",
            "insert into clientmaster values ('Ravi','Pune','9000000002','A2','According To Date',#01/01/2026#,#12/01/2027#,0,True)",
            "insert into clientmaster values ('Mona','Pune','9000000003','A3','According To Date',#01/01/2026#,#12/01/2027#,0,True)",
            "insert into fixedgroup values ('Gold',5,'09:00','17:00',True,True)",
            "insert into fixedgroup values ('Silver',5,'09:00','17:00',True,False)",
            "insert into groupclient values ('Asha','9000000001','Gold',True)",
            "insert into groupclient values ('Ravi','9000000002','Silver',True)",
            "insert into clientscript values ('Mona','9000000003','GOLD1',True)",
            "insert into scriptmaster values ('NIFTY1','NIFTY','Index',True)",
            "insert into scriptmaster values ('GOLD1','GOLD','Commodity',True)",
            "insert into groupscript values ('Gold','NIFTY1',True)",
            "insert into groupscript values ('Silver','GOLD1',True)",
            "insert into scriptinfo values ('NIFTY1','NIFTY',1234.5,12.25,'10:30',1220,1240,1215,1222.25,5000)",
            "insert into scriptinfo values ('GOLD1','GOLD',61000,-150,'10:31',61100,61200,60900,61150,300)"}
            DbTable(statement)
        Next
        ElveLin.MainModule.isRegisteredUser = False
        Return FreshQueue()
    End Function

    ''' <summary>The queue folder's files: name without .txt, and text.</summary>
    Public Function Queue() As Dictionary(Of String, String)
        Return IO.Directory.GetFiles(ElveLin.MainModule.Filepath).ToDictionary(Function(f) IO.Path.GetFileNameWithoutExtension(f), Function(f) IO.File.ReadAllText(f))
    End Function

    Public Const Footer As String = " Powered by smsmgr.example"

    ''' <summary>Ticks an item of a CheckOnClick list as a click does: checked, then selected.</summary>
    Public Sub Tick(ByVal list As CheckedListBox, ByVal item As String)
        Dim i = list.Items.IndexOf(item)
        list.SetItemChecked(i, True)
        list.SelectedIndex = i
    End Sub
End Module

Public Class MessageFormTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
    End Sub

    <Fact>
    Public Sub QuickSmsToATypedNumberSendsTheClientsGroupQuotesAndTakesACredit()
        Market()
        Dim f = Open(Of ElveLin.frmQuickSMS)()
        Ctl(f, "txtmobile").Text = "9000000001"
        Assert.Equal({"Messages are Generated."}, Click(f.cmdsend))
        Assert.Equal("NIFTY1LTP:1234.5Chg:12.25 " & Footer, Queue()("9000000001"))
        Assert.Equal(4, DbTable("select smscredit from clientmaster where clientname='Asha'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub QuickSmsToCheckedGroupsGivesEveryMemberTheQuotesOfAllCheckedGroups()
        Market()
        Dim f = Open(Of ElveLin.frmQuickSMS)()
        f.rdogroups.Checked = True
        Tick(f.chkgroup, "Gold")
        Tick(f.chkgroup, "Silver")
        Click(f.cmdsend)
        Dim q = Queue()
        Assert.Equal({"9000000001", "9000000002"}, q.Keys.OrderBy(Function(k) k))
        For Each sent In q.Values
            Assert.Contains("NIFTY1LTP:1234.5Chg:12.25", sent)
            Assert.Contains("GOLD1LTP:61000Chg:-150", sent)
        Next
    End Sub

    <Fact>
    Public Sub QuickSmsToCheckedContactsInANewLayoutWithChosenScripts()
        Market()
        DbTable("insert into excelitems values ('SILVERX','SILVER','SILVER-F',True)")
        DbTable("insert into scriptinfo values ('SILVERX','SILVER',74,0,'10:32',74,75,73,74,100)")
        Dim f = Open(Of ElveLin.frmQuickSMS)()
        f.rdocontacts.Checked = True
        Tick(f.chkcontact, "Mona")
        f.rdonew.Checked = True
        f.rdoselection.Checked = True
        Tick(f.chkscript, "NIFTY1")
        Tick(f.chkscript, "SILVERX")
        f.chkshort.Checked = True
        f.txtsn.Text = "S:"
        f.chkhigh.Checked = True
        f.txth.Text = "H:"
        Click(f.cmdsend)
        ' The chosen scripts, an Excel-fed one too, not Mona's own GOLD1, in the form's own layout.
        Assert.Equal("S:NIFTYH:1240 S:SILVERH:75 " & Footer, Queue()("9000000003"))
    End Sub

    <Fact>
    Public Sub TipGoesToAllToAScriptsGroupsAndToCheckedGroups()
        Market()
        Dim f = Open(Of ElveLin.frmTips)()
        f.cmbscript.Text = "All"
        f.txttip.Text = "Markets open late"
        Assert.Equal({"Messages are Generated"}, Click(f.cmdsend))
        Assert.Equal({"9000000001", "9000000002", "9000000003"}, Queue().Keys.OrderBy(Function(k) k))
        Assert.Equal("Markets open late" & Footer, Queue()("9000000003"))
        ' The form is cleared for the next tip.
        Assert.Equal("", f.txttip.Text)
        Assert.Equal("", f.cmbscript.Text)

        Market()
        f.Dispose()
        f = Open(Of ElveLin.frmTips)()
        f.cmbscript.Text = "GOLD1"
        f.txttip.Text = "Gold tip"
        Click(f.cmdsend)
        Assert.Equal({"9000000002"}, Queue().Keys)

        Market()
        f.Dispose()
        f = Open(Of ElveLin.frmTips)()
        Tick(f.chkgroup, "Gold")
        f.txttip.Text = "Gold group tip"
        Click(f.cmdsend)
        Assert.Equal({"9000000001"}, Queue().Keys)
        Assert.Equal(0, f.chkgroup.CheckedItems.Count)
    End Sub

    <Fact>
    Public Sub BuySellExitTipIsBuiltFromTheTickedScriptsAndSentToTheCheckedGroup()
        Market()
        Dim f = Open(Of ElveLin.frmBuySellExit)()
        Tick(f.chkbuy, "NIFTY1")
        Tick(f.chksell, "GOLD1")
        Assert.Equal("Buy NIFTY 1234.5  Sell GOLD 61000  ", f.txtmessage.Text)
        f.rdogroups.Checked = True
        Tick(f.chkgroup, "Gold")
        Assert.Equal({"Messages are Generated."}, Click(f.cmdsend))
        Assert.Equal({"9000000001"}, Queue().Keys)
        Assert.Equal("Buy NIFTY 1234.5  Sell GOLD 61000  " & Footer, Queue()("9000000001"))
    End Sub

    ''' <summary>Without the Default layout row the form opens with an empty text and no error.</summary>
    <Fact>
    Public Sub BuySellExitOpensWithoutTheDefaultLayout()
        Market()
        DbTable("delete from smssetting where groupname='Default'")
        Assert.Equal("", Open(Of ElveLin.frmBuySellExit)().txtmessage.Text)
    End Sub

    ' The rules under every send above: queue files, credits and expiry reminders.

    <Fact>
    Public Sub LongMessageIsCutAtASpaceAndEachPartTakesTheNextFreeFile()
        Market()
        Dim words = String.Join(" ", Enumerable.Repeat("word", 40))
        Try
            ElveLin.MainModule.isRegisteredUser = True
            ElveLin.MainModule.GenerateSMS("9000000009", words)
            Dim q = Queue()
            Assert.Equal(words.Substring(0, 154), q("9000000009"))
            Assert.Equal(words.Substring(154), q("9000000009_1"))
        Finally
            ElveLin.MainModule.isRegisteredUser = False
        End Try
        ' A demo copy cuts a part over 134 characters to 134 and adds its footer: 160 in all.
        ElveLin.MainModule.GenerateSMS("9000000009", words)
        Assert.Equal(words.Substring(0, 134) & Footer, Queue()("9000000009_2"))
        Assert.Equal(words.Substring(154) & Footer, Queue()("9000000009_3"))
        ElveLin.MainModule.GenerateSMS("9000000009", words.Substring(0, 135))
        Assert.Equal(words.Substring(0, 134) & Footer, Queue()("9000000009_4"))
    End Sub

    <Fact>
    Public Sub CreditClientIsSwitchedOffAtZeroAndLaterSendsSkipIt()
        Market()
        DbTable("update clientmaster set smscredit=1 where clientname='Asha'")
        Dim f = Open(Of ElveLin.frmQuickSMS)()
        f.rdogroups.Checked = True
        Tick(f.chkgroup, "Gold")
        Click(f.cmdsend)
        Dim r = DbTable("select smscredit, active from clientmaster where clientname='Asha'").Rows(0)
        Assert.Equal(0, CInt(r("smscredit")))
        Assert.False(CBool(r("active")))
        Click(f.cmdsend)
        Assert.Equal({"9000000001"}, Queue().Keys)
    End Sub

    <Fact>
    Public Sub DateClientGetsItsExpiryReminderOnceADayBeforeTheMessage()
        Market()
        DbTable("update clientmaster set enddate=? where clientname='Ravi'", Today.AddDays(5))
        ' Reminders when 10 or fewer days are left, twice in that span: at 10 and 5. Days left are
        ' the whole days from now to the end date's midnight, plus one: 4 + 1 here.
        ElveLin.MainModule.expire1 = "Renew by <enddate>"
        ElveLin.MainModule.remain1 = 10
        ElveLin.MainModule.notime1 = 2
        Dim f = Open(Of ElveLin.frmTips)()
        Tick(f.chkgroup, "Silver")
        f.txttip.Text = "Tip one"
        Click(f.cmdsend)
        Tick(f.chkgroup, "Silver")
        f.txttip.Text = "Tip two"
        Click(f.cmdsend)
        Dim q = Queue()
        Assert.Equal(3, q.Count)
        Assert.Equal("Renew by " & CStr(Today.AddDays(5)) & Footer, q("9000000002"))
        Assert.Equal("Tip one" & Footer, q("9000000002_1"))
        Assert.Equal("Tip two" & Footer, q("9000000002_2"))

        ' A credit client's reminders step by the credit row's own count: "20, 2 times" reminds at
        ' 20 and 10, with the date row's boxes empty.
        Market()
        DbTable("update clientmaster set smscredit=20 where clientname='Asha'")
        ElveLin.MainModule.expire2 = "<credit> SMS left"
        ElveLin.MainModule.remain1 = 0
        ElveLin.MainModule.notime1 = 0
        ElveLin.MainModule.remain2 = 20
        ElveLin.MainModule.notime2 = 2
        f.Dispose()
        f = Open(Of ElveLin.frmTips)()
        Tick(f.chkgroup, "Gold")
        f.txttip.Text = "Tip three"
        Click(f.cmdsend)
        Assert.Equal({"20 SMS left" & Footer, "Tip three" & Footer}, {Queue()("9000000001"), Queue()("9000000001_1")})
    End Sub
End Class
