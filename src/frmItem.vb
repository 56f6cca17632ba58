''' <summary>
''' The web items in itemmaster that WebScriptUpdate reads on each pass: the page, and the line,
''' start and length of the rate on it. Add takes what frmWebSetting last left in modUrl,
''' modLineno, modStart and modLength.
''' </summary>
Public Class frmItem
    Dim record As MasterRecord

    Private Sub frmItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key is scriptname, then the page, line, start and length of the rate, and active.
        ' This order is also the grid's column order, which a click reads back into the fields.
        record = New MasterRecord("itemmaster", New String() {"scriptname", "weburl", "lineno", "startpos", "wordlength", "active"}, New Control() {txtscript, txturl, txtline, txtstart, txtlength, chkactive}, dgitem, lblcount, cmdsave, cmdcancel, cmdadd, cmdedit, cmddelete)
        record.ShowGrid()
        record.Entering(False)
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        record.StartAdd()
        chkactive.Checked = True
        ' frmWebSetting's last values fill the page and position fields. This comes after
        ' StartAdd, because its Clear would otherwise empty them.
        txturl.Text = modUrl
        txtline.Text = modLineno
        txtstart.Text = modStart
        txtlength.Text = modLength
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        record.StartEdit()
    End Sub

    Private Sub txtscript_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtscript.Validated
        ' Leaving the box turns the name to capitals, so the key is saved, and matched in
        ' scriptinfo, in upper case.
        txtscript.Text = StrConv(txtscript.Text, VbStrConv.Uppercase)
    End Sub

    Private Sub dgitem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgitem.Click
        record.LoadClicked()
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            ' The name is removed from clientscript, groupscript and scriptinfo first, then from
            ' itemmaster.
            record.Delete("clientscript", "groupscript", "scriptinfo")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtscript.Text <> "" Then
                ' AddScriptInfo makes sure WebScriptUpdate finds a scriptinfo row to update, and
                ' it adds nothing when one is already there.
                AddScriptInfo(txtscript.Text)
            End If
            record.Save()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ' Cancel writes nothing. It clears the fields, turns entry off and refills the grid.
        record.Done()
    End Sub
End Class
