''' <summary>The About box: the program's title and a Close button.</summary>
Public Class frmAboutUs1

    Private Sub frmAboutUs1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbltitle.Text = My.Application.Info.Title
        Me.Text = "About " & My.Application.Info.Title
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
End Class
