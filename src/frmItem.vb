''' <summary>
''' The web items in itemmaster that WebScriptUpdate reads on each pass: the page, and the line,
''' start and length of the rate on it. Add takes what frmWebSetting last left in modUrl,
''' modLineno, modStart and modLength.
''' </summary>
Public Class frmItem
    Dim context As String

    Sub Entering(ByVal enable As Boolean)
        EnableEntry(enable, New Control() {txtscript, txturl, txtline, txtstart, txtlength, chkactive, cmdsave, cmdcancel}, New Control() {cmdadd, cmdedit, cmddelete})
    End Sub

    Sub ClearText()
        txtscript.Clear()
        txturl.Clear()
        txtline.Clear()
        txtstart.Clear()
        txtlength.Clear()
        chkactive.Checked = False
    End Sub

    Private Sub ShowGrid()
        ShowRows("select scriptname,weburl,lineno,startpos,wordlength,active from itemmaster order by scriptname", dgitem, lblcount)
    End Sub

    Private Sub frmItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowGrid()
        Entering(False)
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        Entering(True)
        ClearText()
        chkactive.Checked = True
        txturl.Text = modUrl
        txtline.Text = modLineno
        txtstart.Text = modStart
        txtlength.Text = modLength
        txtscript.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If txtscript.Text <> "" Then
            context = "Edit"
            Entering(True)
            ' The script name is the key of the update and stays as it is.
            txtscript.Enabled = False
            txturl.Focus()
        End If
    End Sub

    Private Sub txtscript_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtscript.Validated
        txtscript.Text = StrConv(txtscript.Text, VbStrConv.Uppercase)
    End Sub

    Private Sub dgitem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgitem.Click
        ' Only while browsing, so a click does not overwrite what is being typed.
        If Not cmdsave.Enabled Then
            Dim pos As Integer = dgitem.CurrentRowIndex
            txtscript.Text = dgitem(pos, 0)
            txturl.Text = dgitem(pos, 1)
            txtline.Text = dgitem(pos, 2)
            txtstart.Text = dgitem(pos, 3)
            txtlength.Text = dgitem(pos, 4)
            chkactive.Checked = dgitem(pos, 5)
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            DeleteScript("itemmaster", txtscript.Text)
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtscript.Text <> "" Then
                AddScriptInfo(txtscript.Text)
                SaveRecord(context = "Add", "itemmaster", New String() {"scriptname", "weburl", "lineno", "startpos", "wordlength", "active"}, New Object() {txtscript.Text, txturl.Text, Val(txtline.Text), Val(txtstart.Text), Val(txtlength.Text), chkactive.Checked})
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
