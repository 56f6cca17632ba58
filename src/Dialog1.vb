''' <summary>
''' Takes a registration key and asks the licence control to register it. The window that opened
''' this dialog (the demo Dialog or the main window) hid itself and comes back when it closes.
''' </summary>
Public Class Dialog1

    ' Made with New, not by the designer, so that opening this dialog counts no use of the trial.
    Private WithEvents AxActiveLock1 As New Axactivelock1884.AxActiveLock
    Private Opener As Form

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both callers show this dialog before hiding themselves, so the opener is still visible.
        If ObjMain IsNot Nothing AndAlso ObjMain.Visible Then
            Opener = ObjMain
        Else
            Opener = Dia
        End If
    End Sub

    Private Sub cmdregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdregister.Click
        AxActiveLock1.Register(txtkey.Text)
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Me.Close()
    End Sub

    Private Sub AxActiveLock1_Registration(ByVal sender As System.Object, ByVal e As Axactivelock1884.__ActiveLock_RegistrationEvent) Handles AxActiveLock1.Registration
        If e.wasSuccessful = True Then
            MsgBox("Thank you for registering. Please restart now.", MsgBoxStyle.Information, "Thank You!")
            Application.Exit()
        Else
            MsgBox("The licence server refused this registration key.", MsgBoxStyle.Exclamation, "Not Registered")
            Me.Close()
        End If
    End Sub

    Private Sub Dialog1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Opener IsNot Nothing AndAlso Not Opener.IsDisposed Then Opener.Show()
    End Sub
End Class
