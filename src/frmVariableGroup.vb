' Maintains the variablegroup table through a grid and an edit panel. Load builds an adapter over
' four columns, and ShowGrid refills the grid from it after every change. Add and Edit set the
' context field and unlock the inputs; Save then inserts or updates according to that context, and
' Save or Cancel return the form to browse mode. Clicking a grid row copies its values into the
' inputs only while browsing, and Delete removes the group's rows from six tables keyed by its
' name.
Imports System.Data.OleDb
Public Class frmVariableGroup
    ''' <summary>
    ''' Set True by checkAlready when the typed name already exists; cmdsave_Click resets it before
    ''' each check because checkAlready never sets it False.
    ''' </summary>
    Dim flag As Boolean
    ''' <summary>
    ''' Grid row last clicked; a negative value from ClickedRow means no row was hit.
    ''' </summary>
    Private pos As Integer
    ''' <summary>
    ''' "Add" or "Edit", set by the last Add or Edit click; Save treats any value other than "Add"
    ''' as an update.
    ''' </summary>
    Dim context As String

    Public Sub EnableText(ByVal enable As Boolean)
        txtgroup.Enabled = enable
        txttimediff.Enabled = enable
        chkactive.Enabled = enable
        chkSame.Enabled = enable
    End Sub
    ''' <summary>
    ''' Save and Cancel always take the opposite state of Add, Edit and Delete, so True gives browse
    ''' mode and False gives editing mode.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdadd.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
    End Sub
    Public Sub ClearText()
        txtgroup.Text = ""
        txttimediff.Clear()
        chkactive.Checked = False
        chkSame.Checked = False
    End Sub

    Private Sub frmVariableGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The adapter is kept for ShowGrid, and its column order fixes the indexes 0 to 3 read
            ' in dggroup_Click.
            da = New OleDbDataAdapter("select GroupName,TimeDifference,Active,SameScripts from variablegroup order by groupname", con)
            ShowGrid()
            EnableText(False)
            EnableButton(True)
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub ShowGrid()
        Try
            ' A new table on each call makes a refill replace the grid's rows instead of adding to
            ' earlier results.
            Dim dt As New DataTable
            da.Fill(dt)
            lblcount.Text = dt.Rows.Count & " Records"
            dggroup.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        EnableText(True)
        EnableButton(False)
        ClearText()
        txtgroup.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If txtgroup.Text <> "" Then
            context = "Edit"
            EnableText(True)
            EnableButton(False)
            ' The group name is the key in the update's where clause, so it stays locked while
            ' editing.
            txtgroup.Enabled = False
            txttimediff.Focus()
        End If
    End Sub

    Private Sub dggroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dggroup.Click
        ' A disabled Save means browse mode; during editing, grid clicks are ignored so typed
        ' values are not overwritten.
        If cmdsave.Enabled = False Then
            pos = ClickedRow(dggroup)
            If pos < 0 Then Exit Sub
            ' Item(pos, n) reads column n of row pos in the select's order, so column 2 is Active
            ' and column 3 is SameScripts.
            txtgroup.Text = dggroup.Item(pos, 0)
            txttimediff.Text = dggroup.Item(pos, 1)
            chkactive.Checked = dggroup.Item(pos, 2)
            chkSame.Checked = dggroup.Item(pos, 3)
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        If txtgroup.Text = "" Then Exit Sub
        Try
            ' Each statement binds the name to its single positional placeholder; if one throws,
            ' the statements before it have already run and the grid is not refreshed.
            com = New OleDbCommand("delete from variablegroup where groupname=? ", con)
            com.Parameters.AddWithValue("?", txtgroup.Text)
            com.ExecuteNonQuery()

            com1 = New OleDbCommand("delete from groupscript where groupname=? ", con)
            com1.Parameters.AddWithValue("?", txtgroup.Text)
            com1.ExecuteNonQuery()

            com = New OleDbCommand("delete from groupclient where groupname=? ", con)
            com.Parameters.AddWithValue("?", txtgroup.Text)
            com.ExecuteNonQuery()

            com = New OleDbCommand("delete from missedcallgroupclient where groupname=? ", con)
            com.Parameters.AddWithValue("?", txtgroup.Text)
            com.ExecuteNonQuery()

            com1 = New OleDbCommand("delete from smssetting where groupname=? ", con)
            com1.Parameters.AddWithValue("?", txtgroup.Text)
            com1.ExecuteNonQuery()

            com1 = New OleDbCommand("delete from gsettings where groupname=? ", con)
            com1.Parameters.AddWithValue("?", txtgroup.Text)
            com1.ExecuteNonQuery()

            MsgBox("Record Deleted", vbOKOnly, "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox("Child Table have Records Related to this.First remove records from child table." & vbNewLine & ex.Message, MsgBoxStyle.OkOnly, "First Remove Data from Child Table")
        End Try
    End Sub
    Public Sub checkAlready()
        com = New OleDbCommand("select * from variablegroup where groupname=? ", con)
        com.Parameters.AddWithValue("?", txtgroup.Text)
        dr = com.ExecuteReader
        If dr.Read = True Then
            flag = True
            MsgBox("Record Already Exist.", vbOKOnly, "Exist")
        End If
        ' The reader is closed before Save sends its insert on the same connection.
        dr.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtgroup.Text <> "" Then
                If context = "Add" Then
                    flag = False
                    checkAlready()
                    If flag = False Then
                        ' Five values bound by position: name, time difference, the two flags, and
                        ' the current time as text, so the table's column order must match.
                        com = New OleDbCommand("insert into variablegroup values (?,?,?,?,? ) ", con)
                        com.Parameters.AddWithValue("?", txtgroup.Text)
                        com.Parameters.AddWithValue("?", txttimediff.Text)
                        com.Parameters.AddWithValue("?", chkactive.Checked)
                        com.Parameters.AddWithValue("?", chkSame.Checked)
                        com.Parameters.AddWithValue("?", CStr(Now()))
                        com.ExecuteNonQuery()
                        MsgBox("Record Saved", vbOKOnly, "Insert Record")
                    End If
                Else
                    com = New OleDbCommand("update variablegroup set TimeDifference=?,active=?,samescripts=? where groupname=? ", con)
                    com.Parameters.AddWithValue("?", txttimediff.Text)
                    com.Parameters.AddWithValue("?", chkactive.Checked)
                    com.Parameters.AddWithValue("?", chkSame.Checked)
                    com.Parameters.AddWithValue("?", txtgroup.Text)
                    com.ExecuteNonQuery()
                    MsgBox("Record Updated", vbOKOnly, "Update Record")
                End If
            End If
            ' Runs even when the name was empty or already existed, so the form always returns to
            ' browse mode with cleared inputs.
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

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableText(False)
        EnableButton(True)
        ShowGrid()
        ' Focus moves to the label because the inputs were just disabled.
        label1.Focus()
    End Sub

End Class
