''' <summary>
''' The script forms: frmScript, frmExcelItem, frmScriptInfo, frmDateSetting, frmAlertManagement.
''' </summary>
Public Class ScriptFormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on a fresh database.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
    End Sub

    <Fact>
    Public Sub ScriptAddEditAndDuplicate()
        ' A prefilled scriptinfo row lets the edit below show that a short-name change reaches
        ' this table too.
        DbTable("insert into scriptinfo (scriptname, shortname) values ('INFY','Infy')")
        Dim f = Open(Of frmScript)()
        f.cmdadd.PerformClick()
        f.Ctl("txtscript").Text = "infy"
        ' Raising Validated on the lower-case "infy" upper-cases it, so the saved key is INFY.
        Raise(f.Ctl("txtscript"), "Validated")
        f.Ctl("txtshort").Text = "Infosys"
        f.rdocommodity.Checked = True
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        Dim r = DbTable("select * from scriptmaster").Rows(0)
        ' The row's columns are script, short name, type and active; active is ticked by default.
        Assert.Equal({"INFY", "Infosys", "Commodity", "True"}, r.ItemArray.Select(Function(v) v.ToString()))

        PickRow(f.dgscript, 0)
        Assert.True(f.rdocommodity.Checked)
        f.cmdedit.PerformClick()
        f.Ctl("txtshort").Text = "Infosys Ltd"
        f.rdostock.Checked = True
        f.chkactive.Checked = False
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        r = DbTable("select * from scriptmaster").Rows(0)
        Assert.Equal({"INFY", "Infosys Ltd", "Stock", "False"}, r.ItemArray.Select(Function(v) v.ToString()))
        ' Updating a script's short name also updates its scriptinfo row.
        Assert.Equal({"Infosys Ltd"}, Column("select shortname from scriptinfo"))

        f.cmdadd.PerformClick()
        f.Ctl("txtscript").Text = "INFY"
        ' "INFY" already matches the saved key, so the save is refused and only one row remains.
        Assert.Equal({"Record Already Exist."}, Click(f.cmdsave))
        Assert.Single(DbTable("select * from scriptmaster").Rows)
    End Sub

    <Fact>
    Public Sub ExcelItemAddAndEdit()
        Dim f = Open(Of frmExcelItem)()
        f.cmdadd.PerformClick()
        f.Ctl("txtscript").Text = "GOLD"
        f.Ctl("txtshort").Text = "Gold"
        f.Ctl("txtexcelname").Text = "MCX GOLD"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        PickRow(f.dgexcel, 0)
        f.cmdedit.PerformClick()
        f.Ctl("txtexcelname").Text = "MCX GOLD FUT"
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        Dim r = DbTable("select * from excelitems").Rows(0)
        ' The columns are script, short name, Excel name and active; the edit changed only the
        ' Excel name.
        Assert.Equal({"GOLD", "Gold", "MCX GOLD FUT", "True"}, r.ItemArray.Select(Function(v) v.ToString()))
    End Sub

    ''' <summary>Deleting a script or an Excel item takes its quote and its client and group links.</summary>
    <Theory>
    <InlineData("scriptmaster")>
    <InlineData("excelitems")>
    Public Sub ScriptDeleteCascades(ByVal table As String)
        ' Each script gets a row in every linked table, so removing GOLD must leave only INFY in
        ' all four.
        For Each s In {"GOLD", "INFY"}
            If table = "scriptmaster" Then
                DbTable("insert into scriptmaster values (?,?,'Stock',True)", s, s)
            Else
                DbTable("insert into excelitems values (?,?,?,True)", s, s, s)
            End If
            DbTable("insert into scriptinfo (scriptname, shortname) values (?,?)", s, s)
            DbTable("insert into clientscript (clientname, scriptname) values ('Asha',?)", s)
            DbTable("insert into groupscript values ('Morning',?,True)", s)
        Next
        ' CType gives both branches of If the common type Form.
        Dim f As Form = If(table = "scriptmaster", CType(Open(Of frmScript)(), Form), Open(Of frmExcelItem)())
        ' Find searches nested controls because its second argument is True. Row 0 is GOLD, as the
        ' asserts prove.
        PickRow(f.Controls.Find(If(table = "scriptmaster", "dgscript", "dgexcel"), True)(0), 0)
        Assert.Equal({"Record Deleted"}, Click(f.Controls.Find("cmddelete", True)(0)))
        For Each t In {table, "scriptinfo", "clientscript", "groupscript"}
            Assert.Equal({"INFY"}, Column("select scriptname from " & t))
        Next
    End Sub

    <Fact>
    Public Sub ScriptInfoShowsTheLastQuote()
        DbTable("insert into scriptmaster values ('INFY','Infosys','Stock',True)")
        DbTable("insert into scriptinfo values ('INFY','Infosys',1500.5,12.25,'10:15:00',1490,1510,1480,1488.25,250000)")
        Dim f = Open(Of frmScriptInfo)()
        Assert.Contains("INFY", f.cmbscript.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        f.cmbscript.Text = "INFY"
        f.cmddisp.PerformClick()
        ' Each box shows one stored column in table order, from short name through volume.
        Assert.Equal({"Infosys", "1500.5", "12.25", "10:15:00", "1490", "1510", "1480", "1488.25", "250000"},
                     {f.Ctl("txtshort").Text, f.Ctl("txtltrade").Text, f.Ctl("txtchange").Text, f.Ctl("txtlttime").Text, f.Ctl("txtopen").Text, f.Ctl("txthigh").Text, f.Ctl("txtlow").Text, f.Ctl("txtpclose").Text, f.Ctl("txtvolume").Text})
    End Sub

    <Fact>
    Public Sub DateSettingAddEditDelete()
        Dim f = Open(Of frmDateSetting)()
        f.cmdadd.PerformClick()
        f.Ctl("txtItem").Text = "gold"
        ' Validated upper-cases "gold" to GOLD, the key saved below.
        Raise(f.Ctl("txtItem"), "Validated")
        f.dtpcurrent.Value = New Date(2026, 1, 5)
        ' CloseUp is raised after setting Value, and the stored current month equals the picker's
        ' displayed text.
        Raise(f.dtpcurrent, "CloseUp")
        f.txtnear.Text = "05-Feb-2026"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        Dim r = DbTable("select * from datesetting").Rows(0)
        Assert.Equal("GOLD", r(0))
        Assert.Equal(f.dtpcurrent.Text, r(1))
        Assert.Equal("05-Feb-2026", r(2))

        PickRow(f.dgfuture, 0)
        f.cmdedit.PerformClick()
        f.txtfar.Text = "05-Mar-2026"
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        Assert.Equal({"05-Mar-2026"}, Column("select farmonth from datesetting where itemname='GOLD'"))

        f.cmdadd.PerformClick()
        ' "GOLD" matches the saved key, so this add is refused.
        f.Ctl("txtItem").Text = "GOLD"
        Assert.Equal({"Record Already Exist."}, Click(f.cmdsave))

        PickRow(f.dgfuture, 0)
        Assert.Equal({"Record Deleted"}, Click(f.cmddelete))
        Assert.Empty(DbTable("select * from datesetting").Rows)
    End Sub

    Private Shared Sub Check(ByVal l As CheckedListBox, ParamArray items() As String)
        For Each s In items
            ' IndexOf returns -1 for a missing item, and SetItemChecked then throws, so a
            ' misspelled name fails the test.
            l.SetItemChecked(l.Items.IndexOf(s), True)
        Next
    End Sub

    <Fact>
    Public Sub AlertAddEditDeleteForMobileGroupsAndContacts()
        DbTable("insert into scriptmaster values ('INFY','Infosys','Stock',True)")
        DbTable("insert into fixedgroup values ('Morning',15,'09:00','15:30',True,True)")
        DbTable("insert into variablegroup values ('Swing','5',True,False,'')")
        ' "Morn" is contained in "Morning" and "Ash" in "Asha", to show that a picked alert ticks
        ' only its exact names.
        DbTable("insert into variablegroup values ('Morn','5',True,False,'')")
        AddClient("Asha", "9000000001")
        AddClient("Ash", "9000000002")
        Dim f = Open(Of frmAlertManagement)()
        f.cmdadd.PerformClick()
        f.Ctl("txtalert").Text = "infy high"
        ' Validated title-cases "infy high" to "Infy High".
        Raise(f.Ctl("txtalert"), "Validated")
        f.cmbscript.Text = "INFY"
        f.Ctl("txtvalue").Text = "1600"
        f.rdogroups.Checked = True
        Check(f.chkgroup, "Morning", "Swing")
        f.txtmessage.Text = "INFY crossed 1600"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        Dim r = DbTable("select * from alertmaster").Rows(0)
        ' The field defaults to LTP and the condition to GreaterEqual. Groups are stored as quoted
        ' names joined by commas, and a new alert's status is Pending.
        Assert.Equal({"Infy High", "INFY", "LTP", "GreaterEqual", "1600", "Groups", "'Morning','Swing'", "INFY crossed 1600", "Pending"},
                     r.ItemArray.Select(Function(v) v.ToString()))

        ' A picked alert ticks its own groups, not one whose name is inside theirs.
        PickRow(f.dgalert, 0)
        Assert.Equal({"Morning", "Swing"}, f.chkgroup.CheckedItems.Cast(Of String))
        f.cmdedit.PerformClick()
        ' Switching to contacts replaces the stored list with the quoted contact names and sets
        ' sendto to Contacts.
        f.rdocontacts.Checked = True
        Check(f.chkcontact, "Asha")
        f.cmbcondition.Text = "LessEqual"
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        Assert.Equal({"Contacts|'Asha'|LessEqual"}, DbTable("select sendto, sendtext, condition from alertmaster").Rows.Cast(Of DataRow).Select(Function(x) String.Join("|", x.ItemArray)))
        PickRow(f.dgalert, 0)
        Assert.Equal({"Asha"}, f.chkcontact.CheckedItems.Cast(Of String))

        f.cmdadd.PerformClick()
        f.Ctl("txtalert").Text = "Infy High"
        f.cmbscript.Text = "INFY"
        f.Ctl("txtvalue").Text = "1700"
        f.txtmessage.Text = "INFY again"
        ' The name is compared as stored, so "Infy High" is refused.
        Assert.Equal({"Record Already Exist."}, Click(f.cmdsave))
        ' The entry stays in add mode, so a new name saves it.
        Assert.Equal("INFY again", f.txtmessage.Text)
        f.Ctl("txtalert").Text = "Infy Higher"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))

        PickRow(f.dgalert, 0)
        ' Row 0 is the original "Infy High", so only "Infy Higher" remains.
        Assert.Equal({"Record Deleted"}, Click(f.cmddelete))
        Assert.Equal({"Infy Higher"}, DbTable("select alertname from alertmaster").Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString()))
    End Sub

    <Fact>
    Public Sub AlertSearchByNameAndByGroups()
        DbTable("insert into fixedgroup values ('Morning',15,'09:00','15:30',True,True)")
        DbTable("insert into variablegroup values ('Swing','5',True,False,'')")
        DbTable("insert into alertmaster values ('Infy High','INFY','LTP','GreaterEqual','1600','Groups','''Morning'',''Swing''','x','Pending')")
        DbTable("insert into alertmaster values ('Tcs High','TCS','LTP','GreaterEqual','4000','Groups','''Morning''','x','Pending')")
        DbTable("insert into alertmaster values ('Acc Low','ACC','LTP','GreaterEqual','900','Mobile','9000000001','x','Pending')")
        Dim f = Open(Of frmAlertManagement)()
        f.cmdsearch.PerformClick()
        ' In search mode the list filters as the name is typed: "High" matches two of the three
        ' alerts.
        f.Ctl("txtalert").Text = "High"
        Assert.Equal("2 Records", f.lblcount.Text)
        f.Ctl("txtalert").Text = ""
        f.rdogroups.Checked = True
        Check(f.chkgroup, "Morning", "Swing")
        ' Changing SelectedIndex applies the group filter. With Morning and Swing both ticked,
        ' only Infy High holds every ticked group, giving 1.
        f.chkgroup.SelectedIndex = 1
        Assert.Equal("1 Records", f.lblcount.Text)
        f.chkgroup.SetItemChecked(1, False)
        f.chkgroup.SelectedIndex = 0
        ' With only Morning ticked, both alerts that name Morning match, giving 2.
        Assert.Equal("2 Records", f.lblcount.Text)
        Click(f.cmdcancel)
        ' Cancel drops the filters and lists all three alerts.
        Assert.Equal("3 Records", f.lblcount.Text)
    End Sub
End Class
