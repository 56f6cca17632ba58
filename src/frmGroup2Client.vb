' Maintains which clients belong to each named group, stored as rows in the groupclient table. The
' group combo lists names from the FixedGroup and VariableGroup tables, the left list holds every
' client from clientmaster, and the right list holds the chosen group's members. EnableText and
' EnableButton switch the form between a browse mode and an edit mode, with Save and Cancel
' enabled only while editing. The query methods reuse the same command and reader variables, so
' each reader is closed before the next command runs.
Imports System.Data.OleDb

Public Class frmGroup2Client
    Private flag As Boolean
    Dim pos, n, i As Integer
    Dim client As String
    ''' <summary>
    ''' Unlocks or locks the group combo, both lists and the four transfer buttons together, so
    ''' membership can only be changed in edit mode.
    ''' </summary>
    Sub EnableText(ByVal enable As Boolean)
        cmbgroup.Enabled = enable
        lstfrom.Enabled = enable
        lstto.Enabled = enable
        cmdadd.Enabled = enable
        cmdaddall.Enabled = enable
        cmdremove.Enabled = enable
        cmdremoveall.Enabled = enable

    End Sub
    ''' <summary>
    ''' Save and Cancel always take the opposite state from New, Edit and Delete. dggroup_Click
    ''' relies on this by reading cmdsave.Enabled to tell browse mode from edit mode.
    ''' </summary>
    Sub EnableButton(ByVal enable As Boolean)
        cmdnew.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
    End Sub
    Sub ClearText()
        cmbgroup.Text = ""
        cmbgroup.SelectedIndex = -1
        lstto.Items.Clear()
    End Sub
    ''' <summary>
    ''' Fixed groups come first and variable groups second, each sorted on its own, so the combo as
    ''' a whole is not alphabetical.
    ''' </summary>
    Sub FillGroup()
        cmbgroup.Items.Clear()
        com = New OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
        com = New OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
    End Sub
    Sub FillLstFrom()
        lstfrom.Items.Clear()
        com = New OleDbCommand("select * from clientmaster order by clientname", con)
        dr = com.ExecuteReader
        While dr.Read
            lstfrom.Items.Add(dr("clientname"))
        End While
        dr.Close()
    End Sub

    Private Sub frmGroup2Client_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The adapter must exist before ShowGrid runs, because ShowGrid fills from it here and
            ' again after each save or delete.
            da = New OleDbDataAdapter("select GroupName,ClientName,MobileNo from groupclient order by GroupName,clientname", con)
            ShowGrid()
            FillGroup()
            EnableText(False)
            EnableButton(True)
            ClearText()
            FillLstFrom()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Fills a new DataTable on every call, so the grid and its record count always show the
    ''' current contents of groupclient.
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim dt As DataTable = New DataTable
            da.Fill(dt)
            lblcount.Text = dt.Rows.Count & " Records"
            dggroup.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        EnableText(True)
        EnableButton(False)
        ClearText()
        cmbgroup.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If Not cmbgroup.Text = "" Then
            EnableText(True)
            EnableButton(False)
            ' The group name is locked while editing because Save deletes and re-inserts rows
            ' keyed on cmbgroup.Text.
            cmbgroup.Enabled = False
        End If

    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        If cmbgroup.Text = "" Then Exit Sub
        Try
            ' Saving replaces the whole membership. All of the group's rows are deleted, then one
            ' row is inserted for each client in the right list, so an empty list leaves the group
            ' with no members.
            com = New OleDbCommand("delete from groupclient where groupname=? ", con)
            com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            com.ExecuteNonQuery()
            n = lstto.Items.Count
            For i = 0 To n - 1
                client = lstto.Items(i).ToString
                com1 = New OleDbCommand("select mobileno from clientmaster where clientname=? ", con)
                com1.Parameters.AddWithValue("@clientname", client)
                dr1 = com1.ExecuteReader
                Dim mobileno As String = ""
                If dr1.Read Then
                    mobileno = dr1("mobileno")
                End If
                dr1.Close()
                ' OleDb binds the ? placeholders by position and ignores the parameter names, so
                ' the order of the AddWithValue calls decides which placeholder each value fills.
                com = New OleDbCommand("insert into groupclient values(?,?,?,True) ", con)
                com.Parameters.AddWithValue("@clientname", client)
                ' mobileno starts empty on each pass, so a client not found in clientmaster gets an
                ' empty mobile number.
                com.Parameters.AddWithValue("@mobileno", mobileno & "")
                com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
                com.ExecuteNonQuery()
            Next
            MsgBox("Record Saved", , "Insert Record")
            ClearText()
            EnableText(False)
            EnableButton(True)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try

    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        If cmbgroup.Text = "" Then Exit Sub
        Try
            com = New OleDbCommand("delete from groupclient where groupname=? ", con)
            com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            com.ExecuteNonQuery()
            MsgBox("Record Deleted", , "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Handles both text changes and selection changes, so typing reloads the member list for each
    ''' keystroke. An empty name leaves the list as it is.
    ''' </summary>
    Private Sub cmbgroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.TextChanged, cmbgroup.SelectedIndexChanged
        If Not cmbgroup.Text = "" Then
            lstto.Items.Clear()
            com1 = New OleDbCommand("select * from groupclient where groupname=? order by clientname ", con)
            com1.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            dr1 = com1.ExecuteReader
            While dr1.Read
                lstto.Items.Add(dr1("clientname"))
            End While
            dr1.Close()
        End If
        lblcnt.Text = lstto.Items.Count
    End Sub
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        n = lstfrom.SelectedItems.Count
        For i = 0 To n - 1
            ' A selected client already in the right list is skipped, so no client appears twice
            ' in a group.
            If lstto.Items.Contains(lstfrom.SelectedItems(i)) Then

            Else

                lstto.Items.Add(lstfrom.SelectedItems(i))
            End If

        Next
        lblcnt.Text = lstto.Items.Count
        lstfrom.ClearSelected()
    End Sub


    ''' <summary>
    ''' Adds every client not already in the group, whether or not it is selected.
    ''' </summary>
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
            ' SelectedIndex gives the lowest selected index, and removing that item moves the next
            ' selected item into that place. Repeating this once per selected item removes them
            ' all. For example, with items 1 and 3 selected, item 1 is removed first and the old
            ' item 3 is removed next.
            lstto.Items.RemoveAt(lstto.SelectedIndex)
        Next
        lstto.ClearSelected()
        lblcnt.Text = lstto.Items.Count
    End Sub

    Private Sub cmdremoveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremoveall.Click
        lstto.Items.Clear()
        lblcnt.Text = lstto.Items.Count
    End Sub

    Private Sub dggroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dggroup.Click

        ' Grid clicks only load a group in browse mode, so they cannot switch groups while an edit
        ' is in progress.
        If (Not cmdsave.Enabled) Then

            pos = ClickedRow(dggroup)
            If pos < 0 Then Exit Sub
            ' Sets the group name from the first column of the clicked row. This triggers
            ' cmbgroup_TextChanged, which loads that group's members.
            cmbgroup.Text = dggroup.Item(pos, 0)

        End If
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableButton(True)
        EnableText(False)
        ' Moves focus to a label, away from the controls that have just been disabled.
        Label55.Focus()

    End Sub


End Class
