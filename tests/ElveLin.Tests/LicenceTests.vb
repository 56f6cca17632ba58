''' <summary>
''' Drives the licence and registration flow through the program's own forms, starting it as the
''' splash does and reading labels and button states on the forms that open. Every start counts a
''' trial use in the stored state, so each test that starts the program runs inside
''' KeepingLicenceState, which writes that state back afterwards. The stored uses, first-run date
''' and last-run time are planted with SetStoredForTests before a start. Forms are closed in Finally
''' blocks so that a failed assertion does not leave windows open for the next test.
''' </summary>
Public Class LicenceTests

    ''' <summary>
    ''' Runs action and then puts back the stored trial state as it was: every start of the program
    ''' (a new Dialog) counts a use in the store that the program itself reads.
    ''' </summary>
    Public Shared Sub KeepingLicenceState(ByVal action As Action)
        ' Read before the action so that the Finally below can write it back even when an
        ' assertion throws; without this each run would use up the stored trial count.
        Dim kept As String = Axactivelock1884.AxActiveLock.StoredStateForTests
        Try
            action()
        Finally
            Axactivelock1884.AxActiveLock.StoredStateForTests = kept
        End Try
    End Sub

    ''' <summary>Starts the program as My.Application does (the splash opens the demo Dialog).</summary>
    Private Shared Function Start() As List(Of String)
        ' Showing the splash is what opens the licence dialog; wrapping it in AnsweringDialogs
        ' answers any message box it raises, and the texts it collects are returned for checks
        ' such as the clock-backwards warning.
        Return AnsweringDialogs(Sub()
                                    Dim splash As New frmSplash
                                    splash.Show()
                                End Sub)
    End Function

    <Fact>
    Public Sub EachStartCountsOneUse()
        KeepingLicenceState(Sub()
                                ' Four uses stored, first run two days ago and last run an hour
                                ' ago: this start is use 5, and the days are counted from the
                                ' first-run date, so 2 of 15.
                                Axactivelock1884.AxActiveLock.SetStoredForTests(4, Now.AddDays(-2), Now.AddHours(-1))
                                Try
                                    Start()
                                    Assert.Equal("Use 5 of 50.", Dia.lblusedtimes.Text)
                                    Assert.Equal("Used Days 2 of 15.", Dia.lbluseddays.Text)
                                    Assert.True(Dia.cmddemo.Enabled)
                                    CloseForms()
                                    ' A second start after closing the forms counts again, 5
                                    ' becoming 6, so the count lives in the stored state and not
                                    ' in the dialog.
                                    Start()
                                    Assert.Equal("Use 6 of 50.", Dia.lblusedtimes.Text)
                                Finally
                                    CloseForms()
                                End Try
                            End Sub)
    End Sub

    ''' <summary>
    ''' Stored uses and days before this start, and the hours from now to the last run stored:
    ''' the fiftieth use and day 15 still start the demo; the 51st use, day 16 and a last run
    ''' later than now (the clock set back, on this start and the next) do not.
    ''' </summary>
    <Theory>
    <InlineData(49, 1, -1, True)>
    <InlineData(50, 1, -1, False)>
    <InlineData(3, 15, -1, True)>
    <InlineData(3, 16, -1, False)>
    <InlineData(3, 1, 2, False)>
    Public Sub DemoStopsPastTheTrial(ByVal uses As Integer, ByVal days As Integer, ByVal lastRunHours As Integer, ByVal demo As Boolean)
        KeepingLicenceState(Sub()
                                ' Days go back from now to set the first run, while lastRunHours
                                ' is added to now, so the positive case places the last run two
                                ' hours ahead, as a clock set back would.
                                Axactivelock1884.AxActiveLock.SetStoredForTests(uses, Now.AddDays(-days), Now.AddHours(lastRunHours))
                                Try
                                    Dim seen = Start()
                                    Assert.Equal(demo, Dia.cmddemo.Enabled)
                                    ' Registering stays possible in every case, so a user past the
                                    ' trial can still enter a key.
                                    Assert.True(Dia.cmdregister.Enabled)
                                    ' Only the clock-back case warns, and the demo must stay
                                    ' refused on the following start too, so the program is
                                    ' started a second time.
                                    If lastRunHours > 0 Then
                                        Assert.Contains(seen, Function(s) s.Contains("clock backwards"))
                                        CloseForms()
                                        Start()
                                        Assert.False(Dia.cmddemo.Enabled)
                                    End If
                                Finally
                                    CloseForms()
                                End Try
                            End Sub)
    End Sub

    <Fact>
    Public Sub KeyIsRefusedAndDialogComesBack()
        KeepingLicenceState(Sub()
                                Try
                                    FreshDatabase()
                                    ' Starts with no main window, so the first refusal is checked
                                    ' against the licence dialog alone.
                                    ObjMain = Nothing
                                    Start()
                                    Dia.cmdregister.PerformClick()
                                    Assert.False(Dia.Visible)
                                    ' A well-formed but wrong key: the refusal must leave
                                    ' isRegisteredUser false, dispose the key form and show the
                                    ' licence dialog again.
                                    Dia1.txtkey.Text = "ABCD-EFGH-1234-5678"
                                    Dim seen = AnsweringDialogs(Sub() Dia1.cmdregister.PerformClick())
                                    Assert.Contains(seen, Function(s) s.Contains("refused"))
                                    Assert.False(isRegisteredUser)
                                    Assert.True(Dia1.IsDisposed)
                                    Assert.True(Dia.Visible)
                                    ' From the main window's menu it is the main window that comes back.
                                    AnsweringDialogs(Sub() Dia.cmddemo.PerformClick())
                                    ObjMain.mnuregister.PerformClick()
                                    Assert.False(ObjMain.Visible)
                                    Dia1.txtkey.Text = "ABCD-EFGH-1234-5678"
                                    AnsweringDialogs(Sub() Dia1.cmdregister.PerformClick())
                                    Assert.False(isRegisteredUser)
                                    Assert.True(ObjMain.Visible)
                                    Assert.False(Dia.Visible)
                                    CloseForms()
                                    ' Restarting shows that the refused key was not kept as a
                                    ' registration.
                                    Start()
                                    Assert.False(isRegisteredUser)
                                Finally
                                    CloseForms()
                                    ObjMain = Nothing
                                End Try
                            End Sub)
    End Sub

    <Fact>
    Public Sub UnregisterClearsRegistrationAndMainComesBack()
        FreshDatabase()
        ' Starts registered so that unregistering has something to clear; the main window is built
        ' inside AnsweringDialogs to answer any message box its showing raises.
        isRegisteredUser = True
        Try
            AnsweringDialogs(Sub()
                                 ObjMain = New frmMain
                                 ObjMain.Show()
                             End Sub)
            ' Yes answers the confirmation; the main window hides while the unregister form is up
            ' and comes back once its OK is clicked.
            AnsweringDialogs(Sub() ObjMain.mnuunregister.PerformClick(), DialogResult.Yes)
            Assert.False(ObjMain.Visible)
            Dia2.cmdok.PerformClick()
            Assert.False(isRegisteredUser)
            Assert.True(ObjMain.Visible)
        Finally
            CloseForms()
            ObjMain = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTitleAndCloses()
        ' The about box is opened directly, without a start, so no trial use is counted.
        Dim about As New frmAboutUs1
        about.Show()
        Assert.Equal("ElveLin", about.lbltitle.Text)
        about.cmdclose.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub
End Class
