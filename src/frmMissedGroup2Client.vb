' Maintains which clients belong to each missed-call group, stored as rows in
' missedcallgroupclient. Group names come from the FixedGroup and VariableGroup tables, and every
' clientmaster client is offered in lstfrom. The user moves clients into lstto, which holds the
' working membership for the chosen group. Saving replaces all stored rows for that group. Every
' query runs on the shared con connection, and the grid is refilled from the adapter da after each
' save or delete.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class frmMissedGroup2Client
    Dim flag As Boolean
    ''' <summary>
    ''' Class-level counters and scratch values reused by several handlers, so no handler can rely
    ''' on them keeping a value between calls.
    ''' </summary>
    Dim pos, n, i As Integer
    Dim client As String
    Public Sub EnableText(ByVal enable As Boolean)

        cmbgroup.Enabled = enable
        lstfrom.Enabled = enable
        lstto.Enabled = enable
        cmdadd.Enabled = enable
        cmdaddall.Enabled = enable
        cmdremove.Enabled = enable
        cmdremoveall.Enabled = enable

    End Sub

    ''' <summary>
    ''' Save and Cancel are always in the opposite state to the other buttons, so cmdsave.Enabled
    ''' being True means the form is in add/edit mode; dggroup_Click relies on this.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)

        cmdnew.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable

    End Sub

    Public Sub ClearText()

        cmbgroup.Text = ""
        cmbgroup.SelectedIndex = -1
        lstto.Items.Clear()

    End Sub

    ''' <summary>
    ''' Fixed groups are added first and then variable groups, each list sorted on its own, so the
    ''' combo is not sorted as a whole.
    ''' </summary>
    Public Sub FillGroup()

        cmbgroup.Items.Clear()
        com = New OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        Loop
        dr.Close()
        '==================================================
        com = New OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        Loop
        dr.Close()

    End Sub
    Public Sub FillLstFrom()

        lstfrom.Items.Clear()
        com = New OleDbCommand("select * from clientmaster order by clientname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            lstfrom.Items.Add(dr("clientname"))
        Loop
        dr.Close()

    End Sub
    Private Sub frmMissedGroup2Client_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The adapter has to be set before ShowGrid runs, because ShowGrid fills from da;
            ' later calls to ShowGrid rerun this same select.
            da = New OleDbDataAdapter("select GroupName,ClientName,MobileNo from missedcallgroupclient order by GroupName,clientname", con)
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
    Private Sub ShowGrid()
        Try
            Dim dt As New DataTable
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
        If cmbgroup.Text <> "" Then
            EnableText(True)
            EnableButton(False)
            ' The group name is locked during edit because Save deletes and reinserts rows by the
            ' current cmbgroup.Text.
            cmbgroup.Enabled = False
        End If
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        If cmbgroup.Text = "" Then Exit Sub
        Dim pno As String
        Try
            ' Clears every stored row for the group, then inserts one row per lstto entry, so the
            ' saved membership matches lstto exactly; an empty lstto leaves the group with no
            ' rows.
            com = New OleDbCommand("delete from missedcallgroupclient where groupname=? ", con)
            com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            com.ExecuteNonQuery()
            n = lstto.Items.Count
            For i = 0 To n - 1
                client = lstto.Items.Item(i).ToString
                com1 = New OleDbCommand("select mobileno from clientmaster where clientname=? ", con)
                com1.Parameters.AddWithValue("@clientname", client)
                dr1 = com1.ExecuteReader()
                ' Reset on each pass so a client with no clientmaster row does not reuse the
                ' previous client's number.
                pno = Nothing
                If dr1.Read Then
                    pno = dr1("mobileno")
                End If
                ' The reader is closed before the insert runs on the same connection.
                dr1.Close()
                ' OleDb binds ? placeholders by position and ignores the parameter names, so the
                ' order of the three AddWithValue calls decides which value goes into which
                ' column.
                com = New OleDbCommand("insert into missedcallgroupclient values(?,?,?,True) ", con)
                com.Parameters.AddWithValue("@clientname", client)
                ' Stores an empty string when the client was not found.
                com.Parameters.AddWithValue("@mobileno", If(pno, ""))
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
            com = New OleDbCommand("delete from missedcallgroupclient where groupname=? ", con)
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
    ''' Handles both events, so typing queries the database on every keystroke and reloads lstto
    ''' from the saved rows for that text. An empty text leaves lstto as it is and only refreshes
    ''' the count.
    ''' </summary>
    Private Sub cmbgroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.TextChanged, cmbgroup.SelectedIndexChanged
        If cmbgroup.Text <> "" Then
            lstto.Items.Clear()
            com1 = New OleDbCommand("select * from missedcallgroupclient where groupname=? order by clientname ", con)
            com1.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            dr1 = com1.ExecuteReader
            Do While dr1.Read
                lstto.Items.Add(dr1("clientname"))
            Loop
            dr1.Close()
        End If
        lblcnt.Text = lstto.Items.Count()
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        n = lstfrom.SelectedItems.Count
        For i = 0 To n - 1
            ' Contains compares by value, so a client already in lstto is not added twice.
            If lstto.Items.Contains(lstfrom.SelectedItems(i)) Then
            Else
                lstto.Items.Add(lstfrom.SelectedItems(i))
            End If
        Next
        lblcnt.Text = lstto.Items.Count()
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
        lblcnt.Text = lstto.Items.Count()
    End Sub

    Private Sub cmdremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremove.Click
        ' The count is taken before the loop. Each pass removes whichever selected item
        ' SelectedIndex reports first, until all n selected items are gone.
        n = lstto.SelectedItems.Count()
        For i = 0 To n - 1
            lstto.Items.RemoveAt(lstto.SelectedIndex)
        Next
        lstto.ClearSelected()
        lblcnt.Text = lstto.Items.Count()
    End Sub

    Private Sub cmdremoveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremoveall.Click
        lstto.Items.Clear()
        lblcnt.Text = lstto.Items.Count()
    End Sub
    Private Sub dggroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dggroup.Click
        ' Clicks are ignored while editing. In browse mode, setting cmbgroup.Text from column 0
        ' (GroupName) triggers cmbgroup_TextChanged, which loads that group's members into lstto.
        If Not (cmdsave.Enabled) Then
            pos = ClickedRow(dggroup)
            If pos < 0 Then Exit Sub
            cmbgroup.Text = dggroup.Item(pos, 0)
        End If
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ' ClearText runs before the buttons and lists are reset, so unsaved changes to lstto are
        ' discarded without any database call.
        ClearText()
        EnableButton(True)
        EnableText(False)
        Label55.Focus()
    End Sub
End Class
