''' <summary>
''' Clears the registration and brings back the main window, which hid itself when it opened this.
''' </summary>
Public Class Dialog2

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        isRegisteredUser = False
    End Sub

    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click
        Me.Close()
    End Sub

    Private Sub Dialog2_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If ObjMain IsNot Nothing AndAlso Not ObjMain.IsDisposed Then ObjMain.Show()
    End Sub
End Class
