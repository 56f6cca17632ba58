Public Class frmSelectOdin
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmSelectOdin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Diet is checked in the designer, so it stays the choice unless Client is stored.
        rbclient.Checked = (Application.CommonAppDataRegistry.GetValue("Odin") = "Client")
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' The stored name is what frmMain_Load reads on the next start; W_PARA is set here as
        ' frmMain_Load sets it, so the choice applies without a restart.
        If rbdiet.Checked Then
            Application.CommonAppDataRegistry.SetValue("Odin", "Diet")
            W_PARA = 33259
        Else
            Application.CommonAppDataRegistry.SetValue("Odin", "Client")
            W_PARA = 33442
        End If
        Me.Close()
    End Sub
End Class
