''' <summary>
''' Shows and saves the HttpPort value under the application's common app-data registry key; the
''' port text is written exactly as typed, and the form reads it back on each load.
''' </summary>
Public Class frmHttpSettings
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmHttpSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtport.Text = Application.CommonAppDataRegistry.GetValue("HttpPort")
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Application.CommonAppDataRegistry.SetValue("HttpPort", txtport.Text)
        MsgBox("Record Saved", , "Save")
    End Sub
End Class
