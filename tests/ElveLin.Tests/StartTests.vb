Public Class StartTests
    ''' <summary>
    ''' The program's own start: My.MyApplication's main form opens the licence Dialog of an
    ''' unregistered copy, and its Demo button opens the main window, which loads from a fresh
    ''' database without an error box.
    ''' </summary>
    <Fact>
    Public Sub StartReachesDialogAndDemoOpensMainWindow()
        LicenceTests.KeepingLicenceState(AddressOf StartOnFreshTrial)
    End Sub

    Private Sub StartOnFreshTrial()
        Axactivelock1884.AxActiveLock.SetStoredForTests(0, Now, Now)
        FreshDatabase()
        Dim app As New ElveLin.My.MyApplication
        Dim hidden = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        GetType(ElveLin.My.MyApplication).GetMethod("OnCreateMainForm", hidden).Invoke(app, Nothing)
        Dim splash = DirectCast(GetType(ElveLin.My.MyApplication).GetProperty("MainForm", hidden).GetValue(app), ElveLin.frmSplash)
        Dim seen = AnsweringDialogs(Sub()
                                        splash.Show()
                                        Pump()
                                        Assert.False(splash.Visible)
                                        Assert.False(ElveLin.MainModule.isRegisteredUser)
                                        Assert.True(ElveLin.MainModule.Dia.Visible)
                                        ElveLin.MainModule.Dia.cmddemo.PerformClick()
                                        Pump()
                                    End Sub)
        Try
            Assert.Empty(seen)
            Assert.True(ElveLin.MainModule.ObjMain.Visible)
            Assert.False(ElveLin.MainModule.Dia.Visible)
            Assert.Equal("0", ElveLin.MainModule.ObjMain.lblcounter.Text)
        Finally
            ElveLin.MainModule.ObjMain.Dispose()
            ElveLin.MainModule.Dia.Dispose()
            splash.Dispose()
        End Try
    End Sub
End Class
