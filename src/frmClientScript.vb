''' <summary>
''' The scripts of each client in clientscript, which the main window's preview, the
''' different-scripts threads and frmQuickSMS send to a client; as frmGroupScript does for a
''' group. Save replaces the client's list with lstto, in its order.
''' </summary>
Public Class frmClientScript

    Sub Entering(ByVal enable As Boolean)
        EnableEntry(enable, New Control() {cmbclient, lstfrom, lstto, cmdadd, cmdaddall, cmdremove, cmdremoveall, cmdup, cmddown, cmdsave, cmdcancel}, New Control() {cmdnew, cmdedit, cmddelete})
    End Sub

    Sub ClearText()
        cmbclient.SelectedIndex = -1
        lstto.Items.Clear()
    End Sub

    Private Sub ShowGrid()
        ShowRows("select clientname,mobileno,scriptname from clientscript order by clientname", dgcliscript, lblcount)
    End Sub

    Private Sub frmClientScript_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            AddRows(cmbclient.Items, "select clientname from clientmaster order by clientname")
            ' The scripts of all four script tables; a name in two of them is listed once.
            AddRows(lstfrom.Items, "select scriptname from scriptmaster union select scriptname from itemmaster union select scriptname from formulamaster union select scriptname from excelitems order by scriptname")
            ShowGrid()
            Entering(False)
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmbclient_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbclient.SelectedIndexChanged
        lstto.Items.Clear()
        If cmbclient.Text <> "" Then
            AddRows(lstto.Items, "select scriptname from clientscript where clientname=? ", cmbclient.Text)
        End If
    End Sub

    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        Entering(True)
        ClearText()
        cmbclient.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If cmbclient.Text <> "" Then
            Entering(True)
            ' Save writes under the chosen client, which stays as it is.
            cmbclient.Enabled = False
        End If
    End Sub

    Private Sub dgcliscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgcliscript.Click
        ' Choosing the client loads its list, through SelectedIndexChanged.
        If Not cmdsave.Enabled Then
            Dim pos As Integer = ClickedRow(dgcliscript)
            If pos < 0 Then Exit Sub
            cmbclient.SelectedItem = CStr(dgcliscript(pos, 0))
        End If
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If cmbclient.Text <> "" Then
                ' Each row also carries the client's mobile number, by which the sending threads
                ' and frmQuickSMS look the scripts up.
                Dim mobile As New List(Of Object)
                AddRows(mobile, "select mobileno from clientmaster where clientname=? ", cmbclient.Text)
                RunSql("delete from clientscript where clientname=? ", cmbclient.Text)
                For Each script As Object In lstto.Items
                    RunSql("insert into clientscript (clientname,mobileno,scriptname,active) values (?,?,?,True)", cmbclient.Text, mobile(0), script)
                Next
                MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
            End If
            ClearText()
            Entering(False)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            RunSql("delete from clientscript where clientname=? ", cmbclient.Text)
            MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
            ClearText()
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

    ''' <summary>&gt; adds the chosen scripts, &gt;&gt; all of them; each name goes in once.</summary>
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click, cmdaddall.Click
        Dim scripts As IEnumerable = lstfrom.Items
        If sender Is cmdadd Then
            scripts = lstfrom.SelectedItems
        End If
        For Each script As Object In scripts
            If Not lstto.Items.Contains(script) Then
                lstto.Items.Add(script)
            End If
        Next
        lstfrom.ClearSelected()
    End Sub

    Private Sub cmdremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremove.Click
        If lstto.SelectedIndex >= 0 Then
            lstto.Items.RemoveAt(lstto.SelectedIndex)
        End If
    End Sub

    Private Sub cmdremoveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremoveall.Click
        lstto.Items.Clear()
    End Sub

    ''' <summary>Moves the chosen script one place up or down; the order is the order of the SMS.</summary>
    Private Sub cmdup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdup.Click, cmddown.Click
        Dim i As Integer = lstto.SelectedIndex
        Dim j As Integer = i + If(sender Is cmdup, -1, 1)
        If i >= 0 AndAlso j >= 0 AndAlso j < lstto.Items.Count Then
            Dim script As Object = lstto.SelectedItem
            lstto.Items.RemoveAt(i)
            lstto.Items.Insert(j, script)
            lstto.SelectedIndex = j
        End If
    End Sub
End Class
