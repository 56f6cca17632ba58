' Lets the user maintain which groups each client belongs to, stored as rows in
' missedcallgroupclient. On load, the form fills the client and mobile combos from clientmaster
' and the source list with group names from FixedGroup and then VariableGroup. The user moves
' groups between lstfrom and lstto, and saving replaces every row for the client with one row per
' group in lstto. Choosing a client, or typing a mobile number, looks up the matching clientmaster
' row and reloads that client's groups. The shared adapter da must be set before ShowGrid runs,
' which Load does first.
Option Explicit On
Imports System.Data.OleDb
Public Class frmMissedClient2Group
    Private flag As Boolean
    Private pos, n, i As Integer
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
    ''' Save and Cancel are always the opposite of New, Edit and Delete, so cmdsave.Enabled doubles
    ''' as the "editing in progress" flag read by dggroup_Click.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdnew.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
    End Sub
    Public Sub ClearText()
        cmbclient.Text = ""
        cmbclient.SelectedIndex = -1
        cmbmobile.Text = ""
        lstto.Items.Clear()
    End Sub
    ''' <summary>
    ''' Client names and mobile numbers are added in the same row order, so index k of each combo
    ''' comes from the same clientmaster row.
    ''' </summary>
    Public Sub FillClient()
        cmbclient.Items.Clear()
        com = New OleDbCommand("select * from clientmaster order by clientname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbclient.Items.Add(dr("clientname"))
            cmbmobile.Items.Add(dr("mobileno"))
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' Fixed group names come first and variable group names follow, each block sorted on its own,
    ''' so the list as a whole is not alphabetical.
    ''' </summary>
    Public Sub FillLstFrom()
        lstfrom.Items.Clear()

        Com = New OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = Com.ExecuteReader
        While dr.Read
            lstfrom.Items.Add(dr("groupname"))
        End While
        dr.Close()
        Com = New OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = Com.ExecuteReader
        While dr.Read
            lstfrom.Items.Add(dr("groupname"))
        End While
        dr.Close()
    End Sub
    Private Sub frmMissedClient2Group_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            da = New OleDbDataAdapter("select ClientName,MobileNo,GroupName from missedcallgroupclient order by clientname,GroupName", con)
            ShowGrid()
            FillClient()
            EnableText(False)
            EnableButton(True)
            ClearText()
            FillLstFrom()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Re-runs the select held in da into a fresh table on each call, so the grid and the record
    ''' count always match the table after a save or delete.
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim tblClient As New DataTable
            da.Fill(tblClient)
            lblcount.Text = tblClient.Rows.Count & " Records"
            dggroup.DataSource = tblClient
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
        If cmbclient.Text = "" Then Exit Sub
        EnableText(True)
        EnableButton(False)
        ' Client and mobile stay locked during an edit, so Save rewrites only the group rows of
        ' the client already chosen.
        cmbclient.Enabled = False
        cmbmobile.Enabled = False

    End Sub
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        If cmbclient.Text = "" Then Exit Sub
        Try
            ' Save is delete-then-insert: with three groups in lstto it runs one delete and three
            ' inserts. If lstto is empty, the client simply loses all group rows. Each statement
            ' commits on its own, so an error partway through leaves the rows already written in
            ' place.
            Com = New OleDbCommand("delete from missedcallgroupclient where clientname=? ", con)
            Com.Parameters.AddWithValue("?", cmbclient.Text)
            Com.ExecuteNonQuery()

            n = lstto.Items.Count
            For i = 0 To n - 1
                group = lstto.Items.Item(i).ToString
                ' The insert lists no columns, so the values go to the table's columns in order;
                ' the fourth column is always set to True.
                Com = New OleDbCommand("insert into missedcallgroupclient values(?,?,?,True) ", con)
                Com.Parameters.AddWithValue("?", cmbclient.Text)
                Com.Parameters.AddWithValue("?", cmbmobile.Text)
                Com.Parameters.AddWithValue("?", group)
                Com.ExecuteNonQuery()
            Next
            MsgBox("Record Saved", , "Insert Record")
            ClearText()
            EnableText(False)
            EnableButton(True)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        If cmbclient.Text = "" Then Exit Sub
        Try
            Com = New OleDbCommand("delete from missedcallgroupclient where clientname=? ", con)
            Com.Parameters.AddWithValue("?", cmbclient.Text)
            Com.ExecuteNonQuery()
            MsgBox("Record Deleted", , "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        n = lstfrom.SelectedItems.Count
        For i = 0 To n - 1
            ' Skips a group already in lstto, so adding it twice leaves one copy.
            If lstto.Items.Contains(lstfrom.SelectedItems(i)) Then Continue For
            lstto.Items.Add(lstfrom.SelectedItems(i))
        Next
        lblcnt.Text = CStr(lstto.Items.Count)
        lstfrom.ClearSelected()
    End Sub
    Private Sub cmdaddall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaddall.Click
        n = lstfrom.Items.Count
        For i = 0 To n - 1
            If lstto.Items.Contains(lstfrom.Items(i)) Then Continue For
            ' The item's text is added, not the item itself, so Contains on later calls compares
            ' text with text.
            lstto.Items.Add(lstfrom.Items(i).ToString)
        Next
        lblcnt.Text = CStr(lstto.Items.Count)
    End Sub
    Private Sub cmdremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremove.Click
        n = lstto.SelectedItems.Count
        For i = 0 To n - 1
            ' Each pass removes the lowest selected index, and the items after it shift up while
            ' staying selected. With items 1 and 3 selected, the first pass removes 1, item 3
            ' moves to index 2, and the second pass removes it.
            lstto.Items.RemoveAt(lstto.SelectedIndex)
        Next
        lstto.ClearSelected()
        lblcnt.Text = CStr(lstto.Items.Count)
    End Sub
    Private Sub cmdremoveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremoveall.Click
        lstto.Items.Clear()
        lblcnt.Text = CStr(lstto.Items.Count)
    End Sub
    Private Sub dggroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dggroup.Click
        ' Grid clicks are ignored while editing, so a click cannot swap the client being edited.
        If cmdsave.Enabled = True Then Exit Sub
        pos = ClickedRow(dggroup)
        If pos < 0 Then Exit Sub
        ' Setting the client text fires cmbclient_TextChanged, which loads the mobile number and
        ' the groups for that client.
        cmbclient.Text = CStr(dggroup(pos, 0))
    End Sub
    ''' <summary>
    ''' Runs on each keystroke as well as on selection, querying clientmaster each time. The mobile
    ''' number is only replaced when a matching client is found.
    ''' </summary>
    Private Sub cmbclient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbclient.TextChanged, cmbclient.SelectedIndexChanged
        If cmbclient.Text <> "" Then
            Com = New OleDbCommand("select * from clientmaster where clientname=? ", con)
            Com.Parameters.AddWithValue("?", cmbclient.Text)
            dr = Com.ExecuteReader
            Dim mobile As String = Nothing
            If dr.Read Then
                mobile = CStr(dr("mobileno"))
            End If
            ' dr is closed before the second reader opens on the same connection.
            dr.Close()
            If mobile IsNot Nothing Then cmbmobile.Text = mobile
            ' lstto is rebuilt from the stored rows, so any unsaved changes are dropped whenever
            ' the client text changes.
            lstto.Items.Clear()
            Com1 = New OleDbCommand("select * from missedcallgroupclient where clientname=? order by groupname ", con)
            Com1.Parameters.AddWithValue("?", cmbclient.Text)
            dr1 = Com1.ExecuteReader
            While dr1.Read
                lstto.Items.Add(dr1("groupname"))
            End While
            dr1.Close()
        End If
        lblcnt.Text = CStr(lstto.Items.Count)
    End Sub

    Private Sub cmbmobile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmobile.TextChanged
        If cmbmobile.Text <> "" Then
            Com = New OleDbCommand("select * from clientmaster where mobileno=? ", con)
            Com.Parameters.AddWithValue("?", cmbmobile.Text)
            dr = Com.ExecuteReader
            Dim client As String = Nothing
            If dr.Read Then
                client = CStr(dr("clientname"))
            End If
            dr.Close()
            ' Setting the client text fires cmbclient_TextChanged, which reloads the groups for
            ' the client found by mobile number.
            If client IsNot Nothing Then cmbclient.Text = client
        End If
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableButton(True)
        EnableText(False)
        ' Moves focus to the label so no disabled input control keeps it.
        Label1.Focus()
    End Sub
End Class
