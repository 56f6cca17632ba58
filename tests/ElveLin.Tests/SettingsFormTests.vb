Public Class SettingsFormTests

    Private Shared Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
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
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = DirectCast(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Try
            Dim gateway = "http://127.0.0.1:" & port & "/send?to=<mobileno>&text=<message>"
            Dim f As New frmSettings
            f.Show()
            Assert.False(f.txtURL.Enabled)
            f.cmdedit.PerformClick()
            f.chkinternet.Checked = True
            f.txtURL.Text = gateway
            f.cmbmobformat.Text = "International"
            f.txtrequest.Text = "5"
            f.txtthreadcount.Text = "3"
            f.txtresponse.Text = "Submitted"
            Assert.Equal({"Record Updated"}, AnsweringDialogs(Sub() f.cmdsave.PerformClick()))
            Assert.Equal(gateway, URL)

            ThruInternet = False : URL = "" : MobileFormat = "" : MobileRequest = 0 : ThreadCount = 0 : ResponseAnswer = ""
            LoadMainWindow()
            Assert.True(ThruInternet)
            Assert.Equal({gateway, "International", "5", "3", "Submitted"}, {URL, MobileFormat, CStr(MobileRequest), CStr(ThreadCount), ResponseAnswer})

            Dim asked As String = Nothing
            Dim serve = Threading.Tasks.Task.Run(Sub()
                                                     Dim c = listener.GetContext()
                                                     asked = c.Request.QueryString("to")
                                                     Dim reply = Text.Encoding.ASCII.GetBytes("Message Submitted")
                                                     c.Response.OutputStream.Write(reply, 0, reply.Length)
                                                     c.Response.Close()
                                                 End Sub)
            globaltext = ""
            MakeWebRequest("919800000001", "hi")
            Assert.True(serve.Wait(5000))
            Assert.Equal("919800000001", asked)
            Assert.Equal("", globaltext)
        Finally
            listener.Close()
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
