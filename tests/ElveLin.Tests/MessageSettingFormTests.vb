''' <summary>
''' Drives the message-layout and single-row settings forms through their own controls, then checks
''' both the live preview text and the rows each save writes. Each test calls Market, opens a form
''' with Open, edits controls and presses buttons with Click, whose result is compared with the
''' message texts the form shows. The tables are then read back through DbTable or Row. Several
''' tests reopen the form to prove the saved row loads again. The previews fill in the quotes
''' present after Market: GOLD1 at 61000 with change -150, and NIFTY1 at 1234.5 with change 12.25.
''' Dispose closes the forms after each test.
''' </summary>
Public Class MessageSettingFormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit calls this after each test on its own instance, so no form is left open into the next
    ''' test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
    End Sub

    ''' <summary>
    ''' The values fill the query's parameters. Single throws unless the query returns exactly one
    ''' row, so each call also proves the row is unique.
    ''' </summary>
    Private Shared Function Row(ByVal sql As String, ParamArray values() As Object) As DataRow
        Return DbTable(sql, values).Rows.Cast(Of DataRow).Single()
    End Function

    ''' <summary>The preview's lines (the rich text box keeps line feeds only).</summary>
    Private Shared Function Lines(ByVal box As RichTextBox) As String()
        ' Stripping CR first makes CR LF and LF text split the same way. For example, "a" CR LF
        ' "b" becomes "a" LF "b", then {"a","b"}. Text ending in a line feed would leave an empty
        ' last element.
        Return box.Text.Replace(vbCr, "").Split(ControlChars.Lf)
    End Function

    <Fact>
    Public Sub SmsSettingsSaveTheDefaultLayoutThatTheFormShowsAgain()
        Market()
        Dim f = Open(Of ElveLin.frmSMSSettings)()
        ' The Default row of a new database: space between quotes, symbol, last trade and change.
        Assert.Equal("GOLD1LTP:61000Chg:-150 NIFTY1LTP:1234.5Chg:12.25 ", f.txtmessage.Text)
        ' Each edit rebuilds the preview. The next assert traces the result: the header comes
        ' first, then each script as symbol, LTP and High with Chg dropped, then the footer, one
        ' per line under New Line.
        f.txtheader.Text = "Rates"
        f.chkchange.Checked = False
        f.chkhigh.Checked = True
        f.txtfooter.Text = "-end"
        f.OptNewline.Checked = True
        Assert.Equal({"Rates", "GOLD1LTP:61000High:61200", "NIFTY1LTP:1234.5High:1240", "-end"}, Lines(f.txtmessage))
        ' Line feed is chosen after New Line, so the separator saved in the next step is vbLf
        ' itself rather than a word.
        f.rdlf.Checked = True
        ' Saving the Default layout updates its existing row, so Row below still finds exactly one
        ' Default row.
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        Dim r = Row("select * from smssetting where groupname='Default'")
        Assert.Equal(vbLf, r("optseperator"))
        Assert.Equal("Rates", r("header"))
        Assert.Equal("-end", r("footer"))
        Assert.False(CBool(r("chkchange")))
        Assert.True(CBool(r("chkhigh")))
        ' The form is disposed so the reopened one must load its state from the saved row, not
        ' from this instance.
        f.Dispose()

        ' Loading sets the line feed after New Line, whose handler would otherwise choose CR LF.
        f = Open(Of ElveLin.frmSMSSettings)()
        Assert.True(f.OptNewline.Checked)
        Assert.True(f.rdlf.Checked)
        Assert.True(f.chkhigh.Checked)
        Assert.Equal("Rates", f.txtheader.Text)
    End Sub

    <Fact>
    Public Sub GroupSmsSettingsAddEditAndDeleteAGroupsLayout()
        Market()
        Dim f = Open(Of ElveLin.frmGroupSMSSettings)()
        ' The Default layout exists, as the last assert shows, yet the count is 0, so this list
        ' shows only the other groups' rows.
        Assert.Equal("0 Records", f.lblcount.Text)
        Click(f.cmdnew)
        f.cmbgroup.Text = "Gold"
        f.OptSpace.Checked = True
        f.chkshort.Checked = True
        f.txtsn.Text = "S:"
        f.txtheader.Text = "G"
        ' The header "G" is followed by the Space separator. Each short name carries its "S:"
        ' label and is followed by a space as well, which leaves the trailing blank.
        Assert.Equal("G S:GOLD S:NIFTY ", f.txtmessage.Text)
        Click(f.cmdsave)
        Dim r = Row("select * from smssetting where groupname='Gold'")
        ' A Space separator is stored as the word "Space", while a line feed is stored as the
        ' character itself.
        Assert.Equal("Space", r("optseperator"))
        Assert.Equal("S:", r("txtshort"))
        Assert.Equal("1 Records", f.lblcount.Text)

        ' Clicking the group's row shows it; Edit and Save replace it.
        PickRow(f.dggroupsetting, 0)
        Assert.Equal("Gold", f.cmbgroup.Text)
        Assert.Equal("G", f.txtheader.Text)
        Assert.True(f.chkshort.Checked)
        Click(f.cmdedit)
        ' In edit mode the group box is disabled, so the group name that keys the row cannot
        ' change during an update.
        Assert.False(f.cmbgroup.Enabled)
        f.txtheader.Text = "Gold rates"
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        Assert.Equal("Gold rates", Row("select header from smssetting where groupname='Gold'")(0))

        ' The row is picked again because Delete acts on the grid's selected row.
        PickRow(f.dggroupsetting, 0)
        Assert.Equal({"Record Deleted"}, Click(f.cmddelete))
        Assert.Equal(0, DbTable("select * from smssetting where groupname='Gold'").Rows.Count)
        ' Deleting one group's row leaves the Default row in place.
        Assert.Equal(1, DbTable("select * from smssetting where groupname='Default'").Rows.Count)
    End Sub

    <Fact>
    Public Sub GroupwiseScriptTemplateFillsEachQuoteWithItsDecimals()
        Market()
        Dim f = Open(Of ElveLin.frmGroupwiseScriptSetting)()
        Assert.Equal("Default", f.cmbgroup.Items(0))
        Assert.Contains("Silver", f.cmbgroup.Items.Cast(Of String).ToList())
        Click(f.cmdnew)
        f.cmbgroup.Text = "Default"
        f.OptSpace.Checked = True
        f.txtheader.Text = "Rates"
        ' A template item's second part sets the decimals: -1 leaves the value as read, and 2
        ' formats it, so 61000 becomes 61000.00 and 1234.5 becomes 1234.50.
        f.txtformat.Text = "<shortname,-1> <lasttrade,2>"
        Assert.Equal("Rates GOLD 61000.00 NIFTY 1234.50 ", f.txtmessage.Text)
        ' The time goes after its label, as the senders send it.
        f.Ctl("txttime").Text = "Time:"
        f.Ctl("chktime").Checked = True
        Assert.Equal("Rates Time:" & Now.ToShortTimeString() & " GOLD 61000.00 NIFTY 1234.50 ", f.txtmessage.Text)
        f.Ctl("chktime").Checked = False
        ' The save's message is not checked here; the stored row is checked instead.
        Click(f.cmdsave)
        Dim r = Row("select * from groupscriptsetting where groupname='Default'")
        ' The template is stored as typed, not as the filled preview.
        Assert.Equal("<shortname,-1> <lasttrade,2>", r("messageformat"))
        Assert.Equal("Space", r("optseperator"))

        ' A template is required.
        Click(f.cmdnew)
        f.cmbgroup.Text = "Silver"
        ' After New the template box is empty, so the save refuses, and the next line proves
        ' nothing was written.
        Assert.Equal({"Please Enter MessageFormat."}, Click(f.cmdsave))
        Assert.Equal(0, DbTable("select * from groupscriptsetting where groupname='Silver'").Rows.Count)
    End Sub

    <Fact>
    Public Sub GroupwiseTextTemplateNamesAScriptAFieldAndItsDecimals()
        Market()
        Dim f = Open(Of ElveLin.frmGroupwiseTextSetting)()
        Click(f.cmdnew)
        ' A new entry starts with the line-feed separator chosen.
        Assert.True(f.rdlf.Checked)
        f.cmbgroup.Text = "Gold"
        ' Without a third part the value stays as read.
        f.txtsmstext.Text = "<nifty1,shortname,-1> <nifty1,lasttrade,2> <gold1,change,0> <gold1,lasttrade> at #time#"
        ' Each item is traced as script, field, decimals: NIFTY1's short name comes out as NIFTY;
        ' its last trade at 2 decimals as 1234.50; GOLD1's change at 0 as -150; GOLD1's last trade
        ' as 61000; #time# as the short time. The lower-case script names still match.
        Assert.Equal("NIFTY 1234.50 -150 61000 at " & Now.ToShortTimeString, f.txtmessage.Text)
        Click(f.cmdsave)
        Dim r = Row("select * from grouptextsetting where groupname='Gold'")
        Assert.Equal(vbLf, r("optseperator"))
        ' A successful save clears the template box for the next entry.
        Assert.Equal("", f.txtsmstext.Text)
        Assert.Contains("<gold1,change,0>", CStr(r("smstext")))
        ' Picking the row shows it again and closes its reader on the shared connection.
        PickRow(f.dggroupsetting, 0)
        Assert.Contains("<gold1,change,0>", f.txtsmstext.Text)
        Assert.True(ElveLin.MainModule.dr.IsClosed)
    End Sub

    <Fact>
    Public Sub GroupGatewayIsAddedOnceAndEdited()
        Market()
        Dim f = Open(Of ElveLin.frmGroupSettings)()
        Click(f.cmdadd)
        Ctl(f, "cmbgroup").Text = "Gold"
        ' The URL's <mobileno> and <message> markers are kept as typed in the saved row.
        Ctl(f, "txtURL").Text = "http://127.0.0.1:9/sms?to=<mobileno>&text=<message>"
        Ctl(f, "cmbmobformat").Text = "International"
        Ctl(f, "txtrequest").Text = "10"
        Ctl(f, "txtthreadcount").Text = "2"
        Ctl(f, "txtresponse").Text = "Sent"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        Dim r = Row("select * from gsettings where groupname='Gold'")
        Assert.Equal("International", r("mobileformat"))
        ' The request and thread counts are typed as text but read back as numbers.
        Assert.Equal(10, CInt(r("mobperrequest")))
        Assert.Equal(2, CInt(r("threadcount")))

        Click(f.cmdadd)
        Ctl(f, "cmbgroup").Text = "Gold"
        ' Adding a second row for a group that already has one is refused, and the table keeps its
        ' single row.
        Assert.Equal({"Record Already Exist."}, Click(f.cmdsave))
        Assert.Equal(1, DbTable("select * from gsettings").Rows.Count)

        PickRow(f.dggsettings, 0)
        ' Picking the grid row loads the stored number back into the text box as "10".
        Assert.Equal("10", Ctl(f, "txtrequest").Text)
        Click(f.cmdedit)
        Ctl(f, "txtresponse").Text = "Delivered"
        Ctl(f, "cmbmobformat").Text = "National"
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))
        r = Row("select * from gsettings where groupname='Gold'")
        Assert.Equal("Delivered", r("response"))
        Assert.Equal("National", r("mobileformat"))
    End Sub

    <Fact>
    Public Sub SingleRowSettingsAreSavedAndShownAgain()
        Market()
        Dim stop1 = Open(Of ElveLin.frmOdinStopSetting)()
        stop1.txtmobile.Text = "9000000009"
        Assert.Equal({"Record Saved"}, Click(stop1.cmdsave))
        ' Saving also sets MainModule.OdinStopNo, so the running program sees the number without
        ' rereading the table.
        Assert.Equal("9000000009", ElveLin.MainModule.OdinStopNo)
        Assert.Equal("9000000009", Open(Of ElveLin.frmOdinStopSetting)().txtmobile.Text)

        ' A group whose name holds another's is ticked alone when the form shows the row again.
        DbTable("insert into fixedgroup values ('Gold Plus',5,'09:00','17:00',True,True)")
        Dim post = Open(Of ElveLin.frmSMSPost)()
        Tick(post.chkgroup, "Gold Plus")
        Ctl(post, "txtURL").Text = "http://127.0.0.1:9/post"
        Ctl(post, "txtinterval").Text = "30"
        Assert.Equal({"Record Saved"}, Click(post.cmdsave))
        ' The chosen groups are stored as one string of quoted names, here just 'Gold Plus'.
        Assert.Equal("'Gold Plus'", Row("select groupname from postsetting")(0))
        post = Open(Of ElveLin.frmSMSPost)()
        ' Only the saved name comes back ticked after reloading.
        Assert.Equal({"Gold Plus"}, post.chkgroup.CheckedItems.Cast(Of String))
        Assert.Equal("30", Ctl(post, "txtinterval").Text)

        Dim excel = Open(Of ElveLin.frmExcelSetting)()
        excel.txtexcelpath.Text = "/tmp/live.xls"
        excel.txtsheet.Text = "Rates"
        excel.txtstartcell1.Text = "A2"
        excel.txtstopcell1.Text = "H9"
        excel.cmbcol1.Text = "scriptname"
        excel.cmbcol2.Text = "lasttrade"
        Assert.Equal({"Data Saved"}, Click(excel.cmdsave))
        excel = Open(Of ElveLin.frmExcelSetting)()
        ' The third column was left blank and reloads as an empty string.
        Assert.Equal({"/tmp/live.xls", "Rates", "A2", "H9", "scriptname", "lasttrade", ""},
                     {excel.txtexcelpath.Text, excel.txtsheet.Text, excel.txtstartcell1.Text, excel.txtstopcell1.Text, excel.cmbcol1.Text, excel.cmbcol2.Text, excel.cmbcol3.Text})

        Dim auto = Open(Of ElveLin.frmAutoReplySetting)()
        Ctl(auto, "txtactdays").Text = "7"
        auto.txtactivemes.Text = "Welcome"
        auto.txtexpiremes.Text = "Expired"
        Assert.Equal({"Record Saved"}, Click(auto.cmdsave))
        Assert.Equal(7, CInt(Row("select activationdays from autoreplysetting")(0)))
        auto = Open(Of ElveLin.frmAutoReplySetting)()
        Assert.Equal("7", Ctl(auto, "txtactdays").Text)
        Assert.Equal("Expired", auto.txtexpiremes.Text)

        ' A save that fails (no activation days) keeps the row saved before.
        Ctl(auto, "txtactdays").Text = ""
        ' Assert.Single returns the one message shown, which must not be the success text.
        Assert.NotEqual("Record Saved", Assert.Single(Click(auto.cmdsave)))
        ' The failed save leaves the earlier row untouched, still 7 days.
        Assert.Equal(7, CInt(Row("select activationdays from autoreplysetting")(0)))
    End Sub

    <Fact>
    Public Sub SmsCountShowsEachDaysCountOldestFirst()
        Market()
        ' The later day is inserted first, so the ascending order checked below comes from the
        ' form, not from insert order.
        DbTable("insert into smscount values (#02/03/2026#,12)")
        DbTable("insert into smscount values (#02/01/2026#,7)")
        Dim f = Open(Of ElveLin.frmSMSCount)()
        Assert.Equal("2 Records", f.lblcount.Text)
        Dim t = DirectCast(f.dgcount.DataSource, DataTable)
        ' The grid's table lists 7 before 12, oldest day first.
        Assert.Equal({7, 12}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("counter"))))
    End Sub

    <Fact>
    Public Sub UnresolvedListsTheScriptsThatTheTerminalsLinesDoNotName()
        Market()
        ' SILVER1 is added so that two scripts have a line in the terminal's copy. GOLD1, which
        ' has none, is the only one expected below.
        DbTable("insert into scriptmaster values ('SILVER1','SILVER','Commodity',True)")
        ' The terminal's copy: a header line, then one line a row, tab-separated, ending in a line
        ' break.
        ElveLin.MainModule.StrData = "Symbol" & vbTab & "Ser/Exp" & vbCrLf &
            "NIFTY" & vbTab & "NOV2026" & vbCrLf & "SILVER" & vbTab & "DEC2026" & vbCrLf
        Dim f = Open(Of ElveLin.frmUnResolved)()
        Assert.Equal({"GOLD1"}, f.lstScripts.Items.Cast(Of String))
    End Sub
End Class
