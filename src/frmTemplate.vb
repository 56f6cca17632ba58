''' <summary>
''' The message templates in template that frmExcelToSMS offers: a name and the text it appends to
''' the message.
''' </summary>
Public Class frmTemplate
    Dim record As MasterRecord

    Private Sub frmTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' templatename goes with txtname and templatetext with txttext, listed in the same order
        ' in the two arrays; a new column needs a field name and a control added at the same place
        ' in each.
        record = New MasterRecord("template", New String() {"templatename", "templatetext"}, New Control() {txtname, txttext}, dgtemplate, lblcount, cmdsave, cmdcancel, cmdadd, cmdedit, cmddelete)
        record.ShowGrid()
        record.Entering(False)
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        record.StartAdd()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        record.StartEdit()
    End Sub

    Private Sub dgtemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgtemplate.Click
        record.LoadClicked()
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        ' An error from Delete shows only its message, while Save's error below also shows the
        ' stack trace.
        Try
            record.Delete()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            ' Save runs inside its own Try, so a failure is reported in a box and the form stays
            ' open for another attempt.
            record.Save()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        record.Done()
    End Sub
End Class
