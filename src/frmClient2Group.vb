''' <summary>
''' Assigns a client to a set of groups, each assignment stored as a groupclient row holding client
''' name, mobile number and group name. On load the grid is bound to groupclient, the client combos
''' are filled, and the source list lstfrom gets group names from FixedGroup and VariableGroup.
''' Picking a client by name or mobile number looks up the other field and loads that client's saved
''' groups into lstto, which the add and remove buttons then change. Save replaces all of the
''' client's rows with one row per lstto entry, and Delete removes them. EnableText and EnableButton
''' switch between browse mode and edit mode.
''' </summary>
Public Class frmClient2Group
    Dim flag As Boolean
    ''' <summary>
    ''' Form-level counters and grid row index shared by several handlers; each handler sets them
    ''' before use, so they carry nothing from one event to the next.
    ''' </summary>
    Dim pos, n, i As Integer
    Dim group As String
    Public Sub EnableText(ByVal enable As Boolean)
        cmbclient.Enabled = enable
        cmbmobile.Enabled = enable
        lstfrom.Enabled = enable
        lstto.Enabled = enable
        cmdadd.Enabled = enable
        cmdaddall.Enabled = enable
        cmdremove.Enabled = enable
        cmdremoveall.Enabled = enable
    End Sub
    ''' <summary>
    ''' Save and Cancel always take the opposite state from New, Edit and Delete, so True means
    ''' browse mode and False means edit mode; dggroup_Click reads cmdsave.Enabled to tell which
    ''' mode is active.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdnew.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
    End Sub
    Public Sub ClearText()
        ' Clearing the text raises cmbclient_TextChanged, which skips its database lookups when
        ' the text is empty.
        cmbclient.Text = ""
        cmbclient.SelectedIndex = -1
        cmbmobile.Text = ""
        lstto.Items.Clear()
    End Sub
    ''' <summary>
    ''' Both combos are read from the same rows in name order, so a given index in cmbclient and
    ''' cmbmobile refers to the same clientmaster row.
    ''' </summary>
    Public Sub FillClient()
        cmbclient.Items.Clear()
        com = New OleDb.OleDbCommand("select * from clientmaster order by clientname", con)
        dr = com.ExecuteReader()
        Do While dr.Read()
            cmbclient.Items.Add(dr("clientname"))
            cmbmobile.Items.Add(dr("mobileno"))
        Loop
        dr.Close()
    End Sub

    ''' <summary>
    ''' Fixed groups are listed first and variable groups after them, each sorted on its own, so the
    ''' combined list is not sorted as a whole.
    ''' </summary>
    Public Sub FillLstFrom()
        lstfrom.Items.Clear()
        com = New OleDb.OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = com.ExecuteReader()
        Do While dr.Read()
            lstfrom.Items.Add(dr("groupname"))
        Loop
        ' The first reader is closed before the second command runs on the same connection.
        dr.Close()
        com = New OleDb.OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = com.ExecuteReader()
        Do While dr.Read()
            lstfrom.Items.Add(dr("groupname"))
        Loop
        dr.Close()
    End Sub
    Private Sub frmClient2Group_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The adapter must exist before ShowGrid, which fills from it on this call and on
            ' every later refresh.
            da = New OleDb.OleDbDataAdapter("select ClientName,MobileNo,GroupName from groupclient order by clientname,GroupName", con)
            ShowGrid()
            FillClient()
            EnableText(False)
            EnableButton(True)
            ClearText()
            FillLstFrom()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Fills a fresh DataTable on each call, so after a save or delete the grid and the record
    ''' count reflect the current groupclient rows.
    ''' </summary>
    Private Sub ShowGrid()
        Try

            Dim ds As New DataTable
            da.Fill(ds)
            lblcount.Text = ds.Rows.Count & " Records"
            dggroup.DataSource = ds
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        EnableText(True)
        EnableButton(False)
        ClearText()
        cmbclient.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If Not cmbclient.Text = "" Then
            EnableText(True)
            EnableButton(False)
            ' Name and mobile stay locked while editing, so Save rewrites the groups of the client
            ' already loaded and only the group lists can change.
            cmbclient.Enabled = False
            cmbmobile.Enabled = False
        End If
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        If cmbclient.Text = "" Then Exit Sub
        Try

            ' Existing rows are deleted first and then rebuilt from lstto. Example: if the table
            ' holds groups A and B for this client and lstto shows B and C, both old rows go and B
            ' and C are inserted. An empty lstto leaves the client with no rows.
            com = New OleDb.OleDbCommand("delete from groupclient where clientname=? ", con)
            com.Parameters.AddWithValue("@clientname", cmbclient.Text)
            com.ExecuteNonQuery()
            n = lstto.Items.Count
            For i = 0 To n - 1
                group = lstto.Items(i).ToString
                ' The fourth column is always written as True, and the mobile number is whatever
                ' cmbmobile currently shows.
                com = New OleDb.OleDbCommand("insert into groupclient values(?,?,?,True) ", con)
                com.Parameters.AddWithValue("@clientname", cmbclient.Text)
                com.Parameters.AddWithValue("@mobileno", cmbmobile.Text)
                com.Parameters.AddWithValue("@groupname", group)
                com.ExecuteNonQuery()
            Next
            MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
            ClearText()
            EnableText(False)
            EnableButton(True)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click

        Me.Close()

    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        If cmbclient.Text = "" Then Exit Sub
        Try
            ' Removes every groupclient row for the client, but the button state is left
            ' unchanged.
            com = New OleDb.OleDbCommand("delete from groupclient where clientname=? ", con)
            com.Parameters.AddWithValue("@clientname", cmbclient.Text)
            com.ExecuteNonQuery()
            MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try
    End Sub


    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        n = lstfrom.SelectedItems.Count
        For i = 0 To n - 1
            ' Contains skips names already in lstto. If A and B are selected and lstto already
            ' holds A, only B is added.
            If lstto.Items.Contains(lstfrom.SelectedItems(i)) Then
            Else
                lstto.Items.Add(lstfrom.SelectedItems(i))
            End If
        Next
        lblcnt.Text = lstto.Items.Count
        lstfrom.ClearSelected()
    End Sub

    Private Sub cmdaddall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaddall.Click
        n = lstfrom.Items.Count
        For i = 0 To n - 1
            If lstto.Items.Contains(lstfrom.Items(i)) Then
            Else
                lstto.Items.Add(lstfrom.Items(i).ToString)
            End If
        Next
        lblcnt.Text = lstto.Items.Count
    End Sub

    Private Sub cmdremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremove.Click
        n = lstto.SelectedItems.Count
        For i = 0 To n - 1
            ' Each pass removes the lowest selected index, and the items after it shift down while
            ' staying selected. With indices 1 and 3 selected, the first pass removes 1, the old 3
            ' becomes 2, and the second pass removes it.
            lstto.Items.RemoveAt(lstto.SelectedIndex)
        Next
        lstto.ClearSelected()
        lblcnt.Text = lstto.Items.Count
    End Sub

    Private Sub cmdremoveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremoveall.Click
        lstto.Items.Clear()
        lblcnt.Text = lstto.Items.Count
    End Sub

    Private Sub dggroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dggroup.Click
        If cmdsave.Enabled = False Then
            ' ClickedRow gives a negative value when no row was hit. The cell at (pos, 0) is
            ' copied into cmbclient, which raises cmbclient_TextChanged to load the mobile number
            ' and groups.
            pos = ClickedRow(dggroup)
            If pos < 0 Then Exit Sub
            cmbclient.Text = dggroup.Item(pos, 0)
        End If
    End Sub

    ''' <summary>
    ''' Runs for both typed text and list selection, so choosing an entry can repeat the lookups.
    ''' </summary>
    Private Sub cmbclient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbclient.TextChanged, cmbclient.SelectedIndexChanged
        If Not cmbclient.Text = "" Then
            com = New OleDb.OleDbCommand("select * from clientmaster where clientname=? ", con)
            com.Parameters.AddWithValue("@clientname", cmbclient.Text)
            dr = com.ExecuteReader()
            Dim mobile As Object = Nothing
            If dr.Read() Then
                mobile = dr("mobileno")
            End If
            ' The reader is closed before cmbmobile.Text is set, because that raises
            ' cmbmobile_TextChanged, which runs its own query through the same com and dr.
            dr.Close()
            ' When no client matches, cmbmobile keeps its old text, but lstto is still reloaded
            ' and ends up empty.
            If mobile IsNot Nothing Then
                cmbmobile.Text = mobile
            End If
            lstto.Items.Clear()
            com1 = New OleDb.OleDbCommand("select * from groupclient where clientname=? order by groupname ", con)
            com1.Parameters.AddWithValue("@clientname", cmbclient.Text)
            dr1 = com1.ExecuteReader()
            Do While dr1.Read()
                lstto.Items.Add(dr1("groupname"))
            Loop
            dr1.Close()
        End If
        ' The count is refreshed even when the text is empty, which leaves lstto untouched.
        lblcnt.Text = lstto.Items.Count
    End Sub

    Private Sub cmbmobile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmobile.TextChanged
        If Not cmbmobile.Text = "" Then
            ' Reverse lookup by mobile number. When several clients share the number, the first
            ' row read decides the name.
            com = New OleDb.OleDbCommand("select * from clientmaster where mobileno=? ", con)
            com.Parameters.AddWithValue("@mobileno", cmbmobile.Text)
            dr = com.ExecuteReader()
            Dim client As Object = Nothing
            If dr.Read() Then
                client = dr("clientname")
            End If
            dr.Close()
            If client IsNot Nothing Then
                cmbclient.Text = client
            End If
        End If
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ' Nothing is written before Save, so clearing and returning to browse mode discards the
        ' pending group changes.
        ClearText()
        EnableButton(True)
        EnableText(False)
        Label1.Focus()
    End Sub
End Class
