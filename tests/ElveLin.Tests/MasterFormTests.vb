''' <summary>
''' Each master form's save, read back by what reads its table: WebScriptUpdate, FormulaUpdate,
''' frmExcelToSMS, the main window's preview and frmAssignCredit.
''' </summary>
Public Class MasterFormTests

    Private Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Return MasterCommand(sql, values).ExecuteScalar
    End Function

    ''' <summary>Raises a control's event (OnClick, OnLostFocus) as a user's action would.</summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal onEvent As String)
        GetType(Control).GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub ClickRow(ByVal grid As DataGrid, ByVal row As Integer)
        grid.CurrentRowIndex = row
        Raise(grid, "OnClick")
    End Sub

    ''' <summary>Runs a thread's loop until done, then sets the stop flag and waits for it to end.</summary>
    Private Shared Sub RunUntil(ByVal loopBody As Threading.ThreadStart, ByVal done As Func(Of Boolean), ByVal [stop] As Action)
        Dim t As New Threading.Thread(loopBody)
        t.Start()
        Dim sw = Stopwatch.StartNew()
        While Not done() AndAlso sw.ElapsedMilliseconds < 15000
            Threading.Thread.Sleep(100)
        End While
        [stop]()
        t.Join()
    End Sub

    <Fact>
    Public Sub WebItemTakesTheWebSettingAndWebScriptUpdateReadsIt()
        FreshDatabase()
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        listener.BeginGetContext(Sub(ar)
                                     Dim ctx = listener.EndGetContext(ar)
                                     Dim page = Text.Encoding.ASCII.GetBytes("<html>" & vbLf & "Gold: 1,234.50 INR" & vbLf & "</html>")
                                     ctx.Response.OutputStream.Write(page, 0, page.Length)
                                     ctx.Response.Close()
                                 End Sub, Nothing)
        ' What frmWebSetting leaves behind when its OK is clicked.
        modUrl = "http://127.0.0.1:" & port & "/"
        modLineno = "1"
        modStart = "7"
        modLength = "8"
        Dim f As New frmItem
        f.Show()
        f.cmdadd.PerformClick()
        f.txtscript.Text = "GOLD"
        Assert.Equal(modUrl, f.txturl.Text)
        Assert.Equal({"Record Saved"}, AnsweringDialogs(Sub() f.cmdsave.PerformClick()))
        f.Close()

        gWebDelay = 1
        gflag4 = False
        RunUntil(AddressOf New WebScriptUpdate().extract_webrate, Function() CSng(Scalar("select lasttrade from scriptinfo where scriptname='GOLD'")) <> 0, Sub() gflag4 = True)
        listener.Stop()
        Assert.Equal(1234.5F, CSng(Scalar("select lasttrade from scriptinfo where scriptname='GOLD'")))
    End Sub

    <Fact>
    Public Sub DeletingAWebItemClearsItFromClientsGroupsAndScriptinfo()
        FreshDatabase()
        RunSql("insert into itemmaster (scriptname,weburl,lineno,startpos,wordlength,active) values ('GOLD','http://127.0.0.1/',1,1,4,True)")
        AddScriptInfo("GOLD")
        RunSql("insert into clientscript (clientname,mobileno,scriptname,active) values ('Ann','999','GOLD',True)")
        RunSql("insert into groupscript (groupname,scriptname,active) values ('G1','GOLD',True)")
        Dim f As New frmItem
        f.Show()
        ClickRow(f.dgitem, 0)
        Assert.Equal("GOLD", f.txtscript.Text)
        AnsweringDialogs(Sub() f.cmddelete.PerformClick())
        f.Close()
        For Each table In {"itemmaster", "clientscript", "groupscript", "scriptinfo"}
            Assert.False(RowExists("select * from " & table & " where scriptname='GOLD'"), table)
        Next
    End Sub

    <Fact>
    Public Sub FormulaItemIsEvaluatedByFormulaUpdate()
        FreshDatabase()
        AddScriptInfo("NIFTY")
        RunSql("update scriptinfo set lasttrade=62.5 where scriptname='NIFTY'")
        Dim f As New frmFormulaItem
        f.Show()
        f.cmdadd.PerformClick()
        f.txtscript.Text = "DOUBLE"
        f.txtformula.Text = "NIFTY * 2"
        f.txtformat.Text = "0.00"
        AnsweringDialogs(Sub() f.cmdsave.PerformClick())
        f.Close()

        gFDelay = 1
        gflag5 = False
        RunUntil(AddressOf New FormulaUpdate().Evaluate_Formula, Function() CSng(Scalar("select lasttrade from scriptinfo where scriptname='DOUBLE'")) <> 0, Sub() gflag5 = True)
        Assert.Equal(125.0F, CSng(Scalar("select lasttrade from scriptinfo where scriptname='DOUBLE'")))
    End Sub

    ''' <summary>Add, then a grid click and Edit that changes the text, which the update's where clause must find.</summary>
    <Fact>
    Public Sub EditedTemplateIsWhatExcelToSMSAppends()
        FreshDatabase()
        Dim f As New frmTemplate
        f.Show()
        f.cmdadd.PerformClick()
        f.txtname.Text = "Greeting"
        f.txttext.Text = "Hello"
        AnsweringDialogs(Sub() f.cmdsave.PerformClick())
        ClickRow(f.dgtemplate, 0)
        f.cmdedit.PerformClick()
        f.txttext.Text = "Good morning"
        Assert.Equal({"Record Updated"}, AnsweringDialogs(Sub() f.cmdsave.PerformClick()))
        f.Close()

        Dim x As New frmExcelToSMS
        x.Show()
        Assert.Equal({"Greeting"}, x.cmbtemplate.Items.Cast(Of Object).Select(Function(o) o.ToString))
        x.cmbtemplate.Text = "Greeting"
        Raise(x.cmbtemplate, "OnLostFocus")
        Assert.Equal("Good morning", x.txtmessage.Text)
        x.Close()
    End Sub

    <Fact>
    Public Sub ClientScriptsShowInTheMainWindowsPreviewInTheirOrder()
        FreshDatabase()
        RunSql("insert into clientmaster (clientname,city,mobileno,accountid,clienttype,startdate,enddate,smscredit,active) values ('Ann','','999','','According To Credit','','',5,True)")
        For Each s In {"ALPHA", "BETA"}
            RunSql("insert into scriptmaster (scriptname,shortname,active) values (?,?,True)", s, s)
            AddScriptInfo(s)
        Next
        Dim f As New frmClientScript
        f.Show()
        f.cmdnew.PerformClick()
        f.cmbclient.SelectedItem = "Ann"
        f.cmdaddall.PerformClick()
        f.lstto.SelectedIndex = 1
        f.cmdup.PerformClick()
        AnsweringDialogs(Sub() f.cmdsave.PerformClick())
        f.Close()
        Assert.Equal("999", Scalar("select mobileno from clientscript where scriptname='BETA'"))

        Dim m As New frmMain
        m.Show()
        m.cmbclient.Text = "Ann"
        Dim preview = m.txtmessage.Text
        Assert.True(preview.IndexOf("BETA") >= 0 AndAlso preview.IndexOf("BETA") < preview.IndexOf("ALPHA"), preview)
    End Sub

    <Fact>
    Public Sub AutoReplyClientIsCreditedByAssignCredit()
        FreshDatabase()
        Dim f As New frmClientAutoReply
        f.Show()
        f.cmdadd.PerformClick()
        f.txtcliname.Text = "Bob"
        f.txtmobileno.Text = "555"
        f.cmbclitype.Text = "According To Credit"
        f.txtsmscredit.Text = "5"
        AnsweringDialogs(Sub() f.cmdsave.PerformClick())
        ' Edit finds the row by the number it had, so the number itself can change.
        ClickRow(f.dgclient, 0)
        f.cmdedit.PerformClick()
        f.txtmobileno.Text = "556"
        AnsweringDialogs(Sub() f.cmdsave.PerformClick())
        f.Close()

        Dim a As New frmAssignCredit
        a.Show()
        a.txtSMSCredit.Text = "50"
        AnsweringDialogs(Sub() a.btnSave.PerformClick())
        a.Close()
        Assert.Equal(50, CInt(Scalar("select smscredit from ClientMasterAutoReply where clientname='Bob' and mobileno='556'")))
        Assert.Equal(1, CInt(Scalar("select count(*) from ClientMasterAutoReply")))
    End Sub
End Class
