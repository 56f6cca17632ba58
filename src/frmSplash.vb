''' <summary>
''' The program's main form: it opens the licence Dialog, or the main window for a registered copy,
''' and then stays hidden. Every exit goes through Application.Exit.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lock As New Axactivelock1884.AxActiveLock
        isRegisteredUser = lock.RegisteredUser
        If isRegisteredUser Then
            ObjMain = New frmMain
            ObjMain.Show()
        Else
            Dia = New Dialog
            Dia.Show()
        End If
    End Sub

    Private Sub frmSplash_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Hide()
    End Sub
End Class
