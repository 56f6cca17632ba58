''' <summary>
''' The message templates in template that frmExcelToSMS offers: a name and the text it appends to
''' the message.
''' </summary>
Public Class frmTemplate
    Dim context As String

    Sub Entering(ByVal enable As Boolean)
        EnableEntry(enable, New Control() {txtname, txttext, cmdsave, cmdcancel}, New Control() {cmdadd, cmdedit, cmddelete})
    End Sub

    Sub ClearText()
        txtname.Clear()
        txttext.Clear()
    End Sub

    Private Sub ShowGrid()
        ShowRows("select templatename,templatetext from template order by templatename", dgtemplate, lblcount)
    End Sub

    Private Sub frmTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowGrid()
        Entering(False)
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        Entering(True)
        ClearText()
        txtname.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If txtname.Text <> "" Then
            context = "Edit"
            Entering(True)
            ' The name is the key of the update and stays as it is.
            txtname.Enabled = False
            txttext.Focus()
        End If
    End Sub

    Private Sub dgtemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgtemplate.Click
        If Not cmdsave.Enabled Then
            Dim pos As Integer = dgtemplate.CurrentRowIndex
            txtname.Text = dgtemplate(pos, 0)
            txttext.Text = dgtemplate(pos, 1).ToString
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            RunSql("delete from template where templatename=? ", txtname.Text)
            MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtname.Text <> "" Then
                SaveRecord(context = "Add", "template", New String() {"templatename", "templatetext"}, New Object() {txtname.Text, txttext.Text})
            End If
            ClearText()
            Entering(False)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        Entering(False)
        ShowGrid()
    End Sub
End Class
