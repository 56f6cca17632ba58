Public Class SettingsFormTests

    Private Shared Sub CloseAll()
        CloseForms()
        ObjMain = Nothing
    End Sub

    Private Shared Sub LoadMainWindow()
        AnsweringDialogs(Sub()
                             ObjMain = New frmMain
                             ObjMain.Show()
                         End Sub)
    End Sub

    ''' <summary>
    ''' The gateway settings saved by frmSettings reach the senders at once, are what the main
    ''' window's load reads on a later start, and the HTTP sender calls that URL and takes the
    ''' reply as success.
    ''' </summary>
    <Fact>
    Public Sub GatewaySettingsSavedAreUsedByLoadAndSender()
        FreshDatabase()
        Dim root As String = Nothing, folder As String = Nothing
        Dim standIn = StartStandIn(root, folder)
        Try
            Dim gateway = root & "/sms?to=<mobileno>&text=<message>"
            Dim f As New frmSettings
            f.Show()
            Assert.False(f.txtURL.Enabled)
            f.cmdedit.PerformClick()
            f.chkinternet.Checked = True
            f.txtURL.Text = gateway
            f.cmbmobformat.Text = "International"
            f.txtrequest.Text = "5"
            f.txtthreadcount.Text = "3"
            f.txtresponse.Text = "Sent"
            Assert.Equal({"Record Updated"}, AnsweringDialogs(Sub() f.cmdsave.PerformClick()))
            Assert.Equal(gateway, URL)

            ThruInternet = False : URL = "" : MobileFormat = "" : MobileRequest = 0 : ThreadCount = 0 : ResponseAnswer = ""
            LoadMainWindow()
            Assert.True(ThruInternet)
            Assert.Equal({gateway, "International", "5", "3", "Sent"}, {URL, MobileFormat, CStr(MobileRequest), CStr(ThreadCount), ResponseAnswer})

            globaltext = ""
            MakeWebRequest("919800000001", "hi")
            Assert.StartsWith("919800000001" & vbTab, IO.File.ReadAllText(IO.Path.Combine(folder, "sms.log")))
            Assert.Equal("", globaltext)
        Finally
            standIn.Stop()
            CloseAll()
        End Try
    End Sub

    ''' <summary>
    ''' The terminal kind chosen in frmSelectOdin sets W_PARA, is stored, shows when the form opens
    ''' again, and is what the main window's load takes on a later start without asking.
    ''' </summary>
    <Fact>
    Public Sub TerminalKindChosenIsStoredAndSetsWPara()
        FreshDatabase()
        Dim reg = Application.CommonAppDataRegistry
        Dim kept = reg.GetValue("Odin")
        Try
            Dim f As New frmSelectOdin
            f.Show()
            f.rbclient.Checked = True
            f.cmdsave.PerformClick()
            Assert.Equal(33442, W_PARA)
            Assert.Equal("Client", reg.GetValue("Odin"))
            Assert.False(f.Visible)

            f = New frmSelectOdin
            f.Show()
            Assert.True(f.rbclient.Checked)
            f.rbdiet.Checked = True
            f.cmdsave.PerformClick()
            Assert.Equal(33259, W_PARA)

            W_PARA = 0
            SelOdin = Nothing
            LoadMainWindow()
            Assert.Equal(33259, W_PARA)
            Assert.Null(SelOdin)
        Finally
            If kept Is Nothing Then reg.DeleteValue("Odin", False) Else reg.SetValue("Odin", kept)
            CloseAll()
        End Try
    End Sub
End Class
