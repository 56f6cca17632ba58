''' <summary>
''' The group forms: frmFixedGroup, frmVariableGroup, frmGroupScript, and the four forms that join
''' clients and groups (frmClient2Group, frmGroup2Client and their missed-call twins).
''' </summary>
Public Class GroupFormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on a fresh database holding
    ''' clients Asha and Ravi, the fixed group Morning and the variable group Swing; the group names
    ''' and mobiles below all come from here.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
        AddClient("Asha", "9000000001")
        AddClient("Ravi", "9000000002")
        DbTable("insert into fixedgroup values ('Morning',15,'09:00','15:30',True,True)")
        DbTable("insert into variablegroup values ('Swing','5',True,False,'')")
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test, so forms a test opened are closed before the next one
    ''' starts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
    End Sub

    ''' <summary>
    ''' Items are found by their displayed text; a name not in the list gives index -1, which
    ''' SetSelected rejects with an exception, so a misspelt item fails the test instead of being
    ''' skipped.
    ''' </summary>
    Private Shared Sub SelectItems(ByVal l As ListBox, ParamArray items() As String)
        For Each s In items
            l.SetSelected(l.Items.IndexOf(s), True)
        Next
    End Sub

    ''' <summary>
    ''' Rows come back sorted by client and then group, and each is joined as "client|mobile|group".
    ''' A null mobile joins as an empty field, which is how "Zed||Swing" is matched further down.
    ''' </summary>
    Private Shared Function Links(ByVal table As String) As List(Of String)
        Return DbTable("select clientname, mobileno, groupname from " & table & " order by clientname, groupname").Rows _
            .Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
    End Function

    <Fact>
    Public Sub FixedGroupAddEditAndDuplicate()
        Dim f = Open(Of frmFixedGroup)()
        f.cmdadd.PerformClick()
        f.txtgroup.Text = "Evening"
        ' txtinterval is reached by name through Ctl instead of as a form member.
        f.Ctl("txtinterval").Text = "30"
        f.txtstart.Text = "15:00"
        f.txtstop.Text = "18:00"
        f.chkactive.Checked = True
        ' Click returns the text of every message box shown during the save, so this checks that
        ' there was exactly one box and what it said.
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        Dim r = DbTable("select * from fixedgroup where groupname='Evening'").Rows(0)
        Assert.Equal(30, CInt(r("timeinterval")))
        Assert.Equal("18:00", r("endtime"))
        Assert.True(CBool(r("active")))
        ' chkSame was never ticked in Add, so samescripts must be stored False; the Edit below
        ' ticks it and checks that it turns True.
        Assert.False(CBool(r("samescripts")))

        ' Row 0 is expected to be Evening, ahead of the seeded Morning, and the check on txtgroup
        ' shows that picking the row filled the form.
        PickRow(f.dggroup, 0)
        Assert.Equal("Evening", f.txtgroup.Text)
        f.cmdedit.PerformClick()
        f.Ctl("txtinterval").Text = "45"
        f.chkSame.Checked = True
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        r = DbTable("select * from fixedgroup where groupname='Evening'").Rows(0)
        Assert.Equal(45, CInt(r("timeinterval")))
        Assert.True(CBool(r("samescripts")))

        ' Morning was seeded by the constructor, so saving it again must be refused, and the table
        ' keeps its two rows, Morning and Evening.
        f.cmdadd.PerformClick()
        f.txtgroup.Text = "Morning"
        Assert.Equal({"Record Already Exist."}, Click(f.cmdsave))
        Assert.Equal(2, DbTable("select * from fixedgroup").Rows.Count)
    End Sub

    ''' <summary>A fractional interval is saved whatever the culture's decimal sign.</summary>
    <Fact>
    Public Sub FixedGroupSavesAFractionalIntervalUnderACommaCulture()
        Dim before = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE writes decimals with a comma, but the interval is typed with a point, so a save
        ' that parsed it under the thread's culture would misread or reject 2.5.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim f = Open(Of frmFixedGroup)()
            f.cmdadd.PerformClick()
            f.txtgroup.Text = "Evening"
            f.Ctl("txtinterval").Text = "2.5"
            f.txtstart.Text = "15:00"
            f.txtstop.Text = "18:00"
            Assert.Equal({"Record Saved"}, Click(f.cmdsave))
            Assert.Single(DbTable("select * from fixedgroup where groupname='Evening'").Rows)
        Finally
            ' The culture is restored even when an assertion fails, so later tests on this thread
            ' do not run under de-DE.
            Threading.Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    <Fact>
    Public Sub VariableGroupAddAndEdit()
        Dim f = Open(Of frmVariableGroup)()
        f.cmdadd.PerformClick()
        f.txtgroup.Text = "Scalp"
        f.txttimediff.Text = "2"
        f.chkSame.Checked = True
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        ' Edit is expected to act on Scalp, which the test takes to be row 0, ahead of the seeded
        ' Swing.
        PickRow(f.dggroup, 0)
        f.cmdedit.PerformClick()
        f.txttimediff.Text = "3"
        f.chkactive.Checked = True
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        Dim r = DbTable("select * from variablegroup where groupname='Scalp'").Rows(0)
        ' timedifference is compared as text because the constructor seeds it as the string '5'.
        Assert.Equal("3", r("timedifference").ToString())
        Assert.True(CBool(r("active")))
        Assert.True(CBool(r("samescripts")))
    End Sub

    ''' <summary>Deleting a group takes its scripts, members and SMS settings with it, and only its own.</summary>
    <Theory>
    <InlineData("fixed", "Morning")>
    <InlineData("variable", "Swing")>
    Public Sub GroupDeleteCascades(ByVal kind As String, ByVal group As String)
        ' Both groups get one row in each dependent table, so deleting one can be checked against
        ' the other's rows, which must survive.
        For Each g In {"Morning", "Swing"}
            DbTable("insert into groupscript values (?,'INFY',True)", g)
            DbTable("insert into groupclient values ('Asha','9000000001',?,True)", g)
            DbTable("insert into missedcallgroupclient values ('Asha','9000000001',?,True)", g)
            DbTable("insert into smssetting (groupname) values (?)", g)
            DbTable("insert into gsettings (groupname) values (?)", g)
        Next
        ' Each branch is cast to Form so the two arms of If share one type; only the grid and
        ' delete button are then looked up by name.
        Dim f As Form = If(kind = "fixed", CType(Open(Of frmFixedGroup)(), Form), Open(Of frmVariableGroup)())
        Dim grid = DirectCast(f.Controls.Find("dggroup", True)(0), DataGrid)
        ' Each group table holds a single group here (Morning fixed, Swing variable), so row 0 is
        ' always the group named by the case.
        PickRow(grid, 0)
        Assert.Equal({"Record Deleted"}, Click(f.Controls.Find("cmddelete", True)(0)))
        For Each t In {"fixedgroup", "variablegroup", "groupscript", "groupclient", "missedcallgroupclient", "smssetting", "gsettings"}
            Assert.Empty(DbTable("select * from " & t & " where groupname=?", group).Rows)
        Next
        Dim other = If(group = "Morning", "Swing", "Morning")
        For Each t In {"groupscript", "groupclient", "missedcallgroupclient", "smssetting", "gsettings"}
            Assert.Single(DbTable("select * from " & t & " where groupname=?", other).Rows)
        Next
    End Sub

    <Fact>
    Public Sub GroupScriptKeepsTheChosenOrder()
        ' Same2 is seeded like Swing apart from its fourth value, True; the next line shows that
        ' only Same2 and Morning are offered in the group list.
        DbTable("insert into variablegroup values ('Same2','5',True,True,'')")
        For Each s In {"ACC", "INFY", "TCS"}
            DbTable("insert into scriptmaster values (?,?,'Stock',True)", s, s)
        Next
        Dim f = Open(Of frmGroupScript)()
        Assert.Equal({"Morning", "Same2"}, f.cmbgroup.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        f.cmdnew.PerformClick()
        f.cmbgroup.Text = "Morning"
        ' The saved order ACC, INFY, TCS only follows if the added items keep lstfrom's order
        ' (ACC, TCS) whatever the order they were picked in: INFY then lands third, and one move
        ' up gives the saved order.
        SelectItems(f.lstfrom, "TCS", "ACC")
        f.cmdadd.PerformClick()
        SelectItems(f.lstfrom, "INFY")
        f.cmdadd.PerformClick()
        f.lstto.SelectedItem = "INFY"
        f.cmdup.PerformClick()
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        ' The query has no order by, so this relies on groupscript returning rows in the order the
        ' save wrote them.
        Assert.Equal({"ACC", "INFY", "TCS"}, Column("select scriptname from groupscript where groupname='Morning'"))

        f.cmbgroup.Text = "Morning"
        f.cmdedit.PerformClick()
        f.lstto.SelectedItem = "ACC"
        ' From ACC, INFY, TCS, moving ACC down gives INFY, ACC, TCS, and removing TCS leaves INFY,
        ' ACC, which is what is saved.
        f.cmddown.PerformClick()
        f.lstto.SelectedItem = "TCS"
        f.cmdremove.PerformClick()
        Click(f.cmdsave)
        Assert.Equal({"INFY", "ACC"}, Column("select scriptname from groupscript where groupname='Morning'"))

        f.cmbgroup.Text = "Morning"
        ' Only Morning had scripts, so deleting it must leave groupscript empty.
        Assert.Equal({"Record Deleted"}, Click(f.cmddelete))
        Assert.Empty(DbTable("select * from groupscript").Rows)
    End Sub

    ''' <summary>
    ''' A click on a form's empty grid loads nothing and shows nothing (under Mono an empty
    ''' DataGrid has row 0 current, whose cells read DBNull). One case a form: its grid, the box
    ''' that a row would fill, and the table to empty where this class seeds rows.
    ''' </summary>
    <Theory>
    <InlineData("frmFixedGroup", "dggroup", "txtgroup", "fixedgroup")>
    <InlineData("frmVariableGroup", "dggroup", "txtgroup", "variablegroup")>
    <InlineData("frmMissedClient2Group", "dggroup", "cmbclient", "")>
    <InlineData("frmGroupSMSSettings", "dggroupsetting", "cmbgroup", "")>
    <InlineData("frmGroupwiseScriptSetting", "dggroupsetting", "cmbgroup", "")>
    <InlineData("frmGroupSettings", "dggsettings", "cmbgroup", "")>
    <InlineData("frmDateSetting", "dgfuture", "txtItem", "")>
    <InlineData("frmExcelItem", "dgexcel", "txtscript", "")>
    <InlineData("frmScript", "dgscript", "txtscript", "")>
    <InlineData("frmGroupScript", "dgcliscript", "cmbgroup", "")>
    <InlineData("frmClient2Group", "dggroup", "cmbclient", "")>
    <InlineData("frmGroup2Client", "dggroup", "cmbgroup", "")>
    <InlineData("frmMissedGroup2Client", "dggroup", "cmbgroup", "")>
    <InlineData("frmGroupwiseTextSetting", "dggroupsetting", "cmbgroup", "")>
    <InlineData("frmAlertManagement", "dgalert", "txtalert", "")>
    <InlineData("frmClient", "dgclient", "txtcliname", "clientmaster")>
    <InlineData("frmClientScript", "dgcliscript", "cmbclient", "")>
    Public Sub EmptyGridClickDoesNothing(ByVal form As String, ByVal grid As String, ByVal key As String, ByVal seeded As String)
        ' Tables this class seeds are emptied so the grid really is empty; forms with no table
        ' named have nothing seeded for their grid.
        If seeded <> "" Then DbTable("delete from " & seeded)
        ' The form is built from its name in the assembly that holds frmMain, under the ElveLin
        ' namespace.
        Dim f = DirectCast(Activator.CreateInstance(GetType(frmMain).Assembly.GetType("ElveLin." & form)), Form)
        Assert.Empty(AnsweringDialogs(AddressOf f.Show))
        ' The click must raise no message box, and the box a row would fill must stay blank.
        Assert.Empty(Click(f.Ctl(grid)))
        Assert.Equal("", f.Ctl(key).Text)
    End Sub

    ''' <summary>Give a client groups, then take one away, then delete the rest (and the missed-call twin).</summary>
    <Theory>
    <InlineData("groupclient")>
    <InlineData("missedcallgroupclient")>
    Public Sub ClientToGroups(ByVal table As String)
        Dim f As Form = If(table = "groupclient", CType(Open(Of frmClient2Group)(), Form), Open(Of frmMissedClient2Group)())
        ' c returns the first control with that name anywhere in the form, nested containers
        ' included.
        Dim c = Function(n As String) f.Controls.Find(n, True)(0)
        Click(c("cmdnew"))
        c("cmbclient").Text = "Ravi"
        ' Choosing a client by name fills in its mobile from clientmaster.
        Assert.Equal("9000000002", c("cmbmobile").Text)
        SelectItems(c("lstfrom"), "Morning", "Swing")
        Click(c("cmdadd"))
        Assert.Equal({"Record Saved"}, Click(c("cmdsave")))
        Assert.Equal({"Ravi|9000000002|Morning", "Ravi|9000000002|Swing"}, Links(table))

        PickRow(c("dggroup"), 0)
        Click(c("cmdedit"))
        SelectItems(c("lstto"), "Morning")
        Click(c("cmdremove"))
        Click(c("cmdsave"))
        Assert.Equal({"Ravi|9000000002|Swing"}, Links(table))

        ' Delete works from the client named in the combo, removing every group link that client
        ' still has.
        c("cmbclient").Text = "Ravi"
        Assert.Equal({"Record Deleted"}, Click(c("cmddelete")))
        Assert.Empty(Links(table))
    End Sub

    ''' <summary>A save or a delete with no client touches nothing; in Edit the client's mobile
    ''' cannot change it (and the missed-call twin).</summary>
    <Theory>
    <InlineData("groupclient")>
    <InlineData("missedcallgroupclient")>
    Public Sub ClientToGroupsKeepsItsClient(ByVal table As String)
        ' A link for Ravi exists before the form opens, so the test can tell that a save or delete
        ' with no client chosen left it alone.
        DbTable("insert into " & table & " values ('Ravi','9000000002','Swing',True)")
        Dim f As Form = If(table = "groupclient", CType(Open(Of frmClient2Group)(), Form), Open(Of frmMissedClient2Group)())
        Dim c = Function(n As String) f.Controls.Find(n, True)(0)
        Click(c("cmdnew"))
        SelectItems(c("lstfrom"), "Morning")
        Click(c("cmdadd"))
        ' No client was chosen, so the save must show no box at all.
        Assert.Empty(Click(c("cmdsave")))
        Click(c("cmdcancel"))
        Assert.Empty(Click(c("cmddelete")))
        Assert.Equal({"Ravi|9000000002|Swing"}, Links(table))

        PickRow(c("dggroup"), 0)
        Click(c("cmdedit"))
        ' In Edit the mobile box is disabled, so the picked client's number cannot be changed
        ' there.
        Assert.False(c("cmbmobile").Enabled)
    End Sub

    ''' <summary>Give a group clients (their mobiles looked up), take one away, delete the rest.</summary>
    <Theory>
    <InlineData("groupclient")>
    <InlineData("missedcallgroupclient")>
    Public Sub GroupToClients(ByVal table As String)
        Dim f As Form = If(table = "groupclient", CType(Open(Of frmGroup2Client)(), Form), Open(Of frmMissedGroup2Client)())
        Dim c = Function(n As String) f.Controls.Find(n, True)(0)
        Click(c("cmdnew"))
        c("cmbgroup").Text = "Swing"
        ' Add all moves both clients across, and each saved row carries the mobile looked up from
        ' clientmaster.
        Click(c("cmdaddall"))
        Assert.Equal({"Record Saved"}, Click(c("cmdsave")))
        Assert.Equal({"Asha|9000000001|Swing", "Ravi|9000000002|Swing"}, Links(table))

        PickRow(c("dggroup"), 0)
        Click(c("cmdedit"))
        SelectItems(c("lstto"), "Asha")
        Click(c("cmdremove"))
        Click(c("cmdsave"))
        Assert.Equal({"Ravi|9000000002|Swing"}, Links(table))

        c("cmbgroup").Text = "Swing"
        Assert.Equal({"Record Deleted"}, Click(c("cmddelete")))
        Assert.Empty(Links(table))
    End Sub

    ''' <summary>A member no longer in clientmaster is saved with no mobile, not the one before it.</summary>
    <Theory>
    <InlineData("groupclient")>
    <InlineData("missedcallgroupclient")>
    Public Sub GroupToClientsGivesAMissingClientNoMobile(ByVal table As String)
        DbTable("insert into " & table & " values ('Asha','9000000001','Swing',True)")
        ' Zed is not in clientmaster, whose only clients are Asha and Ravi, so no mobile can be
        ' looked up for Zed on save.
        DbTable("insert into " & table & " values ('Zed','9000000009','Swing',True)")
        Dim f As Form = If(table = "groupclient", CType(Open(Of frmGroup2Client)(), Form), Open(Of frmMissedGroup2Client)())
        Dim c = Function(n As String) f.Controls.Find(n, True)(0)
        c("cmbgroup").Text = "Swing"
        Click(c("cmdedit"))
        Assert.Equal({"Record Saved"}, Click(c("cmdsave")))
        ' Zed comes after Asha, so a lookup that kept the previous member's number would have
        ' given Zed Asha's mobile; the empty field shows it did not.
        Assert.Equal({"Asha|9000000001|Swing", "Zed||Swing"}, Links(table))
    End Sub
End Class
