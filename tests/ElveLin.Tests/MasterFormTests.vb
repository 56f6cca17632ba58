''' <summary>
''' Each master form's save, read back by what reads its table: WebScriptUpdate, FormulaUpdate,
''' frmExcelToSMS, the main window's preview and frmAssignCredit.
''' </summary>
Public Class MasterFormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts on an empty database, so rows from one test cannot reach the reader checked
    ''' in another.
    ''' </summary>
    Public Sub New()
        FreshDatabase()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes every form a test opened, also when an assertion failed.
        CloseForms()
    End Sub

    ''' <summary>Runs a feed's loop on its own thread until done, then sets its stop flag and waits for its end.</summary>
    Private Shared Sub RunUntil(ByVal feed As Threading.ThreadStart, ByVal done As Func(Of Boolean), ByVal [stop] As Action)
        ' The feed loops until its flag is set, so it runs on its own thread while this one polls
        ' every 100 ms, giving it up to 15 seconds to write a result.
        Dim t As New Threading.Thread(feed)
        t.Start()
        Dim sw = Stopwatch.StartNew()
        While Not done() AndAlso sw.ElapsedMilliseconds < 15000
            Threading.Thread.Sleep(100)
        End While
        ' The stop flag is set whether or not done turned true, and the 5 second Join fails the
        ' test if the loop never notices it.
        [stop]()
        Assert.True(t.Join(5000))
    End Sub

    Private Shared Function LastTrade(ByVal script As String) As Double
        ' Reads the first matching row, so the script must already have a scriptinfo row; callers
        ' compare with 0 to tell that a feed has written.
        Return CDbl(DbTable("select lasttrade from scriptinfo where scriptname=?", script).Rows(0)(0))
    End Function

    <Fact>
    Public Sub WebItemTakesTheWebSettingAndWebScriptUpdateReadsIt()
        Dim root = "", folder = ""
        Dim s = StartStandIn(root, folder)
        Try
            IO.File.WriteAllText(IO.Path.Combine(folder, "gold.html"), "<html>" & vbLf & "Gold: 1,234.50 INR" & vbLf & "</html>" & vbLf)
            ' What Web Items Setting's OK leaves behind.
            MainModule.modUrl = root & "/gold.html"
            MainModule.modLineno = "1"
            MainModule.modStart = "7"
            MainModule.modLength = "8"
            Dim f = Open(Of frmItem)()
            Click(f.cmdadd)
            ' Add copies the module values into the form, which is how the web setting reaches a
            ' saved item.
            Assert.Equal({root & "/gold.html", "1", "7", "8"}, {f.txturl.Text, f.txtline.Text, f.txtstart.Text, f.txtlength.Text})
            f.txtscript.Text = "GOLD"
            Assert.Equal({"Record Saved"}, Click(f.cmdsave))

            ' One second between reads, and the flag cleared so the loop runs; the comma is
            ' dropped when the text is read as 1234.5.
            MainModule.gWebDelay = 1
            MainModule.gflag4 = False
            RunUntil(AddressOf New WebScriptUpdate().extract_webrate, Function() LastTrade("GOLD") <> 0, Sub() MainModule.gflag4 = True)
            Assert.Equal(1234.5, LastTrade("GOLD"))
        Finally
            s.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub DeletingAWebItemClearsItFromClientsGroupsAndScriptinfo()
        ' The item is planted in all four tables so that a single delete can be checked to remove
        ' it from each.
        DbTable("insert into itemmaster (scriptname,weburl,lineno,startpos,wordlength,active) values ('GOLD','http://127.0.0.1/',1,1,4,True)")
        DbTable("insert into scriptinfo values ('GOLD','',5,0,'',0,0,0,0,0)")
        DbTable("insert into clientscript values ('Ann','999','GOLD',True)")
        DbTable("insert into groupscript values ('G1','GOLD',True)")
        Dim f = Open(Of frmItem)()
        PickRow(f.dgitem, 0)
        Assert.Equal("GOLD", f.txtscript.Text)
        Assert.Equal({"Record Deleted"}, Click(f.cmddelete))
        For Each table In {"itemmaster", "clientscript", "groupscript", "scriptinfo"}
            Assert.Empty(Column("select scriptname from " & table))
        Next
    End Sub

    <Fact>
    Public Sub FormulaItemIsEvaluatedByFormulaUpdate()
        ' NIFTY at 62.5, so the formula NIFTY * 2 gives 125, stored as the lasttrade of the new
        ' script DOUBLE.
        DbTable("insert into scriptinfo values ('NIFTY','',62.5,0,'',0,0,0,0,0)")
        Dim f = Open(Of frmFormulaItem)()
        Click(f.cmdadd)
        f.txtscript.Text = "DOUBLE"
        f.txtformula.Text = "NIFTY * 2"
        f.txtformat.Text = "0.00"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))

        MainModule.gFDelay = 1
        MainModule.gflag5 = False
        RunUntil(AddressOf New FormulaUpdate().Evaluate_Formula, Function() LastTrade("DOUBLE") <> 0, Sub() MainModule.gflag5 = True)
        Assert.Equal(125.0, LastTrade("DOUBLE"))
    End Sub

    ''' <summary>Add, then a picked row's Edit, whose update must find its row by the name.</summary>
    <Fact>
    Public Sub EditedTemplateIsWhatExcelToSMSAppends()
        Dim f = Open(Of frmTemplate)()
        Click(f.cmdadd)
        f.txtname.Text = "Greeting"
        f.txttext.Text = "Hello"
        Click(f.cmdsave)
        ' The saved template is picked back and edited; its update must match the row by name,
        ' which the changed text then proves.
        PickRow(f.dgtemplate, 0)
        Click(f.cmdedit)
        f.txttext.Text = "Good morning"
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))

        Dim x = Open(Of frmExcelToSMS)()
        Assert.Equal({"Greeting"}, x.cmbtemplate.Items.Cast(Of Object).Select(Function(o) o.ToString))
        x.cmbtemplate.Text = "Greeting"
        ' The template's text is loaded when the combo loses focus, so the event is raised by
        ' hand.
        Raise(x.cmbtemplate, "LostFocus")
        Assert.Equal("Good morning", x.txtmessage.Text)
    End Sub

    <Fact>
    Public Sub ClientScriptsShowInTheMainWindowsPreviewInTheirOrder()
        AddClient("Ann", "999")
        For Each s In {"ALPHA", "BETA"}
            DbTable("insert into scriptmaster values (?,'','',True)", s)
            DbTable("insert into scriptinfo values (?,'',1,0,'',0,0,0,0,0)", s)
        Next
        Dim f = Open(Of frmClientScript)()
        Click(f.cmdnew)
        f.cmbclient.SelectedItem = "Ann"
        Click(f.cmdaddall)
        ' Add all lists ALPHA then BETA; selecting index 1 and moving it up puts BETA first, the
        ' order the preview must keep.
        f.lstto.SelectedIndex = 1
        Click(f.cmdup)
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        ' Each saved script row carries the client's mobile number, 999 here.
        Assert.Equal({"999", "999"}, Column("select mobileno from clientscript"))

        Dim m = Open(Of frmMain)()
        m.cmbclient.Text = "Ann"
        Dim preview = m.txtmessage.Text
        Assert.True(preview.IndexOf("BETA") >= 0 AndAlso preview.IndexOf("BETA") < preview.IndexOf("ALPHA"), preview)
    End Sub

    <Fact>
    Public Sub AutoReplyClientIsCreditedByAssignCredit()
        Dim f = Open(Of frmClientAutoReply)()
        Click(f.cmdadd)
        f.txtcliname.Text = "Bob"
        f.txtmobileno.Text = "555"
        f.cmbclitype.Text = "According To Credit"
        ' A credit client starting with 5 credits, which AssignCredit later replaces.
        f.txtsmscredit.Text = "5"
        Assert.Equal({"Record Saved"}, Click(f.cmdsave))
        ' Edit finds the row by the number it had, so the number itself can change.
        PickRow(f.dgclient, 0)
        Click(f.cmdedit)
        f.txtmobileno.Text = "556"
        Assert.Equal({"Record Updated"}, Click(f.cmdsave))

        Dim a = Open(Of frmAssignCredit)()
        a.txtSMSCredit.Text = "50"
        ' Save sets the typed credit on the client, here Bob's 5 becoming 50 under the edited
        ' number 556.
        Click(a.btnSave)
        Assert.Equal({"Bob|556|50"}, DbTable("select * from ClientMasterAutoReply").Rows.Cast(Of DataRow).Select(Function(r) r("clientname") & "|" & r("mobileno") & "|" & r("smscredit")))
    End Sub
End Class
