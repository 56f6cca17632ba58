''' <summary>
''' Gates entry to the main form on trial limits read from the licensing control. On load, any of
''' these disables the demo button: a last-run date later than the current clock, more than 50 uses,
''' or more than 15 used days. The labels show current use. The demo and register buttons open
''' frmMain or Dialog1 and hide this form; cancel, or a successful registration event, ends the
''' application.
''' </summary>
Public Class Dialog

    Private Sub Dialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If AxActiveLock1.LastRunDate > Now Then
            MsgBox("Brasatix SMS Manager Demo has detected that you've changed the clock backwards!")
            cmddemo.Enabled = False
        End If

        ' A counter of exactly 50 leaves the demo enabled; only 51 or more disables it.
        If AxActiveLock1.Counter > 50 Then
            cmddemo.Enabled = False
        End If
        lblusedtimes.Text = "Use " & AxActiveLock1.Counter & " of 50."
        If AxActiveLock1.UsedDays > 15 Then
            cmddemo.Enabled = False
        End If
        lbluseddays.Text = "Used Days " & AxActiveLock1.UsedDays & " of 15."
    End Sub
    Private Sub cmddemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddemo.Click
        ObjMain = New frmMain
        ObjMain.Show()
        Me.Hide()
    End Sub
    Private Sub cmdregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdregister.Click
        Dia1 = New Dialog1
        Dia1.Show()
        Me.Hide()
    End Sub
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Application.Exit()
    End Sub

    Private Sub AxActiveLock1_Registration(ByVal sender As System.Object, ByVal e As Axactivelock1884.__ActiveLock_RegistrationEvent) Handles AxActiveLock1.Registration
        If e.wasSuccessful = True Then
            MsgBox("Thank you for registering. Please restart now.", MsgBoxStyle.Information, "Thank You!")
            Application.Exit()
        End If
    End Sub
End Class
